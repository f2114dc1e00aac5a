''' <summary>
''' Browses recorded device history stored in Access .mdb files and shows it either as a grid of
''' values or as scrollable curves. A file is opened through a DBEngine: either the chosen history
''' file or the fixed upload file. Its table names give the list of models and addresses, the
''' device's "Para-" table gives its channels, and each channel becomes a checkbox whose index also
''' selects its range, unit and tag in four parallel arrays. Checking a channel adds a CurveInfo
''' panel and a DataInfo panel; their keys come from the CHAN name and become the PV column names in
''' the SQL that the data, curve and advanced searches run against the "model-address" table. Query
''' results are kept in m_SaveAsTable for export, and FormInitState must run before channels are
''' reloaded so that the arrays, checkboxes and panels start empty together. A timer steps the curve
''' window forward or back, and the coordinate options switch the curves between per-channel ranges
''' and one shared absolute range.
''' </summary>
Public Class DeviceHistory

#Region " Und "

    ''' <summary>
    ''' Device entry built from a data table name: the model comes from the text before the first
    ''' dash and the address from the text after it.
    ''' </summary>
    Structure DevType
        Public Model As DevLU.EnumDev
        Public ID As Byte
    End Structure

    ''' <summary>
    ''' Path of the database being queried. File selection or the upload option sets it, and
    ''' GetDevAndID passes it to Sys.OptDBS to list the tables.
    ''' </summary>
    Private m_File As String
    ''' <summary>
    ''' Last history file chosen. It is reused when the file dialog is cancelled or the history
    ''' option is selected again, and Load starts it at Data\now.mdb under the startup folder.
    ''' </summary>
    Private m_PreFile As String = ""
    ''' <summary>
    ''' Engine for m_File. It is either the shared Sys.App_DB, when the chosen path equals that
    ''' engine's file, or an engine created here for another file.
    ''' </summary>
    Private m_DB As NS_DBEngine.DBEngine

    '设备--地址
    Private m_Devs() As DevType
    '上限
    Private m_UpRang() As Single
    '下限
    Private m_LowRang() As Single
    '单位
    Private m_Unit() As String
    '标签
    Private m_Tag() As String

    '绝对坐标的上下限
    Private m_AbsUpRang, m_AbsLowRang As Single

    '曲线是否向左移动
    Private m_IsLeftMoveCurve As Boolean
    '绝对坐标的上一状态
    Private PreOptAbsValue As Boolean '是否使用了绝对坐标系

    '每页显示通道数
    Private Const PerPageChannels As Integer = 8
    '所有通道
    Private m_AllCh As String = ""
    '单击右键更改颜色
    Private m_TipTxt As String = ""
    '请选择设备类型和设备地址
    Private m_strMsg As String = ""
    '历史曲线
    Private m_strCurve As String = ""
    '历史数据
    Private m_strData As String = ""
    '位号
    Private m_strTag As String = ""
    '量程
    Private m_strRang As String = ""
    '保存
    Private m_SaveAsTable As System.Data.DataTable

#End Region

#Region " Resize & Load "

    ''' <summary>
    ''' Keeps the device label at half the width of its panel.
    ''' </summary>
    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        LblDevice.Width = Panel1.Width \ 2
    End Sub

    ''' <summary>
    ''' PanelData fills the area to the right of Panel2, down to the top of Panel3. PanelCurve takes
    ''' the same bounds, so the two overlap and VisCurve shows only one of them at a time.
    ''' </summary>
    Private Sub DeviceHistory_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        '移动数据panel位置
        PanelData.Left = Panel2.Left + Panel2.Width
        PanelData.Top = Panel2.Top
        PanelData.Width = Me.Width - PanelData.Left
        PanelData.Height = Panel3.Top - Panel2.Top
        PanelCurve.Location = PanelData.Location
        PanelCurve.Size = PanelData.Size
    End Sub

    ''' <summary>
    ''' Captures the form's client area into a bitmap of the same size and hands it to PrintForm
    ''' before showing that dialog.
    ''' </summary>
    Friend Sub Print_Form()
        Dim bmp As Bitmap = Nothing
        bmp = New Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        ' Mono's DrawToBitmap draws no child controls, so the view is copied from the screen.
        Graphics.FromImage(bmp).CopyFromScreen(Me.PointToScreen(Point.Empty), Point.Empty, bmp.Size)
        PrintForm.SetPrintBitmap(bmp)
        PrintForm.ShowDialog()
    End Sub
    Private Sub PrintCurve(ByRef Bmp As Bitmap)
        Bmp = Nothing
        Bmp = New Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        Me.DrawToBitmap(Bmp, Me.ClientRectangle)
    End Sub
    ''' <summary>
    ''' Loads every caption from the language resource. Each block reads one key from the
    ''' DeviceHistory or RealForm section. When the value is empty, the Chinese default is appended
    ''' as a new node and saved at once, so absent keys are added to the resource on first use.
    ''' Combo entries are replaced by index, so the designer lists must already hold at least 4
    ''' interval units, 36 time lengths and one search condition.
    ''' </summary>
    Friend Sub Language()
        Dim strNewNode As String = ""
        With SysLanguage.App_LngRes
            '暗示1：
            strNewNode = .GetNodeValue("DeviceHistory", "LblTitleCurve")
            If strNewNode = "" Then
                strNewNode = "历史曲线"
                .AppendNode("DeviceHistory", "LblTitleCurve", strNewNode)
                ' Save runs right after each append, so the resource is written once for every key
                ' that had no value.
                .Save()
            End If
            m_strCurve = strNewNode

            '暗示2：
            strNewNode = .GetNodeValue("DeviceHistory", "LblTitleData")
            If strNewNode = "" Then
                strNewNode = "历史数据"
                .AppendNode("DeviceHistory", "LblTitleData", strNewNode)
                .Save()
            End If
            m_strData = strNewNode

            '文件1：
            strNewNode = .GetNodeValue("DeviceHistory", "OptHisFile")
            If strNewNode = "" Then
                strNewNode = "历史数据文件"
                .AppendNode("DeviceHistory", "OptHisFile", strNewNode)
                .Save()
            End If
            OptHisFile.Text = strNewNode

            '文件2：
            strNewNode = .GetNodeValue("DeviceHistory", "OptUpLoadFile")
            If strNewNode = "" Then
                strNewNode = "上传数据文件"
                .AppendNode("DeviceHistory", "OptUpLoadFile", strNewNode)
                .Save()
            End If
            OptUpLoadFile.Text = strNewNode

            '选择文件1：
            strNewNode = .GetNodeValue("DeviceHistory", "BtnSelFile")
            If strNewNode = "" Then
                strNewNode = "选择文件..."
                .AppendNode("DeviceHistory", "BtnSelFile", strNewNode)
                .Save()
            End If
            BtnSelFile.Text = strNewNode

            '标签1：
            strNewNode = .GetNodeValue("DeviceHistory", "Label1")
            If strNewNode = "" Then
                strNewNode = "设备类型"
                .AppendNode("DeviceHistory", "Label1", strNewNode)
                .Save()
            End If
            Label1.Text = strNewNode

            '标签2：
            strNewNode = .GetNodeValue("DeviceHistory", "Label2")
            If strNewNode = "" Then
                strNewNode = "设备地址"
                .AppendNode("DeviceHistory", "Label2", strNewNode)
                .Save()
            End If
            Label2.Text = strNewNode

            '数据1:
            strNewNode = .GetNodeValue("DeviceHistory", "BtnData")
            If strNewNode = "" Then
                strNewNode = "数据"
                .AppendNode("DeviceHistory", "BtnData", strNewNode)
                .Save()
            End If
            BtnData.Text = strNewNode

            '曲线1:
            strNewNode = .GetNodeValue("DeviceHistory", "BtnCurve")
            If strNewNode = "" Then
                strNewNode = "曲线"
                .AppendNode("DeviceHistory", "BtnCurve", strNewNode)
                .Save()
            End If
            BtnCurve.Text = strNewNode

            '查询1: 
            strNewNode = .GetNodeValue("DeviceHistory", "BtnQuery")
            If strNewNode = "" Then
                strNewNode = "查询"
                .AppendNode("DeviceHistory", "BtnQuery", strNewNode)
                .Save()
            End If
            ' Both query buttons, for the data view and the curve view, share this caption with a
            ' trailing " >>".
            BtnQuery.Text = strNewNode & " >>"
            btnCurveQ.Text = strNewNode & " >>"

            '另存为1:
            strNewNode = .GetNodeValue("DeviceHistory", "BtnSaveAs")
            If strNewNode = "" Then
                strNewNode = "另存为"
                .AppendNode("DeviceHistory", "BtnSaveAs", strNewNode)
                .Save()
            End If
            BtnSaveAs.Text = strNewNode
            btnCurveSave.Text = strNewNode

            '查询设置:
            strNewNode = .GetNodeValue("DeviceHistory", "GroupBox1")
            If strNewNode = "" Then
                strNewNode = "查询设置"
                .AppendNode("DeviceHistory", "GroupBox1", strNewNode)
                .Save()
            End If
            GroupBox1.Text = strNewNode

            '曲线设置:
            strNewNode = .GetNodeValue("DeviceHistory", "GroupBox2")
            If strNewNode = "" Then
                strNewNode = "曲线设置"
                .AppendNode("DeviceHistory", "GroupBox2", strNewNode)
                .Save()
            End If
            GroupBox2.Text = strNewNode

            '高级查询:
            strNewNode = .GetNodeValue("DeviceHistory", "GroupBox3")
            If strNewNode = "" Then
                strNewNode = "高级查询"
                .AppendNode("DeviceHistory", "GroupBox3", strNewNode)
                .Save()
            End If
            GroupBox3.Text = strNewNode

            '标签3:
            strNewNode = .GetNodeValue("DeviceHistory", "Label3")
            If strNewNode = "" Then
                strNewNode = "起始时间"
                .AppendNode("DeviceHistory", "Label3", strNewNode)
                .Save()
            End If
            Label3.Text = strNewNode
            Label10.Text = strNewNode

            '标签4:
            strNewNode = .GetNodeValue("DeviceHistory", "Label4")
            If strNewNode = "" Then
                strNewNode = "时间长度"
                .AppendNode("DeviceHistory", "Label4", strNewNode)
                .Save()
            End If
            Label4.Text = strNewNode

            '标签5:
            strNewNode = .GetNodeValue("DeviceHistory", "Label5")
            If strNewNode = "" Then
                strNewNode = "显示间隔"
                .AppendNode("DeviceHistory", "Label5", strNewNode)
                .Save()
            End If
            Label5.Text = strNewNode

            '标签6:
            strNewNode = .GetNodeValue("DeviceHistory", "Label6")
            If strNewNode = "" Then
                strNewNode = "结束时间"
                .AppendNode("DeviceHistory", "Label6", strNewNode)
                .Save()
            End If
            Label6.Text = strNewNode

            '屏移:
            strNewNode = .GetNodeValue("DeviceHistory", "Label19")
            If strNewNode = "" Then
                strNewNode = "屏移"
                .AppendNode("DeviceHistory", "Label19", strNewNode)
                .Save()
            End If
            Label19.Text = strNewNode

            '曲线左移:
            strNewNode = .GetNodeValue("DeviceHistory", "LeftRun")
            If strNewNode = "" Then
                strNewNode = "曲线左移"
                .AppendNode("DeviceHistory", "LeftRun", strNewNode)
                .Save()
            End If
            ToolTip1.SetToolTip(LeftRun, strNewNode)
            '暂停:
            strNewNode = .GetNodeValue("DeviceHistory", "Pause")
            If strNewNode = "" Then
                strNewNode = "暂停"
                .AppendNode("DeviceHistory", "Pause", strNewNode)
                .Save()
            End If
            ToolTip1.SetToolTip(Pause, strNewNode)

            '曲线右移:
            strNewNode = .GetNodeValue("DeviceHistory", "RightRun")
            If strNewNode = "" Then
                strNewNode = "曲线右移"
                .AppendNode("DeviceHistory", "RightRun", strNewNode)
                .Save()
            End If
            ToolTip1.SetToolTip(RightRun, strNewNode)

            '相对坐标:
            strNewNode = .GetNodeValue("DeviceHistory", "OptRelCoord")
            If strNewNode = "" Then
                strNewNode = "相对坐标"
                .AppendNode("DeviceHistory", "OptRelCoord", strNewNode)
                .Save()
            End If
            OptRelCoord.Text = strNewNode

            '绝对坐标:
            strNewNode = .GetNodeValue("DeviceHistory", "OptAbsCoord")
            If strNewNode = "" Then
                strNewNode = "绝对坐标"
                .AppendNode("DeviceHistory", "OptAbsCoord", strNewNode)
                .Save()
            End If
            OptAbsCoord.Text = strNewNode

            '时间指示:
            strNewNode = .GetNodeValue("DeviceHistory", "DispTime")
            If strNewNode = "" Then
                strNewNode = "时间指示"
                .AppendNode("DeviceHistory", "DispTime", strNewNode)
                .Save()
            End If
            DispTime.Text = strNewNode

            '值指示:
            strNewNode = .GetNodeValue("DeviceHistory", "DispValue")
            If strNewNode = "" Then
                strNewNode = "值指示"
                .AppendNode("DeviceHistory", "DispValue", strNewNode)
                .Save()
            End If
            DispValue.Text = strNewNode

            '标签 7:
            strNewNode = .GetNodeValue("DeviceHistory", "Label7")
            If strNewNode = "" Then
                strNewNode = "内容"
                .AppendNode("DeviceHistory", "Label7", strNewNode)
                .Save()
            End If
            Label7.Text = strNewNode

            '标签 8:
            strNewNode = .GetNodeValue("DeviceHistory", "Label8")
            If strNewNode = "" Then
                strNewNode = "条件"
                .AppendNode("DeviceHistory", "Label8", strNewNode)
                .Save()
            End If
            Label8.Text = strNewNode

            '标签 9:
            strNewNode = .GetNodeValue("DeviceHistory", "Label9")
            If strNewNode = "" Then
                strNewNode = "条件值"
                .AppendNode("DeviceHistory", "Label9", strNewNode)
                .Save()
            End If
            Label9.Text = strNewNode

            '查询: 
            strNewNode = .GetNodeValue("DeviceHistory", "BtnSearch")
            If strNewNode = "" Then
                strNewNode = "查询"
                .AppendNode("DeviceHistory", "BtnSearch", strNewNode)
                .Save()
            End If
            BtnSearch.Text = strNewNode

            '给定起始时间:
            strNewNode = .GetNodeValue("DeviceHistory", "BtnSetTime")
            If strNewNode = "" Then
                strNewNode = "给定起始时间"
                .AppendNode("DeviceHistory", "BtnSetTime", strNewNode)
                .Save()
            End If
            BtnSetTime.Text = strNewNode

            '包含
            strNewNode = .GetNodeValue("DeviceHistory", "Contain")
            If strNewNode = "" Then
                strNewNode = "包含"
                .AppendNode("DeviceHistory", "Contain", strNewNode)
                .Save()
            End If
            ' Only the first search condition is translated. ReSearch pastes the text of the other
            ' conditions straight into SQL as the comparison operator, so their text must stay as
            ' it is.
            SearchCondition.Items.Item(0) = strNewNode

            '秒钟
            strNewNode = .GetNodeValue("DeviceHistory", "Second")
            If strNewNode = "" Then
                strNewNode = "秒钟"
                .AppendNode("DeviceHistory", "Second", strNewNode)
                .Save()
            End If
            CmbIntervalUnit.Items.Item(0) = strNewNode

            '分钟
            strNewNode = .GetNodeValue("DeviceHistory", "Minite")
            If strNewNode = "" Then
                strNewNode = "分钟"
                .AppendNode("DeviceHistory", "Minite", strNewNode)
                .Save()
            End If
            CmbIntervalUnit.Items.Item(1) = strNewNode

            ' The minute text fills the three shortest time lengths: items 0, 1 and 2 read 10, 20
            ' and 30 minutes. CountTime turns these into 600, 1200 and 1800 seconds.
            Dim i As Integer = 0
            For i = 0 To 2
                CmbTimeLens.Items.Item(i) = Convert.ToString((i + 1) * 10) & strNewNode
            Next

            '小时
            strNewNode = .GetNodeValue("DeviceHistory", "Hour")
            If strNewNode = "" Then
                strNewNode = "小时"
                .AppendNode("DeviceHistory", "Hour", strNewNode)
                .Save()
            End If
            ' Items 3 to 26 hold 1 to 24 hours. CountTime maps index k to (k - 2) × 3600 seconds,
            ' so index 5 is 3 hours, or 10800 s.
            For i = 1 To 24
                CmbTimeLens.Items.Item(i + 2) = Convert.ToString(i) & strNewNode
            Next
            ' Item 3 is the one-hour entry, and every lowercase "s" is removed from its text.
            CmbTimeLens.Items(3) = CmbTimeLens.Items(3).ToString().Replace("s", "")
            ' The hour text also becomes interval unit 2, which DealWithShowData reads as whole
            ' hours.
            CmbIntervalUnit.Items.Item(2) = strNewNode

            '天
            strNewNode = .GetNodeValue("DeviceHistory", "Day")
            If strNewNode = "" Then
                strNewNode = "天"
                .AppendNode("DeviceHistory", "Day", strNewNode)
                .Save()
            End If

            CmbIntervalUnit.Items.Item(3) = strNewNode

            ' Items 27 to 35 hold 2 to 10 days: index 27 is written as 25 + 2, and CountTime
            ' computes (27 - 25) × 86400 = 172800 s for it.
            For i = 2 To 10
                CmbTimeLens.Items.Item(25 + i) = Convert.ToString(i) & strNewNode
            Next

            '全通道
            strNewNode = .GetNodeValue("DeviceHistory", "AllChannel")
            If strNewNode = "" Then
                strNewNode = "全通道"
                .AppendNode("DeviceHistory", "AllChannel", strNewNode)
                .Save()
            End If
            ' Entry 0 of the search channel list is the all-channels entry, and it exists only
            ' once channels are loaded. m_AllCh keeps its text so that ChannelsToPanel can insert
            ' it later.
            If SupperSearch.Items.Count > 0 Then SupperSearch.Items.Item(0) = strNewNode
            m_AllCh = strNewNode

            '通道全选
            strNewNode = .GetNodeValue("DeviceHistory", "SelAllChannel")
            If strNewNode = "" Then
                strNewNode = "通道全选"
                .AppendNode("DeviceHistory", "SelAllChannel", strNewNode)
                .Save()
            End If
            ChkSelectAll.Text = strNewNode

            '通道
            strNewNode = .GetNodeValue("DeviceHistory", "Channel")
            If strNewNode = "" Then
                strNewNode = "通道"
                .AppendNode("DeviceHistory", "Channel", strNewNode)
                .Save()
            End If
            Label11.Text = strNewNode

            '单击右键,修改颜色
            strNewNode = .GetNodeValue("DeviceHistory", "TipText")
            If strNewNode = "" Then
                strNewNode = "单击右键,修改颜色"
                .AppendNode("DeviceHistory", "TipText", strNewNode)
                .Save()
            End If
            m_TipTxt = strNewNode

            '请选择设备类型、设备地址与显示通道！
            strNewNode = .GetNodeValue("DeviceHistory", "MsgStr")
            If strNewNode = "" Then
                strNewNode = "请选择设备类型、设备地址与显示通道！"
                .AppendNode("DeviceHistory", "MsgStr", strNewNode)
                .Save()
            End If
            m_strMsg = strNewNode

            ' The title follows whichever of the data and curve views is currently visible.
            If DataGrid.Visible Then
                LblTitle.Text = m_strData
            Else
                LblTitle.Text = m_strCurve
            End If

            '位号: 
            strNewNode = .GetNodeValue("RealForm", "Tag")
            If strNewNode = "" Then
                strNewNode = "位号"
                .AppendNode("RealForm", "Tag", strNewNode)
                .Save()
            End If
            m_strTag = strNewNode

            '量程: 
            strNewNode = .GetNodeValue("RealForm", "Rang")
            If strNewNode = "" Then
                strNewNode = "量程"
                .AppendNode("RealForm", "Rang", strNewNode)
                .Save()
            End If
            m_strRang = strNewNode

            'Horizontal
            cmbHV.Items.Clear()
            strNewNode = .GetNodeValue("RealForm", "Horizontal")
            If strNewNode = "" Then
                strNewNode = "横向"
                .AppendNode("RealForm", "Horizontal", strNewNode)
                .Save()
            End If
            cmbHV.Items.Add(strNewNode)

            '垂直: 
            strNewNode = .GetNodeValue("RealForm", "Vertical")
            If strNewNode = "" Then
                strNewNode = "纵向"
                .AppendNode("RealForm", "Vertical", strNewNode)
                .Save()
            End If
            cmbHV.Items.Add(strNewNode)

            '走向: 
            strNewNode = .GetNodeValue("RealForm", "Direction")
            If strNewNode = "" Then
                strNewNode = "走向"
                .AppendNode("RealForm", "Direction", strNewNode)
                .Save()
            End If
            LblDir.Text = strNewNode

            ' Re-translates the info panels already shown. PanelDataInfo is indexed with the curve
            ' panel's count; this holds because ch_ValueChanged and AddChannelsToPanelInfo add and
            ' remove one entry in each panel for the same channel.
            For i = 0 To PanelCurveInfo.Controls.Count - 1
                DirectCast(PanelCurveInfo.Controls(i), NS_CurveInfo.CurveInfo).Set_Language(m_strRang)
                DirectCast(PanelDataInfo.Controls(i), NS_DataInfo.DataInfo).Set_Language(m_strTag)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Language runs first, so the combo items carry text before their default indices are
    ''' selected. The form starts in the data view with no device selected and all channel state
    ''' cleared.
    ''' </summary>
    Private Sub DeviceHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Language()
        CmbIntervalUnit.SelectedIndex = 0
        CmbTimeLens.SelectedIndex = 0
        CmbMoveScreen.SelectedIndex = 0
        ' An empty device list makes CmbDev_SelectedIndexChanged exit early until a file has been
        ' read.
        ReDim m_Devs(-1)
        ' Default history file, used when the first file dialog is cancelled.
        m_PreFile = Application.StartupPath & "\Data\now.mdb"

        '移动查询按钮和保存为按钮位置
        Panel5.Location = Panel4.Location

        '-----------
        VisCurve(False)
        CmbDev.SelectedIndex = -1
        cmbHV.SelectedIndex = 0
        CmbID.Items.Clear()
        '清空数据
        FormInitState()
    End Sub


