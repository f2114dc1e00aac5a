' Lets the user pick a configured device, lists its channels as radio buttons, and shows a chosen
' channel's parameters, with all captions localized from resource nodes. On load, Language fills
' the captions and the device combo is filled from Sys.App_Devs in array order. An embedded
' m_3200frm is then placed in the second tab page, and the tab headers are shrunk so tabs change
' only from code. Picking a device with Model 9 or higher hands the selection to that embedded
' form. Any other device gets its channels listed in chPanel and a DevLU built over either its
' serial port or the shared network connection. Checking a channel button passes the channel name
' to ShowParas.
Partial Public Class newChanPara
    Inherits System.Windows.Forms.Form

#Region "Designer"
    Public WithEvents TabControl1 As System.Windows.Forms.TabControl
    Public WithEvents CmbDevs As System.Windows.Forms.ComboBox
#End Region

#Region "ChannelsPanel"
    ''' <summary>
    ''' Keeps Panel2 exactly 50 pixels shorter than Panel1 on every resize.
    ''' </summary>
    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        Panel2.Height = Panel1.Height - 50
    End Sub
#End Region

#Region "Language"
    ''' <summary>
    ''' CmbUnit comes from the resource node "ChanUnit", while CmbSN always gets the fixed list
    ''' below; both are cleared first so repeated calls don't duplicate items.
    ''' </summary>
    Private Sub LoadUnitSignal()
        Dim i As Integer
        Dim units As String = Sys.App_Res.GetNodeValue("SysPart", "ChanUnit")
        Dim strs(2) As String
        ' When the node is missing or empty, the default unit list is written back and saved, so
        ' later runs and edits of the resource take effect instead of the defaults.
        If units = "" Then
            units = "℃;％;m3/h;Km3/h;Kg/h;t/h;r/min;Pa;KPa;MPa;mm;PH;Hz;KHz;mA;A;KA;mV;V;KV;W;KW;KWh;V*A;KV*A;mL;L;g;Kg;L/S;PPm"
            Sys.App_Res.AppendNode("SysPart", "ChanUnit", units)
            Sys.App_Res.Save()
        End If
        strs = units.Split(";"c)
        CmbUnit.Items.Clear()
        For i = 0 To strs.Length - 1
            CmbUnit.Items.Add(strs(i))
        Next
        ' The single-space entry is a blank item at index 11, so later entries depend on it for
        ' their index, e.g. "0-75mV" sits at 12.
        units = "K;S;B;T;E;J;WRe;N;Pt100;Cu50;Cu100; ;0-75mV;0-5V/10V;1-5V;4-20mA;0-10mA;0-20mA;0-10mV"
        CmbSN.Items.Clear()
        strs = units.Split(";"c)
        For i = 0 To strs.Length - 1
            CmbSN.Items.Add(strs(i))
        Next
    End Sub
    ''' <summary>
    ''' Each caption is read from section "ChannelForm" by key, with a Chinese default passed as the
    ''' third argument. Combo items are replaced by index, so each combo must already hold at least
    ''' that many items or the assignment throws.
    ''' </summary>
    Friend Sub Language()

        Lbl1.Text = Sys.SysGetNodeValue("ChannelForm", "Lbl1", "设备类型")
        Btn1.Text = Sys.SysGetNodeValue("ChannelForm", "Btn1", "读取参数")
        Btn2.Text = Sys.SysGetNodeValue("ChannelForm", "Btn2", "修改参数")


        GBox1.Text = Sys.SysGetNodeValue("ChannelForm", "GroupBox1", "参数拷贝")

        Label34.Text = Sys.SysGetNodeValue("ChannelForm", "Label34", "源通道")
        Label63.Text = Sys.SysGetNodeValue("ChannelForm", "Label63", "目标通道")
        BtnCopyChannel.Text = Sys.SysGetNodeValue("ChannelForm", "BtnCopyChannel", "确定")

        LblCpMode.Text = Sys.SysGetNodeValue("ChannelForm", "LblCpMode", "补偿方式")

        CmbCpMode.Items(0) = Sys.SysGetNodeValue("ChannelForm", "CpMode1", "无补偿")
        CmbCpMode.Items(1) = Sys.SysGetNodeValue("ChannelForm", "CpMode2", "压缩气体")
        CmbCpMode.Items(2) = Sys.SysGetNodeValue("ChannelForm", "CpMode3", "饱和蒸汽1")
        CmbCpMode.Items(3) = Sys.SysGetNodeValue("ChannelForm", "CpMode4", "饱和蒸汽2")
        CmbCpMode.Items(4) = Sys.SysGetNodeValue("ChannelForm", "CpMode5", "过热蒸汽")
        CmbCpMode.Items(5) = Sys.SysGetNodeValue("ChannelForm", "CpMode6", "液态氨")


        LblFluxK.Text = Sys.SysGetNodeValue("ChannelForm", "LblFluxK", "流量常数K")

        LblSignF.Text = Sys.SysGetNodeValue("ChannelForm", "LblSignF", "流量信号类型")
        LblSignT.Text = Sys.SysGetNodeValue("ChannelForm", "LblSignT", "温度信号类型")
        LblSignP.Text = Sys.SysGetNodeValue("ChannelForm", "LblSignP", "压力信号类型")


        LblOutMode.Text = Sys.SysGetNodeValue("ChannelForm", "LblOutMode50", "输出方式")
        LblSetValue.Text = Sys.SysGetNodeValue("ChannelForm", "LblSetValue", "设定值")

        LblOutIHigh.Text = Sys.SysGetNodeValue("ChannelForm", "LblOutIHigh50", "电流输出上限")
        LblOutILow.Text = Sys.SysGetNodeValue("ChannelForm", "LblOutILow50", "电流输出下限")

        LblAlmType.Text = Sys.SysGetNodeValue("ChannelForm", "LblAlmType", "报警类型")

        CmbTypeAlmLow.Items(0) = Sys.SysGetNodeValue("ChannelForm", "AlmOff", "关")
        ' The "off" caption is looked up once and copied into the first item of all three alarm
        ' combos.
        CmbTypeAlmDal.Items(0) = CmbTypeAlmLow.Items(0)
        CmbTypeAlmUp.Items(0) = CmbTypeAlmLow.Items(0)

        CmbTypeAlmUp.Items(1) = Sys.SysGetNodeValue("ChannelForm", "AlmHigh", "上限")
        CmbTypeAlmLow.Items(1) = Sys.SysGetNodeValue("ChannelForm", "AlmLow", "下限")
        CmbTypeAlmDal.Items(1) = Sys.SysGetNodeValue("ChannelForm", "AlmDAL", "偏差")

        LblInterval.Text = Sys.SysGetNodeValue("ChannelForm", "LblInterval", "记录间隔")

        LblHy.Text = Sys.SysGetNodeValue("ChannelForm", "LblHy", "回差")

        LblDalPV.Text = Sys.SysGetNodeValue("ChannelForm", "LblDalPV", "修正值")

        LblLowMv.Text = Sys.SysGetNodeValue("ChannelForm", "LblLowMV", "量程下限")
        LblUpMv.Text = Sys.SysGetNodeValue("ChannelForm", "LblUpMV", "量程上限")

        LblUnit.Text = Sys.SysGetNodeValue("ChannelForm", "LblUnit", "工程单位")


        LblAlm3.Text = Sys.SysGetNodeValue("ChannelForm", "LblAlm1", "报警1-数值")
        LblAlm2.Text = Sys.SysGetNodeValue("ChannelForm", "LblAlm2", "报警2-数值")
        LblAlm1.Text = Sys.SysGetNodeValue("ChannelForm", "LblAlm3", "报警3-数值")
        LblPointAlm.Text = Sys.SysGetNodeValue("ChannelForm", "LblPointAlm", "报警小数位")

        LblPointO.Text = Sys.SysGetNodeValue("ChannelForm", "LblPointO", "输出小数位")

        LblPointF.Text = Sys.SysGetNodeValue("ChannelForm", "LblPointF", "流量小数位")


        LblDLP.Text = Sys.SysGetNodeValue("ChannelForm", "LblDLP", "超调抑制")


        LblCtrlCyc.Text = Sys.SysGetNodeValue("ChannelForm", "LblCtrlCyc", "控制周期")

        LblFluxKp.Text = Sys.SysGetNodeValue("ChannelForm", "LblFluxKp", "流量常数系数")
        CmbFluxKp.Items(0) = Sys.SysGetNodeValue("ChannelForm", "FluxKp1", "0.001脉冲/m3")
        CmbFluxKp.Items(1) = Sys.SysGetNodeValue("ChannelForm", "FluxKp2", "0.01脉冲/m3")
        CmbFluxKp.Items(2) = Sys.SysGetNodeValue("ChannelForm", "FluxKp3", "0.1脉冲/m3")
        CmbFluxKp.Items(3) = Sys.SysGetNodeValue("ChannelForm", "FluxKp4", "1脉冲/m3")
        CmbFluxKp.Items(4) = Sys.SysGetNodeValue("ChannelForm", "FluxKp5", "10脉冲/m3")
        CmbFluxKp.Items(5) = Sys.SysGetNodeValue("ChannelForm", "FluxKp6", "100脉冲/m3")


        LblCut.Text = Sys.SysGetNodeValue("ChannelForm", "LblCut", "小信号切除")

        LblPosNeg.Text = Sys.SysGetNodeValue("ChannelForm", "LblPosNeg", "正反作用")
        CmbPosNeg.Items(0) = Sys.SysGetNodeValue("ChannelForm", "PosNeg1", "反")
        CmbPosNeg.Items(1) = Sys.SysGetNodeValue("ChannelForm", "PosNeg2", "正")

        LblCtrModel.Text = Sys.SysGetNodeValue("ChannelForm", "LblCtrModel", "控制方式")

        CmbCtrModel.Items(0) = Sys.SysGetNodeValue("ChannelForm", "CtrModel1", "位式")
        CmbCtrModel.Items(1) = Sys.SysGetNodeValue("ChannelForm", "CtrModel2", "PID")
        CmbCtrModel.Items(2) = Sys.SysGetNodeValue("ChannelForm", "CtrModel3", "自整定")
        CmbCtrModel.Items(3) = Sys.SysGetNodeValue("ChannelForm", "CtrModel4", "手动")

        LblCp.Text = Sys.SysGetNodeValue("ChannelForm", "LblCp", "冷端补偿")
        CmbCp.Items(0) = Sys.SysGetNodeValue("ChannelForm", "Cp1", "关")
        CmbCp.Items(1) = Sys.SysGetNodeValue("ChannelForm", "Cp2", "开")

        LblLowDisp.Text = Sys.SysGetNodeValue("ChannelForm", "LblLowDisp", "显示下限")
        LblUpDisp.Text = Sys.SysGetNodeValue("ChannelForm", "LblUpDisp", "显示上限")

        LblPoint.Text = Sys.SysGetNodeValue("ChannelForm", "LblPoint", "小数点")
        LblDFilter.Text = Sys.SysGetNodeValue("ChannelForm", "LblDFilter", "数字滤波")

        LblSN.Text = Sys.SysGetNodeValue("ChannelForm", "LblSN", "信号类型")

        LblBoard.Text = Sys.SysGetNodeValue("ChannelForm", "LblBoard", "板类型")

        CmbPalm.Items(0) = Sys.SysGetNodeValue("ChannelForm", "PALM1", "上下限报警")
        CmbPalm.Items(1) = Sys.SysGetNodeValue("ChannelForm", "PALM2", "自动清0定量加注")
        CmbPalm.Items(2) = Sys.SysGetNodeValue("ChannelForm", "PALM3", "手动清0定量加注")

        ' Kept in a field for a later notice that channel parameters have changed.
        m_strNeedPolling = Sys.SysGetNodeValue("ChannelForm", "NeedPolling", "通道参数已改变，请轮询通道参数！")

        ' Called from Load before m_3200frm is set up, so m_3200frm must already exist when
        ' Language first runs.
        initGroupBoxText()

        m_3200frm.Language()
    End Sub
    ''' <summary>
    ''' Builds the caption "group word + number" for 13 combo entries and 13 group boxes, e.g. with
    ''' "组" entry 0 becomes "组1". cmbGropindex needs at least 13 items.
    ''' </summary>
    Private Sub initGroupBoxText()
        Dim str_group As String = Sys.SysGetNodeValue("ChannelForm", "Group", "组")
        For i As Integer = 1 To 13
            cmbGropindex.Items(i - 1) = str_group + i.ToString
        Next

        GroupBox1.Text = str_group + "1"
        GroupBox2.Text = str_group + "2"
        GroupBox3.Text = str_group + "3"
        GroupBox4.Text = str_group + "4"

        GroupBox5.Text = str_group + "5"
        GroupBox6.Text = str_group + "6"
        GroupBox7.Text = str_group + "7"
        GroupBox8.Text = str_group + "8"

        GroupBox9.Text = str_group + "9"
        GroupBox10.Text = str_group + "10"
        GroupBox11.Text = str_group + "11"
        GroupBox12.Text = str_group + "12"

        GroupBox13.Text = str_group + "13"

    End Sub
