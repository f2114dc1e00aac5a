' Provides a form for browsing alarm history stored in an Access .mdb file of recorded devices.
' Picking a file lists its alarm tables as device model and address pairs. Picking an address
' loads that device's channel rows into the parallel m_Unit, m_Tag, m_UpRang and m_LowRang arrays
' and builds one checkbox per channel. Ticking a box adds a DataInfo strip to PanelInfo. A query
' reads only the ticked channels, filtered by time range and alarm type, into m_SaveAsTable, which
' the grid shows and the save button exports.
Imports NS_DBEngine
Public Class AlarmForm

#Region "Import"


    ''' <summary>
    ''' 语言切换
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub Language()
        ' Each text follows one pattern: read the node from the language resource, and if it is
        ' empty, store the Chinese default and save the file, so the next run finds the entry.
        Dim strLanguage As String = ""

        With SysLanguage.App_LngRes
            strLanguage = .GetNodeValue("AlarmForm", "BtnDataFile")
            If strLanguage = "" Then
                strLanguage = "选择文件..."
                .AppendNode("AlarmForm", "BtnDataFile", strLanguage)
                .Save()
            End If
            BtnDataFile.Text = strLanguage

            strLanguage = .GetNodeValue("AlarmForm", "Label1")
            If strLanguage = "" Then
                strLanguage = "设备类型"
                .AppendNode("AlarmForm", "Label1", strLanguage)
                .Save()
            End If
            Label1.Text = strLanguage

            strLanguage = .GetNodeValue("AlarmForm", "Label10")
            If strLanguage = "" Then
                strLanguage = "设备地址"
                .AppendNode("AlarmForm", "Label10", strLanguage)
                .Save()
            End If
            Label10.Text = strLanguage

            strLanguage = .GetNodeValue("AlarmForm", "BtnSetTime")
            If strLanguage = "" Then
                strLanguage = "起始时间"
                .AppendNode("AlarmForm", "BtnSetTime", strLanguage)
                .Save()
            End If
            ' Label3 shares the start-time text with the button and has no key of its own.
            BtnSetTime.Text = strLanguage
            Label3.Text = strLanguage

            strLanguage = .GetNodeValue("AlarmForm", "Label4")
            If strLanguage = "" Then
                strLanguage = "结束时间"
                .AppendNode("AlarmForm", "Label4", strLanguage)
                .Save()
            End If
            Label4.Text = strLanguage

            strLanguage = .GetNodeValue("AlarmForm", "Label6")
            If strLanguage = "" Then
                strLanguage = "报警类型"
                .AppendNode("AlarmForm", "Label6", strLanguage)
                .Save()
            End If
            Label6.Text = strLanguage

            strLanguage = .GetNodeValue("AlarmForm", "Alarm1")
            If strLanguage = "" Then
                strLanguage = "全类型"
                .AppendNode("AlarmForm", "Alarm1", strLanguage)
                .Save()
            End If
            ' Only the first entry, the "all types" choice, is translated, so CmbAlarmType must
            ' already hold at least one item.
            CmbAlarmType.Items.Item(0) = strLanguage
            strLanguage = .GetNodeValue("AlarmForm", "BtnQuery")
            If strLanguage = "" Then
                strLanguage = "查询"
                .AppendNode("AlarmForm", "BtnQuery", strLanguage)
                .Save()
            End If
            BtnQuery.Text = strLanguage & " >>"

            strLanguage = .GetNodeValue("AlarmForm", "BtnSaveAs")
            If strLanguage = "" Then
                strLanguage = "另存为"
                .AppendNode("AlarmForm", "BtnSaveAs", strLanguage)
                .Save()
            End If
            BtnSaveAs.Text = strLanguage

            strLanguage = .GetNodeValue("AlarmForm", "LblTitle")
            If strLanguage = "" Then
                strLanguage = "历史报警"
                .AppendNode("AlarmForm", "LblTitle", strLanguage)
                .Save()
            End If
            LblTitle.Text = strLanguage

            strLanguage = .GetNodeValue("AlarmForm", "MsgString")
            If strLanguage = "" Then
                strLanguage = "请选择设备类型、设备地址与查看的通道!"
                .AppendNode("AlarmForm", "MsgString", strLanguage)
                .Save()
            End If
            ' Kept in a field because BtnQuery_Click shows it when no channel is selected.
            strMsg = strLanguage
            ' 改设备用语
            strLanguage = .GetNodeValue("DeviceHistory", "SelAllChannel")
            If strLanguage = "" Then
                strLanguage = "通道全选"
                .AppendNode("DeviceHistory", "SelAllChannel", strLanguage)
                .Save()
            End If
            ChkSelectAll.Text = strLanguage

            strLanguage = .GetNodeValue("DeviceHistory", "Channel")
            If strLanguage = "" Then
                strLanguage = "通道"
                .AppendNode("DeviceHistory", "Channel", strLanguage)
                .Save()
            End If
            Label11.Text = strLanguage


            strLanguage = .GetNodeValue("RealForm", "Tag")
            If strLanguage = "" Then
                strLanguage = "位号"
                .AppendNode("RealForm", "Tag", strLanguage)
                .Save()
            End If
            ' Strips created later get m_strTag through AddChannelsToPanelInfo; the loop below
            ' relabels the ones already shown.
            m_strTag = strLanguage

            For i As Integer = 0 To PanelInfo.Controls.Count - 1

                CType(PanelInfo.Controls.Item(i), NS_DataInfo.DataInfo).Set_Language(m_strTag)

            Next
        End With
    End Sub

    ''' <summary>
    ''' Full path of the chosen .mdb; GetHisDevAndID hands it to Sys.OptDBS to list the tables.
    ''' </summary>
    Dim m_File As String = ""
    ''' <summary>
    ''' Either the shared App_DB, when the same file is chosen, or an engine opened here for another
    ''' file.
    ''' </summary>
    Dim m_DB As DBEngine
    ''' <summary>
    ''' One entry per recognised "Alm-&lt;model&gt;-&lt;id&gt;" table in the open file;
    ''' CmbDev_SelectedIndexChanged reads it.
    ''' </summary>
    Dim m_Devs() As DeviceHistory.DevType

    ''' <summary>
    ''' These four arrays are parallel to the checkboxes in ChannelsPanel: element k belongs to the
    ''' k-th checkbox, because each element is added just before its ChannelsToPanel call.
    ''' AddChannelsToPanelInfo depends on this.
    ''' </summary>
    Dim m_UpRang() As Single
    Dim m_LowRang() As Single
    Dim m_Unit() As String
    Dim m_Tag() As String
    Dim strMsg As String = ""
    Dim m_strTag As String = "" ' 标签 