#End Region

#Region " 显示曲线 || 显示数据 "

    ''' <summary>
    ''' Switches between the curve and data views. The two view panels share bounds, and Panel4 and
    ''' Panel5 share one location set in Load: Panel4 shows with the data view and Panel5 with the
    ''' curve view.
    ''' </summary>
    Private Sub VisCurve(ByVal Value As Boolean)
        PanelCurve.Visible = Value
        PanelData.Visible = Not Value
        If Value Then '曲线
            LblTitle.Text = m_strCurve
            Panel4.Visible = False
            Panel5.Visible = True
        Else
            LblTitle.Text = m_strData
            Panel5.Visible = False
            Panel4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Picks an .mdb file, and cancelling reuses m_PreFile. The old engine is disconnected unless
    ''' it is the shared one. An engine is then chosen for the new path, and the device list is
    ''' rebuilt from its table names.
    ''' </summary>
    Private Sub BtnSelFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelFile.Click
        Dim file As New OpenFileDialog
        file.Filter = "(*.mdb *.mdb)|*.mdb"
        file.InitialDirectory = Application.StartupPath

        If file.ShowDialog = DialogResult.OK Then
            m_File = file.FileName
            m_PreFile = m_File
        Else
            m_File = m_PreFile
        End If
        ' The shared Sys.App_DB engine stays connected for the rest of the program.
        If Not m_DB Is Nothing AndAlso m_DB IsNot Sys.App_DB Then m_DB.Disconnect()
        m_DB = Nothing
        ' The shared engine is reused only when the folder, a backslash and the file name together
        ' equal m_File exactly.
        If m_File = Sys.App_DB.GetPath & "\" & Sys.App_DB.GetFileName Then
            m_DB = Sys.App_DB
        Else
            m_DB = New NS_DBEngine.DBEngine
            m_DB.SetPath(My.Computer.FileSystem.GetFileInfo(m_File).DirectoryName)
            m_DB.SetFileName(My.Computer.FileSystem.GetFileInfo(m_File).Name)
        End If

        '获取设备号
        Call GetDevAndID()
        ' Clearing the device type keeps the address list and channels empty until a type is
        ' picked again.
        CmbDev.SelectedItem = Nothing
    End Sub

    ''' <summary>
    ''' Switches to the fixed now.mdb under Sys.UpLoadFilePath. The form is cleared and the file
    ''' button disabled because the path is not chosen by the user, then a new engine for that file
    ''' lists the devices.
    ''' </summary>
    Private Sub OptUpLoadFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptUpLoadFile.CheckedChanged
        If OptUpLoadFile.Checked Then
            m_File = Sys.UpLoadFilePath & "\now.mdb"
            CmbDev.SelectedIndex = -1
            CmbID.Items.Clear()
            '数据清空
            Call FormInitState()

            BtnSelFile.Enabled = False
            m_DB = Nothing
            m_DB = New NS_DBEngine.DBEngine
            m_DB.SetPath(My.Computer.FileSystem.GetFileInfo(m_File).DirectoryName)
            m_DB.SetFileName(My.Computer.FileSystem.GetFileInfo(m_File).Name)
            '获取设备号
            Call GetDevAndID()
        End If
    End Sub

    ''' <summary>
    ''' Resets everything that depends on a device selection: channel checkboxes, curves, grid,
    ''' export table, info panels, search list, start time and the four range arrays. ReDim (-1)
    ''' leaves each array with zero length, so SetChannels can grow it with UBound + 1 starting at
    ''' index 0, keeping array indexes and checkbox indexes aligned.
    ''' </summary>
    Private Sub FormInitState()
        '清除所有通道
        ChannelsPanel.Controls.Clear()
        HisCurve1.ClearCurves()
        DataGrid.DataSource = Nothing
        m_SaveAsTable = Nothing

        '清空曲线面版
        PanelCurveInfo.Controls.Clear()
        '清空数据面版
        PanelDataInfo.Controls.Clear()
        SupperSearch.Items.Clear()
        '清空起始时间
        TxtST.Text = ""

        LblDevice.Text = ""
        ReDim m_UpRang(-1)
        ReDim m_LowRang(-1)
        ReDim m_Unit(-1)
        ReDim m_Tag(-1)
    End Sub

    ''' <summary>
    ''' Returns to the last history file and enables the file button again. m_Devs is emptied, so no
    ''' addresses are listed until BtnSelFile_Click reads a file; m_DB is left as it is.
    ''' </summary>
    Private Sub OptHisFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptHisFile.CheckedChanged
        If OptHisFile.Checked Then
            m_File = m_PreFile
            CmbDev.SelectedIndex = -1
            CmbID.Items.Clear()

            '数据清空
            Call FormInitState()

            BtnSelFile.Enabled = True
            ReDim m_Devs(-1)
        End If

    End Sub

    ''' <summary>
    ''' Builds m_Devs from the table names of m_File. Names that contain "Para-" or "Alm-" are
    ''' skipped, and every other name with a dash is split at its first dash: "LU2100-3" gives model
    ''' LU2100 and address 3.
    ''' </summary>
    Private Sub GetDevAndID()
        ReDim m_Devs(-1)
        Dim i As Integer
        Dim Tag As String
        Dim Index As Integer
        ' The table list is read through Sys.OptDBS before the engine connects. A null or empty
        ' list still connects, but leaves m_Devs empty.
        Dim ALLTable() As String = Sys.OptDBS(m_File, "")
        '打开数据库
        m_DB.Connect("")

        If ALLTable Is Nothing Then Exit Sub
        If ALLTable.Length = 0 Then Exit Sub
        i = 0
        Tag = ""
        Index = 0
        For i = 0 To UBound(ALLTable)


            ' Contains is case-sensitive, so only names with exactly "Para-" or "Alm-" are left
            ' out.
            If ALLTable(i).Contains("Para-") = False And ALLTable(i).Contains("Alm-") = False Then
                Index = ALLTable(i).IndexOf("-")
                If Index >= 0 Then
                    Tag = ALLTable(i).Substring(0, Index)
                    ' Lower-casing makes the model match ignore case: "LU3000V2-1" and
                    ' "lu3000v2-1" both map to LU3000V2.
                    Tag = Tag.ToLower
                    ' The entry is appended first and filled in place; Case Else removes it again
                    ' when the model is unknown.
                    ReDim Preserve m_Devs(UBound(m_Devs) + 1)
                    With m_Devs(UBound(m_Devs))
                        Select Case Tag
                            Case "lu1000"
                                .Model = DevLU.EnumDev.LU1000
                            Case "lu2100"
                                .Model = DevLU.EnumDev.LU2100
                            Case "lu3000"
                                .Model = DevLU.EnumDev.LU3000
                            Case "lu3200"
                                .Model = DevLU.EnumDev.LU3200
                            Case "lu1200"
                                .Model = DevLU.EnumDev.LU1200
                            Case "lu1300"
                                .Model = DevLU.EnumDev.LU1300
                            Case "lu2100v2"
                                .Model = DevLU.EnumDev.LU2100V2
                            Case "lu2200"
                                .Model = DevLU.EnumDev.LU2200
                            Case "lu3000v2"
                                .Model = DevLU.EnumDev.LU3000V2
                            Case "lu5000v2"
                                .Model = DevLU.EnumDev.LU5000V2
                            Case "lu5200"
                                .Model = DevLU.EnumDev.LU5200
                            Case "lu5000"
                                .Model = DevLU.EnumDev.LU5000
                            Case Else
                                If UBound(m_Devs) < 0 Then Continue For
                                ' Shrinks the array by the slot just added, so a name with an
                                ' unknown prefix, such as "Log-1", leaves no entry behind.
                                ReDim Preserve m_Devs(UBound(m_Devs) - 1)
                                Continue For
                        End Select
                        ' The text after the first dash becomes the address. Val reads its leading
                        ' number, so "12" and "12abc" both give 12. A value outside 0 to 255
                        ' leaves ID at the new element's default of 0.
                        Tag = ALLTable(i).Substring(Index + 1, ALLTable(i).Length - Index - 1)
                        If Val(Tag) >= 0 And Val(Tag) <= 255 Then
                            .ID = Val(Tag)
                        End If
                    End With
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lists the addresses recorded for the chosen model. The match is on the enum name, so CmbDev
    ''' items must be spelled exactly like the DevLU.EnumDev names, for example "LU2100V2". Two
    ''' tables with the same model and address add that address twice.
    ''' </summary>
    Private Sub CmbDev_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDev.SelectedIndexChanged
        CmbID.Items.Clear()
        '数据清空
        Call FormInitState()

        If m_Devs Is Nothing Then Exit Sub
        If m_Devs.Length = 0 Then Exit Sub
        If CmbDev.Text = "" Then Exit Sub

        Dim i As Integer = 0
        For i = 0 To UBound(m_Devs)
            If m_Devs(i).Model.ToString = CmbDev.Text Then
                CmbID.Items.Add(m_Devs(i).ID.ToString)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads the chosen device's channels from its Para- table, shows "model-address" in the device
    ''' label and puts the earliest recording time into TxtST.
    ''' </summary>
    Private Sub CmbID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbID.SelectedIndexChanged
        '数据清空
        Call FormInitState()
        If CmbID.Items.Count = 0 Then Exit Sub

        GetChannels()
        LblDevice.Text = CmbDev.Text & "-" & CmbID.Text
        GetStartTime()
    End Sub

    ''' <summary>
    ''' Reads the earliest RecordTime in the "model-address" table. TxtST keeps its old text when no
    ''' dataset or no row comes back, and becomes blank when the minimum is null, as it is for an
    ''' empty table.
    ''' </summary>
    Private Sub GetStartTime()
        Dim CmdStr As String = ""
        CmdStr = "select Min(RecordTime) from [" & CmbDev.Text & "-" & CmbID.Text & "]"
        Dim Ok As Boolean

        Dim Tb As DataSet = m_DB.SQL(CmdStr, Ok)
        If Tb Is Nothing Then Exit Sub
        If Tb.Tables(0).Rows.Count = 0 Then Exit Sub
        TxtST.Text = ""
        If Not Tb.Tables(0).Rows(0).Item(0) Is System.DBNull.Value Then
            TxtST.Text = Tb.Tables(0).Rows(0).Item(0)
        End If
    End Sub

    Private Sub GetChannels()
        Dim strChan As String = ""
        Dim i As Integer = 0
        Dim Ok As Boolean
        Dim strCmd As String = "select CHAN,Board,Unit,DisUp,DisLow,TagStr from [Para-" & CmbDev.Text & "-" & CmbID.Text & "] where Board in(" & """"
        ' Reads each channel's name, board, unit, upper and lower display limits and tag, ordered
        ' by CHAN. If the query fails, the channel panel stays empty.
        strCmd = "select CHAN,Board,Unit,DisUp,DisLow,TagStr from [Para-" & CmbDev.Text & "-" & CmbID.Text & "]  order by CHAN"
        Dim Tb As DataSet = m_DB.SQL(strCmd, Ok)
        If Ok = False Then Exit Sub
        If Tb Is Nothing Then Exit Sub
        Call SetChannels(Tb.Tables(0))
    End Sub

    ''' <summary>
    ''' Fills the four parallel arrays and adds one checkbox per kept row, in the same order. Index
    ''' k in m_UpRang, m_LowRang, m_Unit and m_Tag therefore belongs to ChannelsPanel.Controls(k),
    ''' which ch_ValueChanged, AddChannelsToPanelInfo and SetCoordToInfo all rely on.
    ''' </summary>
    Private Sub SetChannels(ByRef Tb As System.Data.DataTable)
        If Tb Is Nothing Then Exit Sub
        If Tb.Rows.Count = 0 Then Exit Sub
        Dim i As Integer = 0
        Dim CHAN As String
        ' The absolute range starts at 0..0 and each channel can only widen it, so it always
        ' includes 0. Channels 0..100 and -50..20 give -50..100, and a single channel 10..100
        ' gives 0..100.
        m_AbsLowRang = 0
        m_AbsUpRang = 0
        For i = 0 To Tb.Rows.Count - 1
            CHAN = Tb.Rows(i).Item(0).ToString
            '增加通道单位
            ReDim Preserve m_Unit(UBound(m_Unit) + 1)
            ReDim Preserve m_Tag(UBound(m_Tag) + 1)
            '增加通道上限
            ReDim Preserve m_UpRang(UBound(m_UpRang) + 1)
            ReDim Preserve m_LowRang(UBound(m_LowRang) + 1)

            Select Case Tb.Rows(i).Item(1).ToString
                ' For LU906, LU926 and LU962 boards, only odd channel numbers are kept: "CHAN4"
                ' becomes 4, which is even, so that row is dropped. Here CHAN must be "CHAN"
                ' followed by an integer, or CInt throws.
                Case DevLU.EnumBoard.LU906.ToString, DevLU.EnumBoard.LU926.ToString, DevLU.EnumBoard.LU962.ToString
                    If CInt(CHAN.Replace("CHAN", "")) Mod 2 = 0 Then
                        ReDim Preserve m_Unit(UBound(m_Unit) - 1)
                        ReDim Preserve m_Tag(UBound(m_Tag) - 1)
                        ReDim Preserve m_UpRang(UBound(m_UpRang) - 1)
                        ReDim Preserve m_LowRang(UBound(m_LowRang) - 1)
                        Continue For
                    End If
                Case Else
            End Select

            m_Unit(UBound(m_Unit)) = ""
            If Tb.Rows(i).Item(2) IsNot System.DBNull.Value Then
                ' Null unit, upper limit, lower limit and tag become "", 0, 0 and "". The stored
                ' unit value is passed through Sys.GetUnit to get the displayed text.
                m_Unit(UBound(m_Unit)) = Sys.GetUnit(Tb.Rows(i).Item(2))
            End If
            m_UpRang(UBound(m_UpRang)) = 0
            If Not Tb.Rows(i).Item(3) Is System.DBNull.Value Then
                m_UpRang(UBound(m_UpRang)) = Tb.Rows(i).Item(3)
            End If
            If m_AbsUpRang < m_UpRang(UBound(m_UpRang)) Then m_AbsUpRang = m_UpRang(UBound(m_UpRang))

            m_LowRang(UBound(m_LowRang)) = 0
            If Not Tb.Rows(i).Item(4) Is System.DBNull.Value Then
                m_LowRang(UBound(m_LowRang)) = Tb.Rows(i).Item(4)
            End If
            If m_AbsLowRang > m_LowRang(UBound(m_LowRang)) Then m_AbsLowRang = m_LowRang(UBound(m_LowRang))
            m_Tag(UBound(m_Tag)) = ""
            If Not Tb.Rows(i).Item(5) Is System.DBNull.Value Then
                m_Tag(UBound(m_Tag)) = Tb.Rows(i).Item(5).ToString()
            End If

            ' The checkbox is added only after all four arrays hold this channel's values, so the
            ' checkbox index and array index match.
            ChannelsToPanel(CHAN)
        Next
    End Sub

    ''' <summary>
    ''' Places checkbox n in a two-column grid: column n Mod 2 and row n \ 2. Columns start at x = 6
    ''' and x = width + 8, and rows are 22 pixels apart from y = 2. The fourth box (n = 3) sits in
    ''' column 1, row 1, at y = 24.
    ''' </summary>
    Private Sub ChannelsToPanel(ByVal name As String)
        Dim ch As New CheckBox
        Dim Left As Integer = ChannelsPanel.Controls.Count Mod 2
        Dim Top As Integer = ChannelsPanel.Controls.Count \ 2
        '向所有通道下拉框中添加
        If SupperSearch.Items.Count = 0 Then SupperSearch.Items.Add(m_AllCh)

        ' The checkbox key is the raw CHAN value, such as "CHAN3". The curve info key "CH3" is
        ' made by removing "AN", and the data info key "CH_3" by replacing "AN" with "_".
        ch.Name = name
        ch.Text = name
        ' The random color is later copied into the channel's CurveInfo, and SetCurve builds the
        ' curve's pen from it.
        ch.BackColor = Sys.RndColor()
        ch.Width = ChannelsPanel.Width * 0.5 - 15
        ch.Height = 20
        ch.Left = Left * ch.Width + (Left + 3) * 2
        ch.Top = Top * ch.Height + (Top + 1) * 2


        AddHandler ch.MouseMove, AddressOf ch_MouseMov
        AddHandler ch.CheckedChanged, AddressOf ch_ValueChanged
        AddHandler ch.MouseDown, AddressOf ch_MouseClick

        ChannelsPanel.Controls.Add(ch)
        SupperSearch.Items.Add(name)
    End Sub

    Private Sub ch_MouseMov(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim ch As CheckBox = sender
        ' Shows the color-change hint whenever the mouse moves over a channel box.
        ToolTip1.SetToolTip(ch, m_TipTxt)
    End Sub

    ''' <summary>
    ''' A right click edits the channel color. The dialog opens at the current color, so cancelling
    ''' keeps it. If the channel has a curve info entry, its index in PanelCurveInfo is also its
    ''' curve index for HisCurve1.chColor, because SetCurve builds the curves in that panel's order.
    ''' </summary>
    Private Sub ch_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Select Case e.Button
            Case MouseButtons.Right
                Dim ch As CheckBox = sender
                Dim index As Integer = -1

                ColorDialog1.Color = ch.BackColor
                ColorDialog1.ShowDialog()
                ch.BackColor = ColorDialog1.Color
                index = PanelCurveInfo.Controls.IndexOfKey(ch.Name.Replace("AN", ""))
                If index >= 0 Then
                    DirectCast(PanelCurveInfo.Controls(index), NS_CurveInfo.CurveInfo).fColor = ch.BackColor
                    HisCurve1.chColor(index, ch.BackColor)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Checking a channel adds a CurveInfo keyed "CH3" for "CHAN3" and then its DataInfo;
    ''' unchecking removes both by key. A channel already listed is ignored when checked again.
    ''' Panels are added in the order channels are checked, and that order sets the column order of
    ''' later queries.
    ''' </summary>
    Private Sub ch_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ch As CheckBox = sender

        Dim index As Integer = -1
        '获取状态
        If ch.Checked Then
            If PanelCurveInfo.Controls.ContainsKey(ch.Name.Replace("AN", "")) Then Exit Sub

            index = ChannelsPanel.Controls.IndexOfKey(ch.Name)

            Dim tmp As New NS_CurveInfo.CurveInfo
            tmp.Font = Me.Font
            tmp.Name = ch.Name.Replace("AN", "")
            ' The checkbox's index in ChannelsPanel picks its range, unit and tag from the
            ' parallel arrays filled by SetChannels.
            tmp.Set_InfoCurve(ch.Name.Replace("AN", ""), m_UpRang(index), m_LowRang(index), ch.BackColor, m_Unit(index), m_Tag(index))
            tmp.Set_Language(m_strRang)
            PanelCurveInfo.Controls.Add(tmp)
        Else
            PanelCurveInfo.Controls.RemoveByKey(ch.Name.Replace("AN", ""))
        End If

        Call AddChannelsToPanelInfo(ch.Checked, ch.Name)

    End Sub

    ''' <summary>
    ''' Keeps the horizontal strip of DataInfo panels keyed "CH_3" for "CHAN3". A new panel goes to
    ''' the right of the existing ones: with c panels already present, Left = c × width + (c + 1) ×
    ''' 2, so a third panel of width 100 starts at 206.
    ''' </summary>
    Private Sub AddChannelsToPanelInfo(ByVal IsAdd As Boolean, ByVal Namestr As String)
        If IsAdd Then '增加Info
            If PanelDataInfo.Controls.ContainsKey(Namestr.Replace("AN", "_")) Then Exit Sub

            Dim index As Integer = -1
            index = ChannelsPanel.Controls.IndexOfKey(Namestr)

            Dim tmp As New NS_DataInfo.DataInfo
            tmp.Font = Me.Font
            tmp.Name = Namestr.Replace("AN", "_")
            tmp.Set_Alias(m_Tag(index))
            tmp.Set_strCHAN(Namestr)
            tmp.Set_Unit(m_Unit(index))
            tmp.Set_Language(m_strTag)
            '初始化位置
            tmp.Left = PanelDataInfo.Controls.Count * tmp.Width + (PanelDataInfo.Controls.Count + 1) * 2
            tmp.Top = 2
            ' Tag holds the channel tag, and QueryDataValue uses it as the column alias.
            tmp.Tag = m_Tag(index)
            PanelDataInfo.Controls.Add(tmp)
        Else
            PanelDataInfo.Controls.RemoveByKey(Namestr.Replace("AN", "_"))
        End If
    End Sub

    ''' <summary>
    ''' Restacks the curve info panels vertically with 5-pixel gaps: Top = i × height + (i + 1) × 5,
    ''' so panels of height 40 sit at 5, 50 and 95. Scrolling is reset first so the positions are
    ''' measured from the unscrolled origin.
    ''' </summary>
    Private Sub InfoPanelResize()
        If PanelCurveInfo.Controls.Count = 0 Then Exit Sub
        Dim i As Integer = 0
        Dim tmp As NS_CurveInfo.CurveInfo

        PanelCurveInfo.AutoScrollPosition = New Point(0, 0)
        For i = 0 To PanelCurveInfo.Controls.Count - 1
            tmp = PanelCurveInfo.Controls(i)
            tmp.Top = i * tmp.Height + (i + 1) * 5 '5为间距
            tmp.Left = 2
        Next
    End Sub

    ''' <summary>
    ''' Closes the gap left by a removed data panel, using the same spacing formula as
    ''' AddChannelsToPanelInfo; scrolling is reset first so Left is measured from the origin.
    ''' </summary>
    Private Sub PanelDataInfo_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles PanelDataInfo.ControlRemoved
        PanelDataInfo.AutoScrollPosition = New Point(0, 0)
        Dim i As Integer = 0
        Dim tmp As NS_DataInfo.DataInfo
        For i = 0 To PanelDataInfo.Controls.Count - 1
            tmp = PanelDataInfo.Controls(i)
            tmp.Left = i * tmp.Width + (i + 1) * 2
            tmp.Top = 2
        Next
    End Sub

    ''' <summary>
    ''' Curve info panels are restacked on every add, removal and resize.
    ''' </summary>
    Private Sub PanelCurveInfo_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles PanelCurveInfo.ControlAdded
        Call InfoPanelResize()
    End Sub

    Private Sub PanelCurveInfo_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles PanelCurveInfo.ControlRemoved
        Call InfoPanelResize()
    End Sub

    Private Sub PanelCurveInfo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelCurveInfo.Resize
        Call InfoPanelResize()
    End Sub

    ''' <summary>
    ''' Both query buttons use this handler, and the visible panel decides between the grid query
    ''' and the curve query. The channel check counts curve info panels, which match the data info
    ''' panels because both are kept together.
    ''' </summary>
    Private Sub BtnQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQuery.Click, btnCurveQ.Click
        If PanelCurveInfo.Controls.Count = 0 Then
            MsgBox(m_strMsg, MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        If PanelData.Visible = True Then '显示数据
            DataGrid.DataSource = Nothing
            QueryDataValue()
        Else '显示曲线
            SetCurve() '给曲线设置参数
            QueryCurveValue() '查询并显示曲线

            ' Automatic movement is enabled only after a curve query has set up the curves.
            LeftRun.Enabled = True
            RightRun.Enabled = True
        End If
        Cursor = Cursors.Default

    End Sub

#End Region

#Region " 获取历史数据 || 曲线 "

    ''' <summary>
    ''' Copies the earliest recording time found by GetStartTime into both the data start picker and
    ''' the curve start picker. Text that is not a date is ignored.
    ''' </summary>
    Private Sub BtnSetTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetTime.Click
        If IsDate(TxtST.Text) Then
            StartDT.Value = CDate(TxtST.Text)
            DateTimeCurST.Value = StartDT.Value
        End If
    End Sub

    ''' <summary>
    ''' Builds one pen, range and name per CurveInfo, in PanelCurveInfo order; names lose "CH", so
    ''' "CH3" is passed as "3". SelShowCurve then selects curves 0 through the last index.
    ''' BtnQuery_Click has already made sure at least one curve exists.
    ''' </summary>
    Private Sub SetCurve()
        Dim tmp As NS_CurveInfo.CurveInfo
        Dim i As Integer = 0

        Dim Cols As Control.ControlCollection = PanelCurveInfo.Controls
        Dim fPen(Cols.Count - 1) As Pen
        Dim CurveUp(Cols.Count - 1) As Single
        Dim CurveDown(Cols.Count - 1) As Single
        Dim strArr(Cols.Count - 1) As String

        For i = 0 To PanelCurveInfo.Controls.Count - 1
            tmp = Cols(i)
            fPen(i) = New Pen(tmp.fColor)
            CurveUp(i) = tmp.CurveUpRang
            CurveDown(i) = tmp.CurveLowRang
            strArr(i) = tmp.Name.Replace("CH", "")
        Next
        HisCurve1.SetCurve(strArr, CurveUp, CurveDown, fPen)
        HisCurve1.SelShowCurve(0, UBound(strArr))
        Cols = Nothing
    End Sub

    ''' <summary>
    ''' Reads at most 5000 rows between the data start and end pickers for the channels in
    ''' PanelDataInfo, in that panel's order. DealWithShowData then thins the rows by the display
    ''' interval, and the result is bound to the grid and kept for export.
    ''' </summary>
    Private Sub QueryDataValue()
        m_SaveAsTable = Nothing
        If PanelDataInfo.Controls.Count = 0 Then
            MsgBox(m_strMsg, MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Dim STime As Date = StartDT.Value
        Dim ETime As Date = EndDT.Value
        Dim strCmd As String = ""
        Dim i As Integer = 0
        Dim m_strchan As String = ""
        For i = 0 To PanelDataInfo.Controls.Count - 1
            With DirectCast(PanelDataInfo.Controls(i), NS_DataInfo.DataInfo)
                m_strchan = m_strchan & "," & .Name.Replace("CH_", "PV") & " as " & If(.Tag.ToString = "", .Name, .Tag.ToString)
            End With
        Next
        ' Data info keys such as "CH_3" become column "PV3", aliased with the channel tag, or with
        ' the key when the tag is empty. The query returns at most 5000 rows. Dates are written as
        ' # literals in a fixed yyyy/MM/dd HH:mm:ss format.
        strCmd = "select TOP 5000 RecordTime" & m_strchan & " from [" & CmbDev.Text & "-" & CmbID.Text & "] where RecordTime between #" & Format(STime, "yyyy/MM/dd HH:mm:ss") & "# and #" & Format(ETime, "yyyy/MM/dd HH:mm:ss") & "# order by RecordTime"

        Dim ok As Boolean
        Dim Tb As DataSet = m_DB.SQL(strCmd, ok)
        If ok Then
            If Tb Is Nothing Then
                ' A successful query that returns no dataset shows a "no data" message and leaves
                ' the grid empty.
                MsgBox("查询没有数据", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            m_SaveAsTable = Tb.Tables(0)
            DealWithShowData(m_SaveAsTable)
            ' The start picker moves to the time of the last kept row, so pressing query again
            ' continues from there. BETWEEN includes both ends, so that row comes back again as
            ' the first row of the next result.
            i = m_SaveAsTable.Rows.Count - 1
            If i >= 0 Then
                StartDT.Value = m_SaveAsTable.Rows(i).Item(0)
            End If
        Else
            ' On failure the engine's last error is shown, and the grid is unbound because
            ' m_SaveAsTable is Nothing.
            MsgBox(m_DB.GetLastError, MsgBoxStyle.OkOnly)
        End If
        DataGrid.DataSource = m_SaveAsTable
    End Sub

    ''' <summary>
    ''' Queries the window that starts at DateTimeCurST and lasts CountTime seconds; with 1 hour
    ''' selected that is start to start + 3600 s. Columns follow PanelCurveInfo order, with "CH3"
    ''' becoming "PV3". SetTime takes the end time first and then the start. This query has no row
    ''' limit and no interval thinning.
    ''' </summary>
    Private Sub QueryCurveValue()
        ' Old curves are cleared before the new window is loaded.
        HisCurve1.ClearCurves()
        Dim i As Integer = 0
        Dim strchan As String = ""
        Dim STime As Date = DateTimeCurST.Value
        Dim ETime As Date = STime.AddSeconds(CountTime)

        HisCurve1.SetTime(ETime, STime)

        For i = 0 To PanelCurveInfo.Controls.Count - 1
            With DirectCast(PanelCurveInfo.Controls(i), NS_CurveInfo.CurveInfo)
                strchan &= "," & .Name.Replace("CH", "PV")
            End With
        Next

        Dim CmdStr As String = "select RecordTime" & strchan & " from [" & CmbDev.Text & "-" & CmbID.Text & "] where RecordTime between #" & Format(STime, "yyyy/MM/dd HH:mm:ss") & "# and #" & Format(ETime, "yyyy/MM/dd HH:mm:ss") & "# order by RecordTime"
        Dim ok As Boolean
        Dim Tb As DataSet = m_DB.SQL(CmdStr, ok)
        If ok Then
            If Tb Is Nothing Then Exit Sub

            m_SaveAsTable = Tb.Tables(0)
        End If
        ToDrawCurve(m_SaveAsTable)
    End Sub

    ''' <summary>
    ''' Removes rows in place so that roughly one row per display interval remains: TxtInterval
    ''' counts in the unit chosen in CmbIntervalUnit (0 seconds, 1 minutes, 2 hours, 3 days). Row 0
    ''' is always kept, since the loops start at 1. After a RemoveAt, i steps back so the row that
    ''' moved into slot i is tested next; the For limit is fixed when the loop starts, which is why
    ''' the bound is checked on each pass.
    ''' </summary>
    Private Sub DealWithShowData(ByRef TableData As DataTable)
        Dim STime As Date
        Dim ETime As Date
        Dim i As Integer = 0

        Select Case CmbIntervalUnit.SelectedIndex
            Case 0
                Dim j As TimeSpan
                STime = StartDT.Value
                ETime = STime
                If TableData Is Nothing Then Exit Sub
                If TableData.Rows.Count <= 1 Then Exit Sub

                ' Seconds are always measured from StartDT, not from the last kept row. With
                ' StartDT at 10:00:00 and interval 5, rows at 10:00:05 and 10:00:10 stay and
                ' 10:00:07 goes; a later row exactly at 10:00:00 is dropped because a zero
                ' difference is rejected.
                For i = 1 To TableData.Rows.Count - 1
                    If i >= TableData.Rows.Count Then Exit For
                    ETime = TableData.Rows(i).Item(0)
                    j = StartDT.Value.Subtract(ETime)
                    If CInt(j.TotalSeconds) Mod Convert.ToInt32(TxtInterval.Value) <> 0 Or CInt(j.TotalSeconds) = 0 Then
                        TableData.Rows.RemoveAt(i)
                        i = i - 1
                    End If
                Next
            Case 1
                Dim j As TimeSpan
                STime = StartDT.Value
                If TableData Is Nothing Then Exit Sub
                If TableData.Rows.Count <= 1 Then Exit Sub

                ' Minutes are counted from the last kept row and truncated to whole minutes. With
                ' interval 2 and one row per minute from 10:00, 10:01 is dropped, 10:02 is kept
                ' and becomes the new reference, 10:03 is dropped and 10:04 is kept.
                For i = 1 To TableData.Rows.Count - 1
                    If i >= TableData.Rows.Count Then Exit For
                    ETime = TableData.Rows(i).Item(0)
                    j = ETime.Subtract(STime)
                    If Int(j.TotalMinutes) Mod Convert.ToDouble(Int(TxtInterval.Value)) <> 0 Or Int(j.TotalMinutes) = 0 Then
                        TableData.Rows.RemoveAt(i)
                        i = i - 1
                    Else
                        STime = ETime
                    End If
                Next
            Case 2
                Dim j As TimeSpan
                STime = StartDT.Value
                If TableData Is Nothing Then Exit Sub
                If TableData.Rows.Count <= 1 Then Exit Sub

                ' Hours follow the same rule as minutes, using TotalHours and resetting the
                ' reference to each kept row.
                For i = 1 To TableData.Rows.Count - 1
                    If i >= TableData.Rows.Count Then Exit For
                    ETime = TableData.Rows(i).Item(0)
                    j = ETime.Subtract(STime)
                    If Int(j.TotalHours) Mod Convert.ToDouble(Int(TxtInterval.Value)) <> 0 Or Int(j.TotalHours) = 0 Then
                        TableData.Rows.RemoveAt(i)
                        i = i - 1
                    Else
                        STime = ETime
                    End If
                Next
            Case 3
                Dim j As TimeSpan
                STime = StartDT.Value
                If TableData Is Nothing Then Exit Sub
                If TableData.Rows.Count <= 1 Then Exit Sub

                ' Days follow the same rule, using TotalDays.
                For i = 1 To TableData.Rows.Count - 1
                    If i >= TableData.Rows.Count Then Exit For
                    ETime = TableData.Rows(i).Item(0)
                    j = ETime.Subtract(STime)
                    If Int(j.TotalDays) Mod Convert.ToDouble(Int(TxtInterval.Value)) <> 0 Or Int(j.TotalDays) = 0 Then
                        TableData.Rows.RemoveAt(i)
                        i = i - 1
                    Else
                        STime = ETime
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Turns the result table into one Single array per channel column plus a shared time array and
    ''' passes them to HisCurve1.DCurve. Column i, from 1 on, matches PanelCurveInfo index i - 1,
    ''' because the select list was built in that order. Null values become NaN.
    ''' </summary>
    Private Sub ToDrawCurve(ByRef Table As System.Data.DataTable)
        If Table Is Nothing Then Exit Sub
        Dim tmp As NS_CurveInfo.CurveInfo
        Dim i As Integer = 0
        Dim j As Integer = 0
        ' m_Data is reused for every column; InsertDataList stores a copy, so earlier columns are
        ' not overwritten.
        Dim m_Data(Table.Rows.Count - 1) As Single
        Dim STime(Table.Rows.Count - 1) As Date
        Dim strList As New ArrayList

        strList.Clear()
        For i = 1 To Table.Columns.Count - 1
            For j = 0 To Table.Rows.Count - 1
                STime(j) = Table.Rows(j).Item(0)
                If Table.Rows(j).Item(i) Is System.DBNull.Value Then
                    m_Data(j) = Single.NaN
                Else
                    m_Data(j) = Table.Rows(j).Item(i)
                End If

            Next
            Call InsertDataList(i - 1, m_Data, strList)
            tmp = PanelCurveInfo.Controls(i - 1)
            ' After the inner loop, j equals the row count, so j > 0 means the table has rows.
            ' Each info panel then shows the last row's value, or NaN when that value is null or
            ' the table is empty.
            If j > 0 Then
                If Single.IsNaN(m_Data(UBound(m_Data))) Then
                    tmp.Set_Value(Single.NaN)
                Else
                    tmp.Set_Value(m_Data(UBound(m_Data)))
                End If
            Else
                tmp.Set_Value(Single.NaN)
            End If
        Next
        HisCurve1.DCurve(strList, STime)
    End Sub

    ''' <summary>
    ''' Stores a copy of the array at Index. ToDrawCurve passes indexes 0, 1, 2 and so on in order,
    ''' so each insert lands at the end of the list.
    ''' </summary>
    Private Sub InsertDataList(ByVal Index As Integer, ByVal data() As Single, ByRef List As ArrayList)
        Dim fData(data.Length - 1) As Single
        Array.Copy(data, fData, fData.Length)

        List.Insert(Index, fData)
    End Sub

    ''' <summary>
    ''' Returns the number of seconds covered by the selected time length, matching the entries
    ''' built in Language: index 0 gives 600, index 4 gives 2 hours or 7200, and index 35 gives 10
    ''' days or 864000. Any index outside 0 to 35, including -1, gives 0.
    ''' </summary>
    Private Function CountTime() As Long
        Dim TimeLen As Long = 0
        With CmbTimeLens
            Select Case .SelectedIndex
                Case 0, 1, 2
                    TimeLen = (.SelectedIndex + 1) * 10 * 60
                Case 3 To 26
                    TimeLen = (.SelectedIndex - 2) * 60 * 60
                Case 27 To 35
                    TimeLen = (.SelectedIndex - 25) * 24 * 60 * 60
            End Select
        End With
        Return TimeLen
    End Function

#End Region

#Region " 曲线查询与保存 "

#Region " 移动曲线 "
    ''' <summary>
    ''' Each tick steps the curve start by CountTime divided by the divisor chosen in CmbMoveScreen
    ''' (300, 150, 75, 30, 15 or 5) and runs the curve query again. With 10 minutes and index 0 the
    ''' step is 600 \ 300 = 2 s. Left movement adds the step, bringing later data into view, and
    ''' right movement subtracts it.
    ''' </summary>
    Private Sub MovCurveTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MovCurveTimer.Tick
        Dim TimeValue As Integer
        Select Case CmbMoveScreen.SelectedIndex
            Case 0
                TimeValue = 300
            Case 1
                TimeValue = 150
            Case 2
                TimeValue = 75
            Case 3
                TimeValue = 30
            Case 4
                TimeValue = 15
            Case 5
                TimeValue = 5
        End Select
        ' Each tick moves the window by the chosen share of the time length. With 1 hour and
        ' "1/5" the step is 720 s, repeated every timer interval.
        TimeValue = CountTime() \ TimeValue
        If m_IsLeftMoveCurve Then '向左移动
            DateTimeCurST.Value = DateTimeCurST.Value.AddSeconds(TimeValue)
        Else
            DateTimeCurST.Value = DateTimeCurST.Value.AddSeconds(0 - TimeValue)
        End If
        QueryCurveValue()
    End Sub

    ''' <summary>
    ''' Starts automatic movement toward later times, which needs at least one curve channel.
    ''' BtnEn(False) locks the selection controls while the timer runs.
    ''' </summary>
    Private Sub LeftRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftRun.Click
        If PanelCurveInfo.Controls.Count = 0 Then
            MsgBox(m_strMsg, MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        m_IsLeftMoveCurve = True
        MovCurveTimer.Enabled = True
        BtnEn(False)
    End Sub

    ''' <summary>
    ''' Starts automatic movement toward earlier times, under the same rules as LeftRun_Click.
    ''' </summary>
    Private Sub RightRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightRun.Click
        If PanelCurveInfo.Controls.Count = 0 Then
            MsgBox(m_strMsg, MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        m_IsLeftMoveCurve = False
        MovCurveTimer.Enabled = True
        BtnEn(False)
    End Sub

    ''' <summary>
    ''' Stops the movement timer and unlocks the controls that BtnEn(False) disabled.
    ''' </summary>
    Private Sub Pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pause.Click
        MovCurveTimer.Enabled = False
        BtnEn(True)
    End Sub

    ''' <summary>
    ''' With value False, used while the curve moves, the file options, device lists, channels, data
    ''' query and save buttons and both move buttons are disabled, and only Pause is enabled. True
    ''' reverses all of this.
    ''' </summary>
    Private Sub BtnEn(ByVal value As Boolean)
        OptHisFile.Enabled = value
        OptUpLoadFile.Enabled = value
        CmbDev.Enabled = value
        CmbID.Enabled = value
        ChannelsPanel.Enabled = value
        BtnQuery.Enabled = value
        BtnSaveAs.Enabled = value
        Pause.Enabled = Not value

        LeftRun.Enabled = value
        RightRun.Enabled = value
    End Sub
#End Region

#Region " 数据查询 "
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        ' The wait cursor shows while the advanced search runs.
        Me.Cursor = Cursors.WaitCursor
        ReSearch()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Advanced search. It selects RecordTime plus the chosen channel, or every channel when entry
    ''' 0 (all channels) is chosen, turning "CHANn" into column "PVn" with the channel name as its
    ''' alias. Only rows that meet the condition between the data start and end pickers are kept,
    ''' and the result replaces the grid and becomes the export table.
    ''' </summary>
    Private Sub ReSearch()
        Dim CmdStr As String = "select RecordTime"
        Dim i As Integer = 0
        If SupperSearch.Text = "" Then Exit Sub

        ' An empty first value counts as 0. Both values are checked to be numbers before they are
        ' pasted into the SQL text; the second value is checked only for the range condition,
        ' index 0.
        If Value1.Text = "" Then Value1.Text = "0"
        '条件值必须为数字
        Dim dblCheck As Double
        If Not Double.TryParse(Value1.Text, dblCheck) OrElse (SearchCondition.SelectedIndex = 0 AndAlso Not Double.TryParse(Value2.Text, dblCheck)) Then
            MsgBox("查询失败")
            Exit Sub
        End If
        If SupperSearch.SelectedItem = SupperSearch.Items.Item(0) Then
            With SupperSearch.Items
                For i = 1 To .Count - 1
                    CmdStr &= "," & .Item(i).ToString.Replace("CHAN", "PV") & " as " & .Item(i).ToString
                Next
            End With
        Else
            CmdStr &= "," & SupperSearch.Text.Replace("CHAN", "PV") & " as " & SupperSearch.Text
        End If
        ' With either file option checked, the table is "[model-address]"; otherwise the device
        ' text alone is used as the table name.
        If OptHisFile.Checked Or OptUpLoadFile.Checked Then
            CmdStr &= " from [" & CmbDev.Text & "-" & CmbID.Text & "] where "
        Else
            CmdStr &= " from " & CmbDev.Text & " where "
        End If
        ' In all-channel mode the conditions are joined with "or", so a row matches when any
        ' channel meets them: ">" with 50 on CHAN1 and CHAN2 gives "(PV1>50 or PV2>50 ) and
        ' RecordTime between …". Index 0 is a range, PVn>=v1 and PVn<=v2; any other index pastes
        ' the condition's item text as the SQL operator.
        If SupperSearch.SelectedItem = SupperSearch.Items.Item(0) Then
            CmdStr &= "("
            With SupperSearch.Items
                For i = 1 To .Count - 1
                    If SearchCondition.SelectedIndex = 0 Then
                        CmdStr &= .Item(i).ToString.Replace("CHAN", "PV") & ">=" & Value1.Text & " and " & .Item(i).ToString.Replace("CHAN", "PV") & "<=" & Value2.Text & " or "
                    Else
                        CmdStr &= .Item(i).ToString.Replace("CHAN", "PV") & SearchCondition.Text & Value1.Text & " or "
                    End If

                Next
            End With
        Else
            ' For a single channel, each condition ends in " and " so the time clause can follow.
            ' With no condition selected, only the time clause filters the rows.
            If SearchCondition.SelectedIndex = 0 Then
                CmdStr &= SupperSearch.Text.Replace("CHAN", "PV") & ">=" & Value1.Text & " and " & SupperSearch.Text.Replace("CHAN", "PV") & "<=" & Value2.Text & " and "
            End If
            If SearchCondition.SelectedIndex > 0 Then
                CmdStr &= SupperSearch.Text.Replace("CHAN", "PV") & SearchCondition.Text & Value1.Text & " and "
            End If
        End If
        ' The trailing "or " closes the parenthesised channel conditions and becomes ") and ", so the
        ' RecordTime clause applies to all of them. In single-channel mode the text already ends in " and ".
        If CmdStr.Substring(CmdStr.Length - 3, 3) = "or " Then
            CmdStr = CmdStr.Substring(0, CmdStr.Length - 3)
            CmdStr &= ") and "
        End If
        CmdStr &= "RecordTime between #" & Format(StartDT.Value, "yyyy/MM/dd HH:mm:ss") & "# and #" & Format(EndDT.Value, "yyyy/MM/dd HH:mm:ss") & "# order by RecordTime"

        Dim Ok As Boolean
        Dim Tb As DataSet = m_DB.SQL(CmdStr, Ok)
        m_SaveAsTable = Nothing
        DataGrid.DataSource = Nothing
        ' A failed query or a missing dataset leaves the grid and the export table empty and shows
        ' a failure message.
        If Ok = True And Not Tb Is Nothing Then
            m_SaveAsTable = Tb.Tables(0)
            DataGrid.DataSource = Tb.Tables(0)
        Else
            MsgBox("查询失败")
        End If
    End Sub

    Private Sub SuperSearch(ByRef myTb As DataTable)
        Dim CHANX As String
        Dim Irow As Integer = 0
        Dim ICol As Integer = 0
        Dim strExpress As String = ""
        Dim fPV As Single = 0
        Dim fValue1 As Single = 0
        Dim fValue2 As Single = 0
        CHANX = ""

        If SupperSearch.SelectedIndex = 0 Then '全通道
            Select Case SearchCondition.SelectedIndex
                Case 0 '包含
                    For Irow = 1 To SupperSearch.Items.Count - 1
                        CHANX = SupperSearch.Items.Item(Irow).ToString
                        strExpress &= CHANX & "<" & Value1.Text & " or " & CHANX & ">" & Value2.Text & " or "
                    Next
                    If strExpress.Substring(strExpress.Length - 3, 3) = "or " Then strExpress = strExpress.Substring(0, strExpress.Length - 3)
                    Dim objectRows As DataRow() = myTb.Select(strExpress)
                    If objectRows Is Nothing = False Then
                        If objectRows.Length > 0 Then
                            For Irow = 0 To objectRows.Length - 1
                                For ICol = 1 To SupperSearch.Items.Count - 1
                                    If Not objectRows(Irow).Item(ICol) Is System.DBNull.Value Then
                                        fPV = objectRows(Irow).Item(ICol)
                                        fValue1 = Single.Parse(Value1.Text)
                                        fValue2 = Single.Parse(Value2.Text)
                                        If (fPV < fValue1) Or (fPV > fValue2) Then
                                            objectRows(Irow).Item(ICol) = System.DBNull.Value
                                        End If
                                    End If

                                Next
                            Next
                        End If
                    End If

                Case 1 '等于
                    For Irow = 1 To SupperSearch.Items.Count - 1
                        CHANX = SupperSearch.Items.Item(Irow)
                        strExpress &= CHANX & "<>" & Value1.Text & " or "
                    Next
                    If strExpress.Substring(strExpress.Length - 3, 3) = "or " Then strExpress = strExpress.Substring(0, strExpress.Length - 3)
                    Dim objectRows As DataRow() = myTb.Select(strExpress)
                    If objectRows Is Nothing = False Then
                        If objectRows.Length > 0 Then
                            For Irow = 0 To objectRows.Length - 1
                                For ICol = 1 To SupperSearch.Items.Count - 1
                                    If Not objectRows(Irow).Item(ICol) Is System.DBNull.Value Then
                                        fPV = objectRows(Irow).Item(ICol)
                                        fValue1 = Single.Parse(Value1.Text)
                                        If fPV <> fValue1 Then
                                            objectRows(Irow).Item(ICol) = System.DBNull.Value
                                        End If
                                    End If

                                Next
                            Next
                        End If
                    End If


                Case 2 '大于

                    For Irow = 1 To SupperSearch.Items.Count - 1
                        CHANX = SupperSearch.Items.Item(Irow)
                        strExpress &= CHANX & "<=" & Value1.Text & " or "
                    Next
                    If strExpress.Substring(strExpress.Length - 3, 3) = "or " Then strExpress = strExpress.Substring(0, strExpress.Length - 3)
                    Dim objectRows As DataRow() = myTb.Select(strExpress)
                    If objectRows Is Nothing = False Then
                        If objectRows.Length > 0 Then
                            For Irow = 0 To objectRows.Length - 1
                                For ICol = 1 To SupperSearch.Items.Count - 1
                                    If Not objectRows(Irow).Item(ICol) Is System.DBNull.Value Then
                                        fPV = objectRows(Irow).Item(ICol)
                                        fValue1 = Single.Parse(Value1.Text)
                                        If (fPV <= fValue1) Then
                                            objectRows(Irow).Item(ICol) = System.DBNull.Value
                                        End If
                                    End If

                                Next
                            Next
                        End If
                    End If

                Case 3 '小于
                    For Irow = 1 To SupperSearch.Items.Count - 1
                        CHANX = SupperSearch.Items.Item(Irow)
                        strExpress &= CHANX & ">=" & Value1.Text & " or "
                    Next
                    If strExpress.Substring(strExpress.Length - 3, 3) = "or " Then strExpress = strExpress.Substring(0, strExpress.Length - 3)
                    Dim objectRows As DataRow() = myTb.Select(strExpress)
                    If objectRows Is Nothing = False Then
                        If objectRows.Length > 0 Then
                            For Irow = 0 To objectRows.Length - 1
                                For ICol = 1 To SupperSearch.Items.Count - 1
                                    If Not objectRows(Irow).Item(ICol) Is System.DBNull.Value Then
                                        fPV = objectRows(Irow).Item(ICol)
                                        fValue1 = Single.Parse(Value1.Text)
                                        If (fPV >= fValue1) Then
                                            objectRows(Irow).Item(ICol) = System.DBNull.Value
                                        End If
                                    End If

                                Next
                            Next
                        End If
                    End If

            End Select


        End If

        DataGrid.DataSource = myTb
    End Sub

    ''' <summary>
    ''' Draws 1-based row numbers in blue for the rows on screen, including a partly visible last
    ''' row. Each number is drawn after adding its row's height, so the first appears at y = 5 plus
    ''' the first row's height. With no rows, the first index is -1 and the count is 0, so the loop
    ''' does not run.
    ''' </summary>
    Private Sub DataGrid_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles DataGrid.Paint
        Dim i As Integer = 0
        Dim iRowCount As Integer
        Dim RowIndex As String
        Dim TextLeft, TextTop As Integer
        TextTop = 5
        TextLeft = 2

        iRowCount = 0
        RowIndex = ""
        iRowCount = DataGrid.DisplayedRowCount(True) + DataGrid.FirstDisplayedScrollingRowIndex

        For i = DataGrid.FirstDisplayedScrollingRowIndex To iRowCount - 1
            RowIndex = (i + 1).ToString
            TextTop = TextTop + DataGrid.Rows(i).Height
            e.Graphics.DrawString(RowIndex, DataGrid.Font, Brushes.Blue, TextLeft, TextTop)
        Next
    End Sub

    ''' <summary>
    ''' Choosing the all-channels entry checks every channel. Choosing one channel checks only its
    ''' checkbox (list index minus one, since entry 0 is all channels) and unchecks the rest. Each
    ''' change runs ch_ValueChanged, so the info panels and the columns of the data and curve
    ''' queries follow the search selection.
    ''' </summary>
    Private Sub SupperSearch_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SupperSearch.SelectedValueChanged
        DataGrid.DataSource = Nothing
        Dim i As Integer = 0
        Select Case SupperSearch.SelectedItem
            Case SupperSearch.Items.Item(0) '全选
                For i = 0 To ChannelsPanel.Controls.Count - 1
                    CType(ChannelsPanel.Controls(i), CheckBox).Checked = True
                Next
            Case Nothing
            Case Else

                For i = 0 To ChannelsPanel.Controls.Count - 1
                    If i = SupperSearch.SelectedIndex - 1 Then
                        CType(ChannelsPanel.Controls(i), CheckBox).Checked = True
                    Else
                        CType(ChannelsPanel.Controls(i), CheckBox).Checked = False
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Only the range condition, index 0, uses a second value, so Value2 and its label are enabled
    ''' for it alone; any change of condition clears the grid.
    ''' </summary>
    Private Sub SearchCondition_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchCondition.SelectedValueChanged
        DataGrid.DataSource = Nothing
        Select Case SearchCondition.SelectedItem
            Case SearchCondition.Items(0)
                Value2.Enabled = True
                Label14.Enabled = True
            Case Else
                Value2.Enabled = False
                Label14.Enabled = False
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Both save buttons export m_SaveAsTable, the result of the last data, curve or search query,
    ''' to HisData.xls in the startup folder; every export uses that same path.
    ''' </summary>
    Private Sub BtnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveAs.Click, btnCurveSave.Click
        Sys.DtToXls(m_SaveAsTable, Application.StartupPath & "\HisData.xls")
    End Sub

#End Region

#Region " 坐标设置 "

    ''' <summary>
    ''' Chooses which dashed guide style, time or value, the curve control draws.
    ''' </summary>
    Private Sub DispTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DispTime.CheckedChanged
        If DispTime.Checked Then
            HisCurve1.DrawCoordStyle = ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord.TimeDash
        Else
            HisCurve1.DrawCoordStyle = ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord.ValueDash
        End If
    End Sub

    ''' <summary>
    ''' The value readout style depends on the coordinate mode when the box changes: percent in
    ''' relative mode and actual values in absolute mode. Unchecking leaves the time readout only.
    ''' </summary>
    Private Sub DispValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DispValue.CheckedChanged
        If DispValue.Checked Then
            If OptRelCoord.Checked Then
                HisCurve1.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.TimePercent
            Else
                HisCurve1.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.TimeValue
            End If
        Else
            HisCurve1.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.OnlyTime
        End If
    End Sub

    ''' <summary>
    ''' Switches the chart to percent coordinates and gives each info panel back its own channel
    ''' range.
    ''' </summary>
    Private Sub OptRelCoord_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptRelCoord.CheckedChanged
        If OptRelCoord.Checked Then
            HisCurve1.SetPercentCoord()
            SetCoordToInfo()
        End If
    End Sub

    ''' <summary>
    ''' In absolute mode, every curve info gets the shared m_AbsUpRang and m_AbsLowRang. Otherwise
    ''' each gets its own channel's range: its key is turned back into the checkbox key ("CH3"
    ''' becomes "CHAN3"), and that checkbox's index selects from the parallel arrays.
    ''' </summary>
    Private Sub SetCoordToInfo()
        Dim i As Integer = 0
        Dim tmp As NS_CurveInfo.CurveInfo

        If OptAbsCoord.Checked Then
            For i = 0 To PanelCurveInfo.Controls.Count - 1
                tmp = PanelCurveInfo.Controls(i)
                tmp.Set_Rang(m_AbsUpRang, m_AbsLowRang)
            Next
        Else
            For i = 0 To PanelCurveInfo.Controls.Count - 1
                tmp = PanelCurveInfo.Controls(i)
                tmp.Set_Rang(m_UpRang(ChannelsPanel.Controls.IndexOfKey(tmp.Name.Replace("CH", "CHAN"))), m_LowRang(ChannelsPanel.Controls.IndexOfKey(tmp.Name.Replace("CH", "CHAN"))))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens AbsForm preset to the current absolute range. When IsOk is set, the typed limits
    ''' replace the range and are applied to the chart and the info panels; otherwise relative mode
    ''' is selected again. PreOptAbsValue records whether the next click on the already checked
    ''' button should reopen the dialog.
    ''' </summary>
    Private Sub OptAbsCoord_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptAbsCoord.CheckedChanged
        If OptAbsCoord.Checked Then
            Dim tmp As New AbsForm
            tmp.SetRang(m_AbsUpRang, m_AbsLowRang)
            tmp.ShowDialog()
            If tmp.IsOk Then
                ' CSng throws if the typed limit is not a number.
                m_AbsUpRang = CSng(tmp.TxtUp.Text)
                m_AbsLowRang = CSng(tmp.TxtLow.Text)
                tmp.Close()
                HisCurve1.SetAbsCoord(m_AbsUpRang, m_AbsLowRang)
                SetCoordToInfo()
            Else
                tmp.Close()
                OptRelCoord.Checked = True
            End If
            ' A real CheckedChanged, with e set, clears the flag, so the Click raised by the same
            ' mouse press does not open the dialog again. A call from OptAbsCoord_Click passes
            ' Nothing and sets the flag, so each later click reopens the dialog.
            If Not e Is Nothing Then
                PreOptAbsValue = False
            Else
                PreOptAbsValue = True
            End If
        Else
            ' Unchecking sets the flag; the CheckedChanged raised when the button is checked again
            ' clears it before its Click runs.
            PreOptAbsValue = True
        End If
    End Sub

    ''' <summary>
    ''' A RadioButton raises CheckedChanged before Click, and raises no CheckedChanged when it is
    ''' already checked. The flag lets a click on the checked button reopen the range dialog, while
    ''' the click that has just checked it only sets the flag again.
    ''' </summary>
    Private Sub OptAbsCoord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptAbsCoord.Click
        If PreOptAbsValue Then
            Call OptAbsCoord_CheckedChanged(Nothing, Nothing)
        Else
            PreOptAbsValue = True
        End If
    End Sub

    Private Sub cmbHV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHV.SelectedIndexChanged
        ' Index 1 is the vertical entry added second in Language.
        If cmbHV.SelectedIndex = 1 Then
            HisCurve1.isVertical = True
        Else
            HisCurve1.isVertical = False
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Only the visible view changes; query results and channel selections stay as they are.
    ''' </summary>
    Private Sub BtnData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnData.Click
        VisCurve(False)
    End Sub

    ''' <summary>
    ''' Switches to the curve view; a curve query is still needed to draw the selected channels.
    ''' </summary>
    Private Sub BtnCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCurve.Click
        VisCurve(True)
    End Sub

    ''' <summary>
    ''' Checks or unchecks every channel, and each change runs ch_ValueChanged to add or remove that
    ''' channel's info panels.
    ''' </summary>
    Private Sub ChkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSelectAll.CheckedChanged
        Dim chkISOK As Boolean = ChkSelectAll.Checked
        Dim i As Integer = 0
        For i = 0 To ChannelsPanel.Controls.Count - 1
            DirectCast(ChannelsPanel.Controls.Item(i), CheckBox).Checked = chkISOK
        Next
    End Sub

End Class
