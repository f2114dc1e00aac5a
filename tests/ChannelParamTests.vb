Imports System.IO
Imports Paperless_Recorder
Imports Xunit

' The channel-parameter view (newChanPara, and ChanPara3200Frm on its second page) against the device stand-in:
' read, write one group, the 3200 form's round trip, and the rules they rest on (decimal point, super user).
Public Class ChannelParamTests
    Implements IDisposable

    Private Server As DeviceStandIn.Server
    Private Form As newChanPara
    Private Answers As DialogAnswers

    ''' <summary>
    ''' The stand-in's devices as the device dialog and polling leave them (TestFolders.SetUpDevices, a parameter row a
    ''' channel), and the view open on them as MainWindow opens it, started in Chinese (the shipped Zhcn.xml).
    ''' </summary>
    Private Sub Open(ByVal ParamArray specs() As String)
        Answers = New DialogAnswers
        Server = SetUpDevices("Zhcn.xml", New DevLU.StructParam With {.P1_ControlBoard = DevLU.EnumBoard.LU901, .P3_RecordInterval = 1, .Pt_PositAndNeg = 1, .p7_SettingValue = 50}, specs)
        SysLanguage.App_LngRes.Disconnect()
        File.Copy(Path.Combine(ShippedFolder(), "Language", "Zhcn.xml"), SysLanguage.App_LngRes.XmlFile, True)
        SysLanguage.App_LngRes.Connction()
        Sys.loginPower = Sys.userPower.super
        Form = New newChanPara
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing Then Form.Dispose()
        If Answers IsNot Nothing Then Answers.Dispose()
        If Server IsNot Nothing Then Server.Dispose()
        Sys.loginPower = Sys.userPower.General
    End Sub

    ''' <summary>
    ''' An old-model channel chosen as the user chooses it: the view opens on the 3200 form, whose device list hands
    ''' an old model over to the first page; then the channel's button.
    ''' </summary>
    Private Sub ChooseOld(ByVal dev As Integer, ByVal chan As String)
        Frm3200.CmbDevs.SelectedIndex = dev
        Assert.Equal(0, Form.TabControl1.SelectedIndex)
        Assert.Equal(dev, Form.CmbDevs.SelectedIndex)
        CType(Form.chPanel.Controls(chan), RadioButton).Checked = True
    End Sub

    Private Function Regs(ByVal unit As Integer, ByVal start As Integer, ByVal count As Integer) As UShort()
        Return Enumerable.Range(start, count).Select(Function(a) Server.Device(unit).Read(a)).ToArray()
    End Function

    Private ReadOnly Property Frm3200 As ChanPara3200Frm
        Get
            Return CType(Form.TabPage2.Controls(0), ChanPara3200Frm)
        End Get
    End Property

    <Fact>
    Public Sub OldModel_Read_FillsTheParaTableAndTheFormWithTheDevicesChannelValues()
        Open("1:LU3000")
        ChooseOld(0, "CHAN03")
        ' The stored row shows with its decimal point, whatever places the boxes had before.
        Assert.Equal(50D, Form.numSetValue.Value)
        Dim rec As Integer = Server.Device(1).OldRecord(2)
        Server.Device(1).Write(rec + 4, 777)                 ' CHAN03's set value, one decimal: 77.7

        Form.Btn1.PerformClick()

        Dim ok As Boolean
        Dim row As DataRow = Sys.App_DB.SQL("select Board,SN,RecordInterval,Unit,LowMV,UpMV,SetValue,Hy,LowOutI,UpOutI,AlmDev,AlmLow,AlmUp,DisUp,AlmType,PointPlace,TagStr from [Para-LU3000-1] where CHAN=""CHAN03""", ok).Tables(0).Rows(0)
        Assert.Equal({"LU901", "15", "2", "0", "0", "100", "77.7", "0.5", "4", "20", "50", "10", "90", "100", "6", "1", "CH03"}, row.ItemArray.Select(Function(o) o.ToString).ToArray())
        ' The form shows them with the channel's decimal point.
        Assert.Equal({77.7D, 0.5D, 4D, 20D, 90D}, {Form.numSetValue.Value, Form.numHy.Value, Form.numOutILow.Value, Form.numOutIHigh.Value, Form.numAlm3.Value})
        Assert.Equal("0.1", Form.CmbPoint.Text)
    End Sub

    <Fact>
    Public Sub OldModel_WriteOneGroup_ChangesExactlyThatGroupsRegisters_ScaledByTheDecimalPoint()
        Open("1:LU3000")
        ChooseOld(0, "CHAN03")
        Form.Btn1.PerformClick()
        Dim rec As Integer = Server.Device(1).OldRecord(2)
        Dim before() As UShort = Regs(1, rec, 26)

        Form.numOutIHigh.Value = 18.5D                        ' group 6: output current low and high
        Form.cmbGropindex.SelectedIndex = 5
        Form.Btn2.PerformClick()

        Dim expected() As UShort = CType(before.Clone, UShort())
        expected(11) = 185
        Assert.Equal(expected, Regs(1, rec, 26))
        Assert.Empty(Answers.Messages)
        Form.Btn1.PerformClick()
        Assert.Equal(18.5D, Form.numOutIHigh.Value)
        ' Leaving the view after a write gives the language file's notice.
        Form.ParaChanged()
        Assert.Equal({"通道参数已改变，请轮询通道参数！"}, Answers.Messages)
    End Sub

    <Fact>
    Public Sub Form3200_InChinese_ReadThenWriteOfOnePair_SendsBackWhatItShows_AndReadsBackTheChanges()
        Open("1:LU3000", "2:LU3200")
        Dim dev As DeviceStandIn.Device = Server.Device(2)
        Dim block As Integer = dev.PairBlock(2), heads As Integer = dev.Head(2)
        ' Alarm outputs (a3, b3) the form's lists hold, and output 2's low limit (h5, OPL2).
        dev.Write(block + 2, 1)
        dev.Write(block + 7, 2)
        dev.Write(block + 45, 50)
        Dim f As ChanPara3200Frm = Frm3200
        ' Its rows, column headers and lists come from Zhcn.xml.
        Assert.Equal({"通道", "参数"}, {CType(f.Controls.Find("DataGrid", True)(0), DataGridView).Rows(0).Cells(1).Value, f.Column2.HeaderText})
        Assert.Equal({"0：无控制，无报警", "0：无报警", "0：无物理输出接口", "1：小数点固定在十位"}, {f.a2.Items(0), f.c2.Items(0), f.a3.Items(0), f.e2.Items(1)})
        Assert.Equal(14, f.d2.Items.Count)
        Assert.StartsWith("13：", f.d2.Items(13).ToString)
        ChooseOld(0, "CHAN01")
        ' A new model chosen on the first page hands back to the 3200 form.
        Form.CmbDevs.SelectedIndex = 1
        Assert.Equal(1, Form.TabControl1.SelectedIndex)
        Assert.Equal(1, f.CmbDevs.SelectedIndex)
        Assert.Equal(8, f.CmbChanList.Items.Count)
        f.CmbChanList.SelectedIndex = 1
        Assert.Equal("CHAN03+CHAN04", f.NameChannel.Text)

        f.BtnRead.PerformClick()
        Assert.Equal({"CH03", "CH04", "℃", "%", "0-10V", "100.0", "90.0"}, {f.TextBox1.Text, f.TextBox4.Text, f.TextBox2.Text, f.TextBox3.Text, f.ComboBox4.Text, f.NumericUpDown2.Text, f.a4.Text})
        Assert.Equal(1, f.a3.SelectedIndex)
        Assert.Equal(50D, f.h5.Value)
        Dim blockBefore() As UShort = Regs(2, block, 47)

        f.TextBox1.Text = "T03X"
        ' Range and alarm limit in CHAN03's units, one decimal place (its head's poi): 1000 is 100.0, 900 is 90.0.
        f.NumericUpDown2.Value = 150
        f.a4.Value = 85.5D                                    ' a4 is register 3 of the block
        f.Btn2.PerformClick()

        Assert.Equal({"成功"}, Answers.Messages)
        Dim expected() As UShort = CType(blockBefore.Clone, UShort())
        expected(3) = 855
        Assert.Equal(expected, Regs(2, block, 47))
        Assert.Equal({&H54US, &H30US, &H33US, &H58US, 0US}, Regs(2, heads + 1, 5))
        Assert.Equal(1500US, dev.Read(heads + 21))

        f.CmbChanList.SelectedIndex = 0
        f.CmbChanList.SelectedIndex = 1
        Assert.Equal("", f.TextBox1.Text)
        f.BtnRead.PerformClick()
        Assert.Equal({"T03X", "CH04", "℃", "0-10V", "4", "2", "1"}, {f.TextBox1.Text, f.TextBox4.Text, f.TextBox2.Text, f.ComboBox4.Text, f.ComboBox1.Text, f.NumericUpDown1.Value.ToString, f.ComboBox2.Text})
        Assert.Equal({150D, 85.5D}, {f.NumericUpDown2.Value, f.a4.Value})
    End Sub

    <Fact>
    Public Sub OldModel_LU50Channel_ReadJoinsTheQuotaWords_AndCopySendsTheSourcesOwnRegisters()
        Open("1:LU3000")
        Dim dev As DeviceStandIn.Device = Server.Device(1)
        Dim src As Integer = dev.OldRecord(2), dest As Integer = dev.OldRecord(3)
        ' CHAN03 and CHAN04 on an LU50 board (the low byte of a record's first register); CHAN03's point register is 2.
        dev.Regs(src) = CUShort(dev.Regs(src) And &HFF00 Or 5)
        dev.Regs(dest) = CUShort(dev.Regs(dest) And &HFF00 Or 5)
        dev.Regs(src + 22) = &H102US
        ChooseOld(0, "CHAN04")
        Form.Btn1.PerformClick()
        CType(Form.chPanel.Controls("CHAN03"), RadioButton).Checked = True
        Form.Btn1.PerformClick()
        ' The quota is the alarm words joined, the first (100) its low half and the second (900) its high half.
        Dim ok As Boolean
        Assert.Equal(100 + 900 * 65536.0F, CSng(Sys.App_DB.SQL("select Quota from [Para-LU3000-1] where CHAN=""CHAN03""", ok).Tables(0).Rows(0)(0)))

        Form.CmbDec.SelectedItem = "CHAN04"
        Form.BtnCopyChannel.PerformClick()
        Assert.Empty(Answers.Messages)
        Assert.Equal(Regs(1, src + 1, 25), Regs(1, dest + 1, 25))
    End Sub

    <Fact>
    Public Sub Write_ByAUserWhoIsNotSuper_IsRefusedOnBothForms_AndSendsNothing()
        Open("1:LU3000", "2:LU3200")
        ChooseOld(0, "CHAN03")
        Dim rec As Integer = Server.Device(1).OldRecord(2)
        Dim before() As UShort = Regs(1, rec, 26)
        Sys.loginPower = Sys.userPower.advanced

        Form.cmbGropindex.SelectedIndex = 0
        Form.Btn2.PerformClick()
        Form.CmbDevs.SelectedIndex = 1
        Frm3200.CmbChanList.SelectedIndex = 1
        Frm3200.Btn2.PerformClick()

        Assert.Equal({Sys.m_ErrPower, Sys.m_ErrPower}, Answers.Messages)
        Assert.Equal(before, Regs(1, rec, 26))
        Assert.Equal(&H101US, Server.Device(2).Read(Server.Device(2).Head(2)))
    End Sub
End Class