#End Region

#Region "Base"
    Private Sub newChanPara_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Language()
        CmbDevs.Items.Clear()

        ' With no devices the form stops here, leaving m_DevLU unset and m_3200frm not embedded.
        If Sys.App_Devs Is Nothing Then
            Exit Sub
        End If
        For i = 0 To Sys.App_Devs.Length - 1
            CmbDevs.Items.Add(Sys.App_Devs(i).Model.ToString + "-" + Sys.App_Devs(i).ID.ToString)
        Next
        ' Selects the last group entry, index 12 when there are 13 items.
        cmbGropindex.SelectedIndex = cmbGropindex.Items.Count - 1
        ' A default DevLU stands in until a device is chosen; it takes the current isNetComm
        ' value.
        m_DevLU = New DevLU
        m_DevLU.IsNetComm = isNetComm
        NameChannel.Text = ""
        ' A Form must stop being top-level before it can be added to another control's Controls,
        ' or the add throws.
        m_3200frm.TopLevel = False
        m_3200frm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        m_3200frm.Visible = True
        With m_3200frm
            .Location = New Point(0, 0)
            m_3200frm.Size = TabPage2.Size
            m_3200frm.Show()
            m_3200frm.Language()
            TabPage2.Controls.Add(m_3200frm)
            ' Fixed sizing with a 1-pixel item height effectively hides the tab strip;
            ' SelectTab(1) then shows the embedded form.
            TabControl1.SizeMode = TabSizeMode.Fixed
            TabControl1.ItemSize = New Size(0, 1)
            TabControl1.SelectTab(1)
        End With
    End Sub

    ''' <summary>
    ''' Clearing m_DevLU first means a null selection or the Model 9+ path leaves no DevLU from the
    ''' previous device.
    ''' </summary>
    Private Sub CmbDev_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDevs.SelectedIndexChanged
        m_DevLU = Nothing
        If CmbDevs.SelectedItem Is Nothing Then
            Exit Sub
        End If
        ' Indexing App_Devs by the combo index relies on Load adding exactly one item per device
        ' in array order.
        If Sys.App_Devs(CmbDevs.SelectedIndex).Model >= 9 Then
            TabControl1.SelectTab(1)
            ' Relies on the embedded form's device combo using the same indices.
            m_3200frm.CmbDevs.SelectedIndex = CmbDevs.SelectedIndex
        Else
            ' Clearing the panel resets its control count, which AddChannelsToPanel uses for
            ' layout, so the new channels start at row 0.
            chPanel.Controls.Clear()
            GetDevChannels(Sys.App_Devs(CmbDevs.SelectedIndex))
            With Sys.App_Devs(CmbDevs.SelectedIndex)
                ' An empty m_IP selects the device's serial port. Otherwise the shared
                ' Sys.App_netComm is disconnected and retargeted, which drops any connection held
                ' for the previous device.
                If .m_IP = "" Then
                    m_DevLU = New DevLU(.GetCom(), .ID)
                    isNetComm = False
                Else
                    isNetComm = True
                    Sys.App_netComm.DisConnetcion()
                    Sys.App_netComm.Port = .m_Port
                    Sys.App_netComm.IPAddr = .m_IP
                    m_DevLU = New DevLU(Sys.App_netComm, .ID)

                End If
                m_DevLU.IsNetComm = isNetComm
                m_DevLU.SubAddr = .ID
                m_DevLU.Sleep_Time = DevSleepTime
            End With

        End If

    End Sub
    ''' <summary>
    ''' Each button is named "CHAN" plus the channel number padded to two digits: 5 gives "CHAN05",
    ''' 12 gives "CHAN12". PadLeft never truncates, so 100 gives "CHAN100".
    ''' </summary>
    Private Sub GetDevChannels(ByRef Dev As Device)
        Dim i As Integer
        For i = 0 To Dev.ChannelLength - 1
            AddChannelsToPanel("CHAN" & Dev.GetChannel(i).ch.ToString.PadLeft(2, "0"c))
        Next
    End Sub

    Private Sub AddChannelsToPanel(ByRef NameStr As String)

        Dim RadBtn As New RadioButton

        ' ColIndex alternates 0 and 1 and picks the column. RowIndex rises every two buttons and
        ' picks the row. With 4 buttons already placed, the next one goes at Left 1, Top 2*20 +
        ' 3*2 = 46.
        Dim ColIndex As Integer = chPanel.Controls.Count Mod 2
        Dim RowIndex As Integer = chPanel.Controls.Count \ 2


        RadBtn.Name = NameStr
        RadBtn.Text = NameStr
        ' The width expression is a Double converted to Integer: a 300-pixel panel gives 135, so a
        ' second-column button sits at Left 135 + 2 = 137.
        RadBtn.Width = chPanel.Width * 0.5 - 15
        RadBtn.Height = 20
        RadBtn.Left = ColIndex * RadBtn.Width + (ColIndex + 1)
        RadBtn.Top = RowIndex * RadBtn.Height + (RowIndex + 1) * 2
        ' CheckedChanged fires both for the button being checked and for the one being unchecked,
        ' so ch_ValueChanged filters on Checked.
        AddHandler RadBtn.CheckedChanged, AddressOf ch_ValueChanged
        chPanel.Controls.Add(RadBtn)

    End Sub
    ''' <summary>
    ''' Queries the table "Para-" plus the device combo text (model and ID as built in Load) for one
    ''' channel's row.
    ''' </summary>
    Private Function ReadParasFromDB(ByVal ch As String, ByRef td As DataTable) As Boolean
        Dim strSQL As String = ""
        Dim IsOk As Boolean
        Dim ds As DataSet
        ' Double quotes inside the channel name are doubled so the name stays inside the quoted
        ' literal.
        strSQL = "select * from [Para-" & CmbDevs.Text & "] where CHAN=" & Chr(34) & ch.Replace(Chr(34), Chr(34) & Chr(34)) & Chr(34)
        ' IsOk is handed to the query call and tested afterwards to decide whether ds can be read.
        ds = Sys.App_DB.SQL(strSQL, IsOk)
        If IsOk Then
            ' td is assigned only when exactly one row comes back. Otherwise the caller's table is
            ' left as it was and False is returned.
            If ds.Tables(0).Rows.Count = 1 Then
                td = ds.Tables(0)
                If td Is Nothing Then
                    IsOk = False
                End If

                If td.Rows.Count <> 1 Then
                    IsOk = False
                End If
            Else
                IsOk = False
            End If
        End If
        Return IsOk
    End Function


    ''' <summary>
    ''' Acts only when the sender becomes checked, so switching channels loads parameters once, for
    ''' the new channel.
    ''' </summary>
    Private Sub ch_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim btn As RadioButton
        btn = CType(sender, RadioButton)
        If btn.Checked Then
            ShowParas(btn.Name)
            ' The channel name is shown only after ShowParas has run for it.
            NameChannel.Text = btn.Name
        End If

        btn = Nothing
    End Sub
#End Region

#Region "Parameters Show"

    ''' <summary>
    ''' Bit 1 drives the upper-limit combo, bit 2 the lower-limit combo and bit 3 the deviation
    ''' combo; bit 0 and bits above 3 are ignored. Example: x = &amp;H0A (1010 binary) sets Up to 1,
    ''' Low to 0 and Dal to 1.
    ''' </summary>
    Private Sub ShowAlmType(ByVal x As Byte)
        If ((x >> 1) And &H1) = 1 Then
            CmbTypeAlmUp.SelectedIndex = 1
        Else
            CmbTypeAlmUp.SelectedIndex = 0
        End If

        If ((x >> 2) And &H1) = 1 Then
            CmbTypeAlmLow.SelectedIndex = 1
        Else
            CmbTypeAlmLow.SelectedIndex = 0
        End If

        If ((x >> 3) And &H1) = 1 Then
            CmbTypeAlmDal.SelectedIndex = 1
        Else
            CmbTypeAlmDal.SelectedIndex = 0
        End If

    End Sub
#End Region

End Class