#End Region

#Region "Event"


    ''' <summary>
    ''' Language runs first so CmbAlarmType item 0 is translated before it is selected. The device
    ''' list then starts empty until a file is chosen.
    ''' </summary>
    Private Sub AlarmForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 语言切换
        Language()
        m_Devs = New DeviceHistory.DevType() {}
        CmbDev.SelectedIndex = -1
        CmbID.Items.Clear()
        CmbAlarmType.SelectedIndex = 0

        FormInitState()


    End Sub
#End Region

#Region "选择数据库文件"

    ''' <summary>
    ''' Captures the form's client area as a bitmap and passes it to PrintForm, which is shown as a
    ''' modal dialog.
    ''' </summary>
    Friend Sub Print_Form()

        Dim b As Bitmap = Nothing

        ' Sized to the client area; PointToScreen(Point.Empty) below gives that area's top-left
        ' corner in screen coordinates.
        b = New Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        ' Mono's DrawToBitmap draws no child controls, so the view is copied from the screen.
        Graphics.FromImage(b).CopyFromScreen(Me.PointToScreen(Point.Empty), Point.Empty, b.Size)
        PrintForm.SetPrintBitmap(b)
        PrintForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Brings everything below the device pickers back to an empty state. ReDim (-1) leaves
    ''' zero-length arrays with UBound -1, so the "UBound + 1" growth in SetChannels starts at index
    ''' 0. Clearing PanelInfo raises ControlRemoved for each strip.
    ''' </summary>
    Private Sub FormInitState()

        m_SaveAsTable = Nothing
        DataGrid.DataSource = Nothing
        PanelInfo.Controls.Clear()
        ChannelsPanel.Controls.Clear()
        TxtST.Text = ""
        LblDevice.Text = ""

        ReDim m_UpRang(-1)
        ReDim m_LowRang(-1)
        ReDim m_Unit(-1)
        ReDim m_Tag(-1)


    End Sub

    Private Sub Panel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps the device label at half the width of Panel2.
        LblDevice.Width = Panel2.Width \ 2
    End Sub

    ''' <summary>
    ''' 选择数据库文件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' 选择Access数据库，以获取指定设备类型以及该设备类型下的设备地址，并以此地址获取当前数据库下的通道数目，
    ''' 以创建选择通道界面部件
    ''' 所有信息保存在MDI子窗体中
    ''' </remarks>
    Private Sub BtnDataFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDataFile.Click
        Dim openDlg As New System.Windows.Forms.OpenFileDialog
        openDlg.Filter = "(*.mdb *.mdb)|*.mdb"  '过虑类型
        openDlg.InitialDirectory = Application.StartupPath
        If openDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then '    

            ' A file equal to App_DB's path and name reuses that engine, so that database is not
            ' opened twice.
            m_File = openDlg.FileName
            m_DB = Nothing
            If m_File = App_DB.GetPath() & "\" & App_DB.GetFileName() Then
                m_DB = App_DB
            Else
                m_DB = New DBEngine
                m_DB.SetPath(My.Computer.FileSystem.GetFileInfo(m_File).DirectoryName)
                m_DB.SetFileName(My.Computer.FileSystem.GetFileInfo(m_File).Name)
                m_DB.Connect("")
            End If

            GetHisDevAndID()
            CmbID.Enabled = True

        End If
        ' Clearing the selection raises CmbDev_SelectedIndexChanged when an item was selected,
        ' which empties the address list and resets the form for the new file.
        CmbDev.SelectedItem = Nothing

    End Sub

    ''' <summary>
    ''' 获取记录设备类型与地址
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetHisDevAndID()
        Dim i, P As Integer
        Dim result() As String
        Dim strmodel As String

        ' Rebuilt from nothing on every call, so models from an earlier file do not remain.
        ReDim m_Devs(-1)

        ' The connection is closed while Sys.OptDBS reads the file by path, then reopened for the
        ' later queries.
        m_DB.Disconnect()
        result = CType(Sys.OptDBS(m_File, ""), String())

        m_DB.Connect("")

        If result Is Nothing Then Exit Sub
        If result.Length = 0 Then Exit Sub

        i = 0
        strmodel = ""
        P = 0
        For i = 0 To UBound(result)
            ' Table names look like "Alm-LU3000-5": P is the last dash (10), the prefix
            ' "alm-lu3000" picks the model, and "5" becomes the ID.
            If result(i).Contains("Alm-") Then   ' 历史报警表
                P = result(i).LastIndexOf("-")   '表中"-",所在位置
                strmodel = result(i).Substring(0, P)
                strmodel = strmodel.ToLower
                If P >= 0 Then
                    ' The slot is reserved before the model is known; unknown prefixes shrink the
                    ' array again in Case Else, so only known models stay.
                    ReDim Preserve m_Devs(UBound(m_Devs) + 1)
                    With m_Devs(UBound(m_Devs))
                        Select Case strmodel
                            Case "alm-lu1000" : .Model = DevLU.EnumDev.LU1000
                            Case "alm-lu2100" : .Model = DevLU.EnumDev.LU2100
                            Case "alm-lu3000" : .Model = DevLU.EnumDev.LU3000
                            Case "alm-lu5000" : .Model = DevLU.EnumDev.LU5000
                            Case "alm-lu5200" : .Model = DevLU.EnumDev.LU5200
                            Case "alm-lu5000v2" : .Model = DevLU.EnumDev.LU5000V2
                            Case "alm-lu3200" : .Model = DevLU.EnumDev.LU3200
                            Case "alm-lu2200" : .Model = DevLU.EnumDev.LU2200
                            Case "alm-lu2100v2" : .Model = DevLU.EnumDev.LU2100V2
                            Case "alm-lu3000v2" : .Model = DevLU.EnumDev.LU3000V2
                            Case "alm-lu1200" : .Model = DevLU.EnumDev.LU1200
                            Case "alm-lu1300" : .Model = DevLU.EnumDev.LU1300
                            Case Else
                                If UBound(m_Devs) < 0 Then Continue For
                                ReDim Preserve m_Devs(UBound(m_Devs) - 1)
                                Continue For
                        End Select

                        ' Only IDs in 0..255 are stored; for other text .ID keeps the value the
                        ' new element started with.
                        strmodel = result(i).Substring(P + 1, result(i).Length - P - 1)
                        If Val(strmodel) >= Byte.MinValue And Val(strmodel) <= Byte.MaxValue Then
                            .ID = CByte(Val(strmodel))
                        End If
                    End With
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' 选择设备类型
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' 根据设备类型获取设备地址，并添加至设备地址选择框
    ''' </remarks>
    Private Sub CmbDev_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDev.SelectedIndexChanged
        CmbID.Items.Clear()
        FormInitState()
        ' Every refresh clears the address list and the form first, so no stale channels remain if
        ' the checks below exit early.
        If m_Devs Is Nothing Then Exit Sub
        If m_Devs.Length = 0 Then Exit Sub
        If CmbDev.SelectedItem Is Nothing Then Exit Sub

        Dim i As Integer = 0
        For i = 0 To UBound(m_Devs)
            ' Compares the enum name with the combo text, so the CmbDev items must be spelled
            ' exactly like the DevLU.EnumDev members.
            If m_Devs(i).Model.ToString() = CmbDev.Text Then
                CmbID.Items.Add(m_Devs(i).ID.ToString)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 选择具体设备地址
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' 获取通道，并创建选择通道按键，为查询做准备
    ''' </remarks>
    Private Sub CmbID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbID.SelectedIndexChanged
        ' Any earlier channels and results are dropped before the new device's channels and first
        ' record time are loaded.
        FormInitState()
        If CmbID.Items.Count = 0 Then Exit Sub
        GetChannels()

        LblDevice.Text = CmbDev.Text & "-" & CmbID.Text
        GetStartTime()
    End Sub

    ''' <summary>
    ''' 获取通道名
    ''' </summary>
    ''' <remarks>
    ''' 从数据库相关设备地址的参数表取出通道名
    ''' </remarks>
    Private Sub GetChannels()
        Dim sql As String = ""
        Dim i As Integer = 0
        Dim retDt As Boolean

        ' Reads the "Para-<model>-<id>" table, only for the listed board types, sorted by CHAN.
        ' The column order CHAN, Board, Unit, DisUp, DisLow, TagStr is the one SetChannels reads
        ' by index 0..5. Board names are written in double quotes as Access string literals.
        sql = "select CHAN,Board,Unit,DisUp,DisLow,TagStr from [Para-" & CmbDev.Text & "-" & CmbID.Text & "] where Board in(" & """"
        sql = sql & DevLU.EnumBoard.LU921.ToString & """" & ","
        sql = sql & """" & DevLU.EnumBoard.LU926.ToString & """" & ","
        sql = sql & """" & DevLU.EnumBoard.LU906.ToString & """" & ","
        sql = sql & """" & DevLU.EnumBoard.LU901.ToString & """,""" & DevLU.EnumBoard.LU960.ToString & """,""" & DevLU.EnumBoard.LU50.ToString & """" & ","
        sql = sql & """" & DevLU.EnumBoard.LU962.ToString & """" & ") order by CHAN"

        Dim Rows As DataSet

        Rows = m_DB.SQL(sql, retDt)
        ' retDt is set by m_DB.SQL; SetChannels is called only when it comes back True and a
        ' DataSet was returned.
        If retDt = True Then
            If Rows Is Nothing Then Exit Sub
            SetChannels(Rows.Tables(0)) ' 设置通道
        End If
    End Sub
    ''' <summary>
    ''' 设置仪表通道为全通道
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetChannelsUTool()
        ' Uses a fixed channel count per model; unlisted models leave the form unchanged.
        Dim EndIndex As Integer = -1, i As Integer = 0
        Select Case CmbDev.Text
            Case "LU5000"
                EndIndex = 64
            Case "LU3000", "LU2100", "LU3200", "LU1200"
                EndIndex = 16
            Case "LU5200"
                EndIndex = 64
            Case "LU1000"
                EndIndex = 4
            Case Else
                Exit Sub
        End Select
        ' Sized to EndIndex, but the units, tags and limits keep their default values.
        ReDim m_Unit(EndIndex - 1)
        ReDim m_Tag(EndIndex - 1)
        ReDim m_UpRang(EndIndex - 1)
        ReDim m_LowRang(EndIndex - 1)

        For i = 1 To EndIndex
            ' Names are padded to two digits, e.g. i = 5 gives "CHAN05", matching the names used
            ' in the parameter tables.
            ChannelsToPanel("CHAN" & i.ToString.PadLeft(2, "0"c))
        Next
    End Sub
    ''' <summary>
    ''' 有电参数表，获取通道单位，Tag提示，上下限信息
    ''' </summary>
    ''' <param name="Tb">电参数表</param>
    ''' <remarks></remarks>
    Private Sub SetChannels(ByRef Tb As DataTable)
        If Tb Is Nothing Then Exit Sub
        If Tb.Rows.Count = 0 Then Exit Sub

        Dim i As Integer = 0, chan As String
        For i = 0 To Tb.Rows.Count - 1
            chan = Tb.Rows(i)(0).ToString
            ' All four arrays grow together so they stay parallel with the checkboxes.
            ReDim Preserve m_Unit(UBound(m_Unit) + 1)
            ReDim Preserve m_Tag(UBound(m_Tag) + 1)
            ReDim Preserve m_UpRang(UBound(m_UpRang) + 1)
            ReDim Preserve m_LowRang(UBound(m_LowRang) + 1)
            Select Case Tb.Rows(i)(1).ToString()
                Case DevLU.EnumBoard.LU50.ToString, DevLU.EnumBoard.LU906.ToString, DevLU.EnumBoard.LU960.ToString

                    ' For LU50, LU906 and LU960 boards, even-numbered channels are dropped:
                    ' "CHAN02" gives 2 Mod 2 = 0, so the slot just added is removed and no
                    ' checkbox is made, while "CHAN03" is kept. The channel text must be "CHAN"
                    ' followed by digits for CInt to work.
                    If CInt(chan.Replace("CHAN", "")) Mod 2 = 0 Then
                        ReDim Preserve m_Unit(UBound(m_Unit) - 1)
                        ReDim Preserve m_Tag(UBound(m_Tag) - 1)
                        ReDim Preserve m_UpRang(UBound(m_UpRang) - 1)
                        ReDim Preserve m_LowRang(UBound(m_LowRang) - 1)
                        Continue For ' 模块1回路1不存储
                    End If

                Case Else
            End Select
            ' Each field gets a default first, so a DBNull column leaves "" or 0 instead of the
            ' previous channel's value.
            m_Unit(UBound(m_Unit)) = ""

            If Tb.Rows(i)(2) IsNot DBNull.Value Then

                m_Unit(UBound(m_Unit)) = Sys.GetUnit(Tb.Rows(i)(2))
            End If
            m_UpRang(UBound(m_UpRang)) = 0
            If Tb.Rows(i)(3) IsNot DBNull.Value Then

                m_UpRang(UBound(m_UpRang)) = CSng(Tb.Rows(i)(3))
            End If
            m_LowRang(UBound(m_LowRang)) = 0
            If Tb.Rows(i)(4) IsNot DBNull.Value Then

                m_LowRang(UBound(m_LowRang)) = CSng(Tb.Rows(i)(4))
            End If
            m_Tag(UBound(m_Tag)) = ""
            If Tb.Rows(i)(5) IsNot DBNull.Value Then

                m_Tag(UBound(m_Tag)) = Tb.Rows(i)(5).ToString
            End If
            ' The checkbox is added last, after its array slots are filled, so the checkbox index
            ' matches the array index.
            ChannelsToPanel(chan)
        Next

    End Sub

    ''' <summary>
    ''' 生成所有通道按键至Panel
    ''' </summary>
    ''' <param name="name">按键名</param>
    ''' <remarks></remarks>
    Private Sub ChannelsToPanel(ByVal name As String)
        Dim ch As New CheckBox

        ' Lays boxes out in two columns by arrival order. For the fourth box Count is 3, so column
        ' 1 and row 1: Left = W + 4 and Top = 20 + 4 = 24, where W is half the panel width minus
        ' 10.
        Dim column As Integer = ChannelsPanel.Controls.Count Mod 2
        Dim row As Integer = ChannelsPanel.Controls.Count \ 2
        ' The name is also the key that AddChannelsToPanelInfo looks up with IndexOfKey.
        ch.Name = name      ' 控件名
        ch.Text = name ' 控件显示
        ch.Width = CInt(ChannelsPanel.Width * 0.5 - 10)
        ch.Height = 20
        ' 计算位置
        ch.Left = column * ch.Width + (column + 1) * 2
        ch.Top = row * ch.Height + (row + 1) * 2

        AddHandler ch.CheckedChanged, AddressOf ch_ValueChanged

        ChannelsPanel.Controls.Add(ch) '将通道选择按键添加至Panel
    End Sub

    Private Sub ch_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ch As CheckBox = CType(sender, CheckBox)
        Dim Index As Integer = -1
        ' Both ticking and unticking go through here, including changes made by ChkSelectAll.
        AddChannelsToPanelInfo(ch.Checked, ch.Name)
    End Sub


    ''' <summary>
    ''' 添加通道到PanelInfo中
    ''' </summary>
    ''' <param name="IsAdd">
    ''' 显示Panel为（添加通道信息，显示单位，上下限与Tag提示)
    ''' 隐藏Panel为（卸载通道信息，不显示）
    ''' </param>
    ''' <param name="Namestr">通道名称</param>
    ''' <remarks></remarks>
    Private Sub AddChannelsToPanelInfo(ByVal IsAdd As Boolean, ByVal Namestr As String)
        ' The checkbox's position in ChannelsPanel is also its index into m_Tag and m_Unit,
        ' because the two were filled in the same order.
        Dim index As Integer = ChannelsPanel.Controls.IndexOfKey(Namestr)
        If IsAdd Then
            Dim Datas As New NS_DataInfo.DataInfo
            ' The strip is given the channel name so that RemoveByKey can find it later and the
            ' queries can build column names from it.
            Datas.Name = Namestr

            Datas.Set_Alias(m_Tag(index))
            Datas.Set_strCHAN(Namestr)
            Datas.Set_Unit(m_Unit(index))
            Datas.Set_Language(m_strTag)

            Datas.Font = Me.Font

            ' Strips sit in the order they were ticked, not in channel order; the queries follow
            ' this order.
            PanelInfo.Controls.Add(Datas)
        Else
            PanelInfo.Controls.RemoveByKey(Namestr)
        End If
    End Sub


    ''' <summary>
    ''' 选择时间段，获取历史记录时间
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetStartTime()
        Dim Sql As String = "", retDt As Boolean
        Dim Ds As DataSet

        ' The earliest RecordTime in the device's alarm table is shown as a hint; BtnSetTime_Click
        ' copies it into the start picker.
        Sql = "select Min(RecordTime) from [Alm-" & CmbDev.Text & "-" & CmbID.Text & "]"
        Ds = m_DB.SQL(Sql, retDt)
        If Ds Is Nothing Then Exit Sub
        If Ds.Tables(0).Rows.Count = 0 Then Exit Sub
        TxtST.Text = ""
        If Ds.Tables(0).Rows(0)(0) IsNot DBNull.Value Then
            TxtST.Text = CStr(Ds.Tables(0).Rows(0)(0))
        End If

    End Sub

    Private Sub BtnSetTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetTime.Click

        ' The text is copied only when it parses as a date, so an empty hint leaves the picker
        ' unchanged.
        If IsDate(TxtST.Text) Then
            StartDT.Value = CDate(TxtST.Text)
        End If
    End Sub

    ''' <summary>
    ''' 查询报警数据
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQuery.Click

        ' At least one ticked channel is needed, because the queries build their columns from the
        ' PanelInfo strips.
        If PanelInfo.Controls.Count = 0 Then MsgBox(strMsg) : Exit Sub
        ' 鼠标等待状态显示
        Me.Cursor = Cursors.WaitCursor

        QueryAlarm()


        DataGrid.DataSource = Nothing
        ' A query that found nothing leaves the grid empty.
        If m_SaveAsTable Is Nothing Then
        Else
            DataGrid.DataSource = m_SaveAsTable
            ' Column 0 is RecordTime in both query shapes, so the start picker moves to the last
            ' row's time and a second press continues from there.
            If m_SaveAsTable.Rows.Count > 1 Then
                Me.StartDT.Value = CDate(m_SaveAsTable.Rows(m_SaveAsTable.Rows.Count - 1).Item(0))
            End If
        End If
        ' 鼠标等待状态显示
        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' 查询报警
    ''' </summary>
    ''' <remarks>按照报警类型，查询数据库内容</remarks>
    Private Sub QueryAlarm()


        Dim ch As NS_DataInfo.DataInfo
        Dim i As Integer = 0
        Dim Sql As String = ""
        Dim TableNameAndTime As String = "" ' 含时间条件的表名


        ' The "all types" query is capped at 5000 rows. Each ticked channel adds a column, e.g.
        ' CHAN03 gives "PV03 as CHAN03", so the grid headers show the channel names.
        Sql = "select top 5000 RecordTime"

        For i = 0 To PanelInfo.Controls.Count - 1
            ch = CType(PanelInfo.Controls.Item(i), NS_DataInfo.DataInfo)
            Sql = Sql & "," & ch.Name.Replace("CHAN", "PV") & " as " & ch.Name
        Next
        ' The same table and time range, but ending in " and " so SupperSearchAlarm can append a
        ' per-channel condition. The dates are the pickers' Text, written between # as Access date
        ' literals.
        TableNameAndTime = " from [Alm-" & CmbDev.Text & "-" & CmbID.Text & "] where RecordTime between #" & StartDT.Text _
                             & "# and #" & EndDT.Text & "# and "
        Sql = Sql & " from [Alm-" & CmbDev.Text & "-" & CmbID.Text & "] where RecordTime between #" & StartDT.Text _
                             & "# and #" & EndDT.Text & "#"

        ' 查询完毕时间以及所有报警通道的 点值以及通道名，若查询结果为空，则以下一个通道查询，若查询结果非空
        ' 则保存，并与前一次查询结果作结果合并
        Dim Ds As DataSet, retDt As Boolean

        ' Cleared first, so a search that matches nothing leaves Nothing and the grid stays empty.
        m_SaveAsTable = Nothing
        ' Index 0 returns every alarm row; indexes 1..5 search each channel for one alarm text: H,
        ' L, D, "H、D" or "L、D".
        Select Case CmbAlarmType.SelectedIndex
            Case 0  '全部
                Sql = Sql & " order by RecordTime"
                Ds = m_DB.SQL(Sql, retDt)
                If Ds IsNot Nothing Then
                    m_SaveAsTable = Ds.Tables(0)
                End If

            Case 1 ' H
                SupperSearchAlarm(TableNameAndTime, CmbDev.Text, "H")
            Case 2 ' L
                SupperSearchAlarm(TableNameAndTime, CmbDev.Text, "L")
            Case 3 ' D
                SupperSearchAlarm(TableNameAndTime, CmbDev.Text, "D")
            Case 4 ' H、D
                SupperSearchAlarm(TableNameAndTime, CmbDev.Text, "H、D")
            Case 5 ' L、D
                SupperSearchAlarm(TableNameAndTime, CmbDev.Text, "L、D")

        End Select

    End Sub

    ''' <summary>
    ''' 查询超报警 即有全部路通道是否有报警，有报警的通道添加在m_SaveAsTable中
    ''' </summary>
    ''' <param name="TableNameAndTime"></param>
    ''' <param name="Model"></param>
    ''' <param name="AlarmValue"></param>
    ''' <remarks></remarks>
    Private Sub SupperSearchAlarm(ByVal TableNameAndTime As String, ByVal Model As String, ByVal AlarmValue As String)
        Dim ch As NS_DataInfo.DataInfo
        Dim i As Integer = 0
        Dim Sql As String = ""
        Dim retDt As Boolean
        Dim Ds As DataSet, x As Integer = 0
        Dim IsFirstSearch As Boolean = True
        Sql = ""
        ' Runs one query per ticked channel, e.g. for CHAN03 and "H": "select RecordTime,PV03 as
        ' AlarmType ... and PV03="H"". Channels with no matching rows are skipped.
        For i = 0 To PanelInfo.Controls.Count - 1
            ch = CType(PanelInfo.Controls.Item(i), NS_DataInfo.DataInfo)
            Sql = "select RecordTime," & ch.Name.Replace("CHAN", "PV") _
                         & " as AlarmType" _
                         & TableNameAndTime _
                         & ch.Name.Replace("CHAN", "PV") & "=" & """" & AlarmValue & """"
            Ds = m_DB.SQL(Sql, retDt)
            If Ds Is Nothing Then Continue For
            If Ds.Tables(0).Rows.Count <> 0 Then    ' 报警数据
                ' A third column, index 2, records which channel each row came from.
                Dim NameChannel As New DataColumn("NameChannel", GetType(String)) ' 保存通道名
                Ds.Tables(0).Columns.Add(NameChannel) ' 添加到表中
                For x = 0 To Ds.Tables(0).Rows.Count - 1 ' 更新通道名
                    ' ch.Name holds "CHAN..", so the text written is the channel name itself, e.g.
                    ' "CHAN03".
                    Ds.Tables(0).Rows(x)(2) = ch.Name.Replace("PV", "NameChannel")
                Next
                If IsFirstSearch Then
                    ' The first table with rows becomes the result and fixes its columns; later
                    ' channels' rows are appended to it.
                    m_SaveAsTable = Ds.Tables(0) '保存
                    IsFirstSearch = False
                Else
                    For x = 0 To Ds.Tables(0).Rows.Count - 1 ' 添加行
                        ' Rows are appended channel by channel, so the result is grouped by
                        ' channel rather than sorted by time. The alarm-type cell of each appended
                        ' row is then set to AlarmValue.
                        m_SaveAsTable.ImportRow(Ds.Tables(0).Rows(x))
                        m_SaveAsTable.Rows(m_SaveAsTable.Rows.Count - 1)(1) = AlarmValue ' 规范报警类别
                    Next

                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Holds the latest query result; it is reset by FormInitState and QueryAlarm and read by the
    ''' grid and by BtnSaveAs_Click.
    ''' </summary>
    Dim m_SaveAsTable As DataTable
    Private Sub BtnSaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSaveAs.Click
        ' Exports the latest result to HisAlarm.xls in the application folder; the file name is
        ' fixed.
        DtToXls(m_SaveAsTable, Application.StartupPath & "\HisAlarm.xls")
    End Sub

    Private Sub DataGrid_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles DataGrid.Paint

        Dim i As Integer = 0, TotalRowsNum As Integer
        Dim strNum As String, Top As Integer = 5, Left As Integer = 2
        TotalRowsNum = 0

        strNum = ""
        ' Covers only the rows now visible, from the first scrolled row up to the last fully or
        ' partly shown one.
        TotalRowsNum = DataGrid.DisplayedRowCount(True) + DataGrid.FirstDisplayedScrollingRowIndex
        For i = DataGrid.FirstDisplayedScrollingRowIndex To TotalRowsNum - 1
            strNum = (i + 1).ToString
            ' Top grows before each number is drawn, so the first number sits one row height below
            ' the start offset of 5 px, beside row i. For example, with row 10 first in view the
            ' numbers start at 11.
            Top += DataGrid.Rows(i).Height
            e.Graphics.DrawString(strNum, DataGrid.Font, Brushes.Blue, Left, Top)
        Next
    End Sub
