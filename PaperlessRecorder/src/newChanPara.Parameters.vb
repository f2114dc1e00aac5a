' Shows and edits one channel's parameters on a form. ShowParas fills the controls from a database
' row, and Btn1_Click first refreshes that row from the device. BtnCopyChannel_Click copies
' parameters between channels on the device and mirrors the result into two rows, and Btn2_Click
' writes one group, or every group through WriteTimer, back to the device. The board stored in the
' row decides the layout: ChangeLabsTxt retitles labels, rebuilds the output-mode list and swaps
' which fields are enabled for LU50. The decimal-place combos set the DecimalPlaces of the numeric
' fields through their SelectedIndexChanged handlers, so ShowParas selects those combos before it
' assigns any value.
Partial Public Class newChanPara
    Inherits System.Windows.Forms.Form

#Region "Input Type"
    ''' <summary>
    ''' Splits the stored input-type digits, counted from the right. The last digit selects
    ''' CmbSignF, the second-last CmbSignT, the third-last CmbSignP and the fourth-last CmbPointF,
    ''' so "1203" gives 3, 0, 2 and 1. A digit at or beyond a combo's item count leaves that combo
    ''' empty, and the three left positions fall back to item 0 when the string is too short.
    ''' </summary>
    Private Sub ShowInputType(ByVal x As String)
        Dim index As Integer = 0
        ' Each combo is cleared before its digit is applied, so an out-of-range digit leaves it
        ' empty instead of keeping the previous channel's choice.
        CmbSignF.SelectedIndex = -1
        If x.Length >= 1 Then
            index = Strings.Right(x, 1)
            If index < CmbSignF.Items.Count Then
                CmbSignF.SelectedIndex = index
            End If
        End If

        CmbSignT.SelectedIndex = -1
        ' CmbSignT takes its digit only when the whole string reads as a positive number, so "0"
        ' and "00" both force item 0.
        If x.Length >= 2 And CDbl(x) > 0 Then
            index = Strings.Left(Strings.Right(x, 2), 1)
            If index < CmbSignT.Items.Count Then
                CmbSignT.SelectedIndex = index
            End If
        Else
            CmbSignT.SelectedIndex = 0
        End If

        CmbSignP.SelectedIndex = -1
        If x.Length >= 3 Then
            index = Strings.Left(Strings.Right(x, 3), 1)
            If index < CmbSignP.Items.Count Then
                CmbSignP.SelectedIndex = index
            End If
        Else
            CmbSignP.SelectedIndex = 0
        End If

        ' When the board is LU50, selecting CmbPointF here raises its SelectedIndexChanged
        ' handler, which sets the decimal places of the range fields.
        CmbPointF.SelectedIndex = -1
        If x.Length >= 4 Then
            index = Strings.Left(Strings.Right(x, 4), 1)
            If index < CmbPointF.Items.Count Then
                CmbPointF.SelectedIndex = index
            End If
        Else
            CmbPointF.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Selects the item whose index is obj converted by CInt. A value CInt cannot convert, such as
    ''' DBNull from an empty column, clears the selection, and so does an index at or beyond the
    ''' item count. CInt rounds halves to even, so 2.5 selects item 2.
    ''' </summary>
    Private Sub SetComboxSelectIndex(ByVal e As ComboBox, ByVal obj As Object)
        Dim index As Integer = -1
        Try
            index = CInt(obj)
        Catch ex As Exception
            index = -1
        End Try

        If index < e.Items.Count Then
            e.SelectedIndex = index
        Else
            e.SelectedIndex = -1
        End If
    End Sub
#End Region
    ''' <summary>
    ''' 楼控模块特殊化控件
    ''' </summary>
    ''' <param name="enable"></param>
    ''' <remarks></remarks>
    Private Sub EnableGeneralFields(ByVal enable As Boolean)
        ' enable=True enables the general control and alarm fields and disables the flow-compensation
        ' fields. False, used for LU50, does the reverse.
        numDalPV.Enabled = enable
        numDFilter.Enabled = enable
        numCtrlCyc.Enabled = enable
        CmbPosNeg.Enabled = enable
        CmbCp.Enabled = enable
        numSetValue.Enabled = enable
        CmbPoint.Enabled = enable
        CmbCtrModel.Enabled = enable
        CmbTypeAlmUp.Enabled = enable
        CmbTypeAlmLow.Enabled = enable
        CmbTypeAlmDal.Enabled = enable
        numDLP.Enabled = enable
        numAlm1.Enabled = enable
        CmbSN.Enabled = enable

        ' The flow-compensation combos are the exact complement of the fields above, so only one
        ' of the two groups is editable at a time.
        CmbSignF.Enabled = Not enable
        CmbCpMode.Enabled = Not enable
        CmbSignT.Enabled = Not enable
        CmbSignP.Enabled = Not enable
        CmbPointF.Enabled = Not enable
        CmbFluxKp.Enabled = Not enable
        CmbPointOut.Enabled = Not enable
        CmbPointAlm.Enabled = Not enable
        FluxK.Enabled = Not enable
        Cut.Enabled = Not enable
    End Sub

    ''' <summary>
    ''' 改变输入选择时，改变标题
    ''' </summary>
    ''' <param name="board"></param>
    ''' <remarks></remarks>
    Private Sub ChangeLabsTxt(ByVal board As String)
        ' Only the exact text "LU50" selects the flow layout; any other board text, including an
        ' empty one, gets the general layout.
        If board = "LU50" Then
            ' Each caption comes from SysGetNodeValue under the ChannelForm section, keyed by the
            ' second argument.
            LblUnit.Text = SysGetNodeValue("ChannelForm", "LblUnitF", "流量单位")
            LblUpMv.Text = SysGetNodeValue("ChannelForm", "LblUpFlux", "流量上限")
            LblLowMv.Text = SysGetNodeValue("ChannelForm", "LblLowFlux", "流量下限")
            LblPID1.Text = SysGetNodeValue("ChannelForm", "LblLowPress", "压力下限")
            LblPID2.Text = SysGetNodeValue("ChannelForm", "LblUpPress", "压力上限")
            LblRT.Text = SysGetNodeValue("ChannelForm", "LblP0", "设计压力值")
            LblHy.Text = SysGetNodeValue("ChannelForm", "LblT0", "设计温度值")
            LblAlm3.Text = SysGetNodeValue("ChannelForm", "LblUpILimite", "流量报警上限")
            LblAlm2.Text = SysGetNodeValue("ChannelForm", "LblLowILimite", "流量报警下限")

            ' Clearing the items also clears the selection, so the output mode must be selected
            ' afterwards, and ShowParas does this last. In this two-entry list a stored index of 0
            ' or 1 means 0-10mA or 4-20mA, and 2 or more leaves nothing selected.
            CmbOutMode.Items.Clear()
            CmbOutMode.Items.Add("0-10mA")
            CmbOutMode.Items.Add("4-20mA")

            Me.Label26.Text = "0～9999"
            Me.Label24.Text = "0～9999"

            EnableGeneralFields(False)
        Else
            LblHy.Text = SysGetNodeValue("ChannelForm", "LblHy", "回差")
            LblLowMv.Text = SysGetNodeValue("ChannelForm", "LblLowMV", "量程下限")
            LblUpMv.Text = SysGetNodeValue("ChannelForm", "LblUpMV", "量程上限")
            LblUnit.Text = SysGetNodeValue("ChannelForm", "LblUnit", "工程单位")

            ' The PID and RT captions are fixed text rather than looked up.
            LblPID1.Text = "PID1"
            LblPID2.Text = "PID2"
            LblRT.Text = "RT"

            LblAlm2.Text = SysGetNodeValue("ChannelForm", "LblAlm2", "报警2-数值")
            LblAlm3.Text = SysGetNodeValue("ChannelForm", "LblAlm1", "报警1-数值")

            Me.Label26.Text = "0～25.0mA"
            Me.Label24.Text = "0～25.0mA"

            ' In this five-entry list the same stored index means something else: 2 is 0-10mA and
            ' 3 is 4-20mA.
            CmbOutMode.Items.Clear()
            CmbOutMode.Items.Add(SysGetNodeValue("ChannelForm", "OutMode1", "过零触发"))
            CmbOutMode.Items.Add(SysGetNodeValue("ChannelForm", "OutMode2", "继电器"))
            CmbOutMode.Items.Add("0-10mA")
            CmbOutMode.Items.Add("4-20mA")
            CmbOutMode.Items.Add("Free")

            EnableGeneralFields(True)
        End If
    End Sub

    ''' <summary>
    ''' 显示参数信息
    ''' </summary>
    ''' <param name="chname"></param>
    ''' <remarks></remarks>
    Private Sub ShowParas(ByVal chname As String)
        ' Reads the channel's row into dataT. A failed read, or an empty column 27, only shows a
        ' message with the channel name and leaves the controls as they were.
        Dim dataT As New DataTable()
        If ReadParasFromDB(chname, dataT) = False Then
            MsgBox("ShowParas: " & chname)
            Exit Sub
        End If

        ' Only row 0 is used; column 27 holds the input-type digits that ShowInputType splits.
        If dataT.Rows(0).Item(27) Is DBNull.Value Then
            MsgBox("ShowParas: " & chname)
            Exit Sub
        End If

        ' Clearing the four decimal-place combos makes each later selection a real change. Their
        ' SelectedIndexChanged handlers then run even when the new channel has the same index as
        ' the previous one.
        ResetInitPoint()

        With dataT.Rows(0)
            CmbBoard.Text = .Item(1)
            SetComboxSelectIndex(CmbSN, .Item(2))
            numInter.Value = .Item(3)
            SetComboxSelectIndex(CmbUnit, .Item(4))

            ' Board-specific setup runs before any value is shown, because ChangeLabsTxt rebuilds
            ' CmbOutMode and enables the field set the values below belong to.
            SqlAndSetCopyPara(chname, CmbBoard.Text)
            ChangeLabsTxt(CmbBoard.Text)
            ' The decimal places go first, so the range check on each value below uses this
            ' channel's places.
            SetComboxSelectIndex(CmbPointOut, .Item(19))
            SetComboxSelectIndex(CmbPointAlm, .Item(20))
            ShowInputType(.Item(27).ToString)   'INFO,4个合起 
            SetComboxSelectIndex(CmbPoint, .Item(28))
            ' NumericUpDown throws when Value falls outside its Minimum and Maximum, so these
            ' assignments depend on the ranges already prepared by the handlers above.
            numLowMv.Value = .Item(5)
            numUpMv.Value = .Item(6)
            numSetValue.Value = .Item(7)
            numDalPV.Value = .Item(8)
            numPID1.Value = .Item(9)
            numPID2.Value = .Item(10)
            numRT.Value = .Item(11)
            numHy.Value = .Item(12)
            numOutILow.Value = .Item(13)
            numOutIHigh.Value = .Item(14)
            numAlm1.Value = .Item(15)
            numAlm2.Value = .Item(16)
            numAlm3.Value = .Item(17)
            SetComboxSelectIndex(CmbFluxKp, .Item(18))
            FluxK.Value = .Item(21).ToString
            Cut.Value = .Item(22).ToString
            numUpDisp.Value = .Item(23)
            numLowDisp.Value = .Item(24)
            SetComboxSelectIndex(CmbCpMode, .Item(25))
            ShowAlmType(.Item(26))

            numDFilter.Value = .Item(29)
            SetComboxSelectIndex(CmbCtrModel, .Item(30))
            SetComboxSelectIndex(CmbPalm, .Item(31))
            numCtrlCyc.Value = .Item(32)
            ' Column 33 packs two flags: bit 4 selects CmbCp and bit 0 selects CmbPosNeg. A stored
            ' 17 (&H11) gives 1 and 1, and 16 gives 1 and 0.
            SetComboxSelectIndex(CmbCp, ((CInt(.Item(33)) >> 4) And &H1))
            SetComboxSelectIndex(CmbPosNeg, (CInt(.Item(33)) And &H1))
            numDLP.Value = .Item(34)

            ' Set last because ChangeLabsTxt has just replaced the output-mode items for this
            ' board.
            SetComboxSelectIndex(CmbOutMode, .Item(35))
        End With
    End Sub

    ''' <summary>
    ''' Reads the current channel's parameters from the device, saves them through SaveParaToDbFile,
    ''' then redisplays them from the database. Nothing happens without a channel name or, in
    ''' network mode, without a live connection.
    ''' </summary>
    Private Sub Btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn1.Click
        If NameChannel.Text.Trim = "" Then Exit Sub

        If isNetComm Then
            If App_netComm.Connection = False Then Exit Sub
        End If

        Dim param As DevLU.StructParam
        Dim ChanID As Integer
        ' The channel name carries a one-based number after CHAN, so "CHAN3" gives ChanID 2.
        ChanID = CInt(NameChannel.Text.Replace("CHAN", "")) - 1
        ' Gives every field of param a defined value before the structure is handed to
        ' ReadChansParam.
        With param
            .P0_CHANID = ChanID
            .P1_ControlBoard = DevLU.EnumBoard.LU901
            .P2_SignalType = ""
            .P3_RecordInterval = 0
            .P4_ProjUnit = ""
            .P5_LowRang = 0
            .p6_UpRang = 0
            .p7_SettingValue = 0    '设定
            .P8_ModifyValue = 0     '校正
            .P9_PID1 = 0
            .Pa_PID2 = 0
            .Pb_RT = 0

            .Pc_ComeAndGoValue = 0
            .Pd_EleOutLowRang = 0
            .Pe_EleOutUpRang = 0
            .Pf_DAO = 0
            .Pg_LowAlarm = 0
            .Ph_UpAlarm = 0
            .Pi_ConstModulusUint = 0
            .Pj_ConstModulusOutPoint = 0
            .Pk_ConstModulusAlarmPoint = 0

            .Pm_ConstFlux = 0
            .Pn_CutSmallInfo = 0
            .Po_ShowUpRang = 0
            .Pp_ShowDownRang = 0
            .Pq_CompensateMode = 0
            .Pr_AlarmType = 0
            .Ps_InputMode = 0
            .Pt_PositAndNeg = 0
            .Pu_FilterModulus = 0
            .Pv_ControlMode = 0
            .Pw_SettingAlarm = 0
            .Px_ControlCyc = 0
            .Py_ColdRedeem = 0
            .Pz_OvershootControl = 0
            .R1_50MOutMode = 0
            .R2_RationFilling = 0

        End With

        ' One-slot buffers for the board-specific reads; a board that needs none of them passes
        ' these zeros on to SaveParaToDbFile.
        Dim PIDs() As Integer = {0}
        Dim ChanLists() As String = {""}
        Dim RunTimeBuffer() As Integer = {0, 0}
        Dim pF() As Single = {0.0, 0.0, 0.0, 0.0}

        ProgressForm.ProgressBar1.Maximum = 12
        ProgressForm.ProgressBar1.Value = 0
        ProgressForm.Show()                                      '进度条
        ProgressForm.Timer1.Enabled = True
        ' Pauses one second on the UI thread after the progress form appears and before the device
        ' is read.
        Threading.Thread.Sleep(1000)

        If (m_DevLU.ReadChansParam(ChanID, param)) Then
            If App_Devs(CmbDevs.SelectedIndex).Model = DevLU.EnumDev.LU5000 Then
                ' For LU5000 the display range is multiplied by 10 to the power of the decimal
                ' places, so 1234 with 2 places becomes 123400. This matches the whole-number
                ' display fields SetPointPlace sets up for that model.
                param.Po_ShowUpRang *= 10 ^ param.Pt_PositAndNeg
                param.Pp_ShowDownRang *= 10 ^ param.Pt_PositAndNeg
            End If

            m_DevLU.ReadChansName(ChanID, 1, ChanLists)
            Select Case param.P1_ControlBoard
                Case DevLU.EnumBoard.LU906
                    m_DevLU.Read960_906MV(ChanID, 1, PIDs)
                Case DevLU.EnumBoard.LU50
                    ' '\' is integer division, so each pair of channel IDs shares one index.
                    ' ChanID 4 and 5 both give 2, while ChanID 3 gives 1.
                    m_DevLU.Read50TPFD(ChanID \ 2, 1, pF)
                Case DevLU.EnumBoard.LU960
                    m_DevLU.Read960_906MV(ChanID, 1, PIDs)
                    m_DevLU.Read960RunTime(ChanID, 1, RunTimeBuffer)
            End Select

            SaveParaToDbFile(App_Devs(CmbDevs.SelectedIndex), param, PIDs(0), RunTimeBuffer(0), RunTimeBuffer(1), pF(0), pF(1), pF(2), pF(3), ChanLists(0))
        End If

        ' Runs whether or not the device read succeeded, so a failed read shows the values
        ' previously stored in the database.
        ShowParas(NameChannel.Text)

        GetPara()
        DeviceReal.UpDateDev()

        ProgressForm.Close()

    End Sub

    '拷贝通道参数
    Private Sub BtnCopyChannel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCopyChannel.Click
        ' Copies parameters on the device from the channel in NameChannel to the channel in
        ' CmbDec, then writes the returned values into the database rows named by TxtSrc and
        ' CmbDec. Only super users get past this check.
        If loginPower <> userPower.super Then
            MsgBox(m_ErrPower)
            Exit Sub
        End If

        If isNetComm Then
            If App_netComm.Connection = False Then Exit Sub
        End If

        If TxtSrc.Text = "" Or CmbDec.Text = "" Then Exit Sub

        ProgressForm.ProgressBar1.Maximum = 130
        ProgressForm.ProgressBar1.Value = 0
        ProgressForm.Show()

        Dim param As DevLU.StructParam
        Dim ChanID As Integer
        ChanID = CInt(NameChannel.Text.Replace("CHAN", "")) - 1
        With param
            .P0_CHANID = ChanID
            .P1_ControlBoard = DevLU.EnumBoard.LU901
            .P2_SignalType = ""
            .P3_RecordInterval = 0
            .P4_ProjUnit = ""
            .P5_LowRang = 0
            .p6_UpRang = 0
            .p7_SettingValue = 0    '设定
            .P8_ModifyValue = 0     '校正
            .P9_PID1 = 0
            .Pa_PID2 = 0
            .Pb_RT = 0

            .Pc_ComeAndGoValue = 0
            .Pd_EleOutLowRang = 0
            .Pe_EleOutUpRang = 0
            .Pf_DAO = 0
            .Pg_LowAlarm = 0
            .Ph_UpAlarm = 0
            .Pi_ConstModulusUint = 0
            .Pj_ConstModulusOutPoint = 0
            .Pk_ConstModulusAlarmPoint = 0

            .Pm_ConstFlux = 0
            .Pn_CutSmallInfo = 0
            .Po_ShowUpRang = 0
            .Pp_ShowDownRang = 0
            .Pq_CompensateMode = 0
            .Pr_AlarmType = 0
            .Ps_InputMode = 0
            .Pt_PositAndNeg = 0
            .Pu_FilterModulus = 0
            .Pv_ControlMode = 0
            .Pw_SettingAlarm = 0
            .Px_ControlCyc = 0
            .Py_ColdRedeem = 0
            .Pz_OvershootControl = 0
            .R1_50MOutMode = 0
            .R2_RationFilling = 0

        End With

        ProgressForm.Timer1.Enabled = True

        ' The destination uses the same one-based CHAN naming, so "CHAN5" gives 4.
        Dim destChanId As Integer = CInt(CmbDec.Text.Replace("CHAN", "")) - 1
        Dim writeOK As Boolean

        If m_DevLU.ChanCopyParam(ChanID, param, destChanId) Then
            Dim sqlCmd As String
            ' One SET clause built from param serves both updates below; the table is named after
            ' the selected device, as [Para-name].
            sqlCmd = "update [Para-" & CmbDevs.Text & "] set "
            sqlCmd += "Board=""" & param.P1_ControlBoard.ToString & ""","
            ' Double quotes inside text values are doubled so they stay inside the quoted SQL
            ' literal.
            sqlCmd += "SN=""" & param.P2_SignalType.Replace("""", """""") & """,RecordInterval=" & param.P3_RecordInterval.ToString & ",Unit=""" & param.P4_ProjUnit.Replace("""", """""") & ""","
            sqlCmd += "LowMV=" & param.P5_LowRang.ToString & ",UpMV=" & param.p6_UpRang.ToString & ","
            sqlCmd += "SetValue=" & param.p7_SettingValue.ToString & ",DalPV=" & param.P8_ModifyValue.ToString & ","
            sqlCmd += "PID1=" & param.P9_PID1.ToString & ",PID2=" & param.Pa_PID2.ToString & ","
            sqlCmd += "RT=" & param.Pb_RT.ToString & ",Hy=" & param.Pc_ComeAndGoValue.ToString & ","
            sqlCmd += "LowOutI=" & param.Pd_EleOutLowRang.ToString & ",UpOutI=" & param.Pe_EleOutUpRang.ToString & ","
            sqlCmd += "AlmDev=" & param.Pf_DAO.ToString & ",AlmLow=" & param.Pg_LowAlarm.ToString & ","
            sqlCmd += "AlmUp=" & param.Ph_UpAlarm.ToString & ",FluxKp=" & param.Pi_ConstModulusUint.ToString & ","
            sqlCmd += "FluxOutPoint=" & param.Pj_ConstModulusOutPoint.ToString & ",FluxAlmPoint=" & param.Pk_ConstModulusAlarmPoint.ToString & ","
            sqlCmd += "FluxK=" & param.Pm_ConstFlux.ToString & ",Cut=" & param.Pn_CutSmallInfo.ToString & ","
            sqlCmd += "DisUp=" & param.Po_ShowUpRang.ToString & ",DisLow=" & param.Pp_ShowDownRang.ToString & ","
            sqlCmd += "CpMode=" & param.Pq_CompensateMode.ToString & ",AlmType=" & param.Pr_AlarmType.ToString & ","
            ' This list maps device fields to columns: Pt_PositAndNeg goes to PointPlace, and
            ' below, Py_ColdRedeem goes to PosNeg and Pz_OvershootControl to DLP. Keep it in step
            ' with the columns ShowParas reads.
            sqlCmd += "InType=" & param.Ps_InputMode.ToString & ",PointPlace=" & param.Pt_PositAndNeg.ToString & ","
            sqlCmd += "Filter=" & param.Pu_FilterModulus.ToString & ",CtrMode=" & param.Pv_ControlMode.ToString & ","
            sqlCmd += "SetAlm=" & param.Pw_SettingAlarm.ToString & ",CtrCyc=" & param.Px_ControlCyc.ToString & ","
            sqlCmd += "PosNeg=" & param.Py_ColdRedeem.ToString & ",DLP=" & param.Pz_OvershootControl.ToString & ","
            sqlCmd += "OutMode=" & param.R1_50MOutMode.ToString & ",Quota=" & param.R2_RationFilling.ToString

            ' Both rows receive identical values and are matched on CHAN by the exact text typed
            ' or selected.
            App_DB.SQL(sqlCmd & " where CHAN=""" & TxtSrc.Text.Replace("""", """""") & """", writeOK)
            App_DB.SQL(sqlCmd & " where CHAN=""" & CmbDec.Text.Replace("""", """""") & """", writeOK)
        Else
            ProgressForm.Hide()
            MsgBox("error!")
        End If


        ' Runs after success and failure alike.
        GetPara()
        DeviceReal.UpDateDev()

        ProgressForm.Close()
    End Sub

    ''' <summary>
    ''' Each -1 assignment can itself raise SelectedIndexChanged. The LU50 handlers ignore -1, while
    ''' the CmbPoint handler turns it into 0 for other boards.
    ''' </summary>
    Private Sub ResetInitPoint()
        CmbPointAlm.SelectedIndex = -1
        CmbPoint.SelectedIndex = -1
        CmbPointF.SelectedIndex = -1
        CmbPointOut.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' 设置各数值控件的小数位数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPointPlace(ByVal value As Integer)
        numUpMv.DecimalPlaces = value
        numLowMv.DecimalPlaces = value
        numSetValue.DecimalPlaces = value
        numDalPV.DecimalPlaces = value
        numHy.DecimalPlaces = value

        numAlm1.DecimalPlaces = value
        numAlm2.DecimalPlaces = value
        numAlm3.DecimalPlaces = value

        ' LU5000 keeps whole-number display limits up to 200001, because Btn1_Click scales those
        ' values by the decimal places before saving them.
        If App_Devs(CmbDevs.SelectedIndex).Model = DevLU.EnumDev.LU5000 Then
            numUpDisp.DecimalPlaces = 0
            numUpDisp.Maximum = 200001
            numUpDisp.Minimum = MinValue

            numLowDisp.DecimalPlaces = 0
            numLowDisp.Maximum = 200001
            numLowDisp.Minimum = MinValue
        Else
            numUpDisp.DecimalPlaces = value
            numLowDisp.DecimalPlaces = value
        End If


        ' The device scales the output current limits by the same point (DevLU.ByteToParam).
        numOutIHigh.DecimalPlaces = value
        numOutILow.DecimalPlaces = value
    End Sub

    ''' <summary>
    ''' LU50 channels take their decimal places from CmbPointF, CmbPointOut and CmbPointAlm instead,
    ''' so this combo is ignored for that board.
    ''' </summary>
    Private Sub CmbPoint_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbPoint.SelectedIndexChanged
        If CmbBoard.Text = "LU50" Then Exit Sub
        ' A cleared selection falls back to zero places. Assigning 0 raises this handler again
        ' before this call continues.
        If CmbPoint.SelectedIndex = -1 Then CmbPoint.SelectedIndex = 0
        SetPointPlace(CmbPoint.SelectedIndex)

        ChecknumUpDownValue()
    End Sub

    ''' <summary>
    ''' A cleared selection, such as the one ResetInitPoint makes, is ignored, and only LU50 gives
    ''' the output current its own precision.
    ''' </summary>
    Private Sub CmbPointOut_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbPointOut.SelectedIndexChanged
        If CmbPointOut.SelectedIndex < 0 Then Exit Sub
        If CmbBoard.Text <> "LU50" Then Exit Sub
        numOutIHigh.DecimalPlaces = CmbPointOut.SelectedIndex
        numOutILow.DecimalPlaces = CmbPointOut.SelectedIndex

        ' Passes each re-formatted field to numUpDownValueChanged as the sender, with no event
        ' arguments.
        numUpDownValueChanged(numOutIHigh, Nothing)
        numUpDownValueChanged(numOutILow, Nothing)
    End Sub

    Private Sub CmbPointAlm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbPointAlm.SelectedIndexChanged
        If CmbPointAlm.SelectedIndex < 0 Then Exit Sub
        If CmbBoard.Text <> "LU50" Then Exit Sub
        numAlm2.DecimalPlaces = CmbPointAlm.SelectedIndex
        numAlm3.DecimalPlaces = CmbPointAlm.SelectedIndex

        numUpDownValueChanged(numAlm2, Nothing)
        numUpDownValueChanged(numAlm3, Nothing)
    End Sub

    Private Sub CmbPointF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbPointF.SelectedIndexChanged
        If CmbPointF.SelectedIndex < 0 Then Exit Sub
        If CmbBoard.Text <> "LU50" Then Exit Sub
        ' The range fields follow the flow decimal places, while the display range is fixed at two
        ' places for LU50.
        numUpMv.DecimalPlaces = CmbPointF.SelectedIndex
        numLowMv.DecimalPlaces = CmbPointF.SelectedIndex

        numUpDisp.DecimalPlaces = 2
        numLowDisp.DecimalPlaces = 2

        numUpDownValueChanged(numUpMv, Nothing)
        numUpDownValueChanged(numLowMv, Nothing)
        numUpDownValueChanged(numUpDisp, Nothing)
        numUpDownValueChanged(numLowDisp, Nothing)
    End Sub
    ''' <summary>
    ''' Writes the edited parameters to the device. Only super users get past these checks, and only
    ''' with a channel chosen and, in network mode, a live connection.
    ''' </summary>
    Private Sub Btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2.Click
        If loginPower <> userPower.super Then
            MsgBox(m_ErrPower)
            Exit Sub
        End If

        If NameChannel.Text.Trim = "" Then Exit Sub

        If isNetComm Then
            If App_netComm.Connection = False Then Exit Sub
        End If

        ProgressForm.ProgressBar1.Value = 0
        ProgressForm.Show()

        ChecknumUpDownValue()

        ' Index 13 of cmbGropindex writes every group: WriteTimer starts from group 0, and the
        ' progress form stays open with 13 steps while the timer works. Any other index writes
        ' just that group now and then closes the form.
        If cmbGropindex.SelectedIndex = 13 Then      '全部设置
            ProgressForm.ProgressBar1.Maximum = 13
            paraGroupIndex = 0
            WriteTimer.Enabled = True
        Else
            ProgressForm.ProgressBar1.Maximum = 10
            ProgressForm.Timer1.Enabled = True

            Call WriteParas(cmbGropindex.SelectedIndex)

            ProgressForm.Close()
        End If
        ' Set as soon as writing starts, so with WriteTimer it is already True before all the
        ' groups have been written.
        m_bParaChanged = True

    End Sub

    ''' <summary>
    ''' Splits a 16-bit value into its high and low byte. &amp;H1234 gives &amp;H12 and &amp;H34,
    ''' and -2 gives &amp;HFF and &amp;HFE, because the shift keeps the sign and the mask cuts the
    ''' result to one byte.
    ''' </summary>
    Public Sub Int16BitToBytes(ByVal value As Int16, ByRef H_Byte As Byte, ByRef L_Byte As Byte)
        H_Byte = CByte((value >> 8) And &HFF)
        L_Byte = CByte((value) And &HFF)
    End Sub

End Class