#End Region

#Region "面板滚动添加"
    Private Sub PanelInfo_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles PanelInfo.ControlAdded
        Dim Datas As NS_DataInfo.DataInfo
        Dim i As Integer = 0
        ' The scroll position is reset before the relayout, so the Left values are measured from
        ' the unscrolled origin.
        PanelInfo.AutoScrollPosition = New Point(0, 0)
        For i = 0 To PanelInfo.Controls.Count - 1

            Datas = CType(PanelInfo.Controls.Item(i), NS_DataInfo.DataInfo)
            ' Strips are placed in one row, left to right, 2 px apart: with width 100, strip 2
            ' sits at 200 + 6 = 206.
            Datas.Left = i * Datas.Width + (i + 1) * 2
            Datas.Top = 2
        Next
    End Sub

    Private Sub PanelInfo_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles PanelInfo.ControlRemoved
        Dim Datas As NS_DataInfo.DataInfo
        Dim i As Integer = 0
        ' Same layout as ControlAdded, so the remaining strips close the gap left by the removed
        ' one.
        PanelInfo.AutoScrollPosition = New Point(0, 0)
        For i = 0 To PanelInfo.Controls.Count - 1

            Datas = CType(PanelInfo.Controls.Item(i), NS_DataInfo.DataInfo)
            Datas.Left = i * Datas.Width + (i + 1) * 2
            Datas.Top = 2
        Next
    End Sub

#End Region

#Region "新添加"

    ''' <summary>
    ''' Works only on the checkboxes present now; with no device loaded, ChannelsPanel is empty and
    ''' nothing changes.
    ''' </summary>
    Private Sub ChkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSelectAll.CheckedChanged
        Dim bCheck As Boolean = ChkSelectAll.Checked
        Dim i As Integer = 0
        For i = 0 To ChannelsPanel.Controls.Count - 1
            Dim chk As CheckBox = CType(ChannelsPanel.Controls.Item(i), CheckBox)

            ' Each box whose state actually changes raises CheckedChanged, which adds or
            ' removes its PanelInfo entry. Boxes already in that state raise nothing.
            chk.Checked = bCheck
        Next

    End Sub
#End Region
End Class
