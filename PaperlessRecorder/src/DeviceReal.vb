' The form shows every configured device as an icon plus radio button in a scrollable strip,
' serial-port devices first and then network devices, and pairs each device with a RealForm held
' in MainContianer at the same index. Choosing a radio button, or clicking its icon, raises that
' form and refreshes its values. Play and Pause start or stop the worker thread manager,
' StoreTimer and every RealForm together. While running, StoreTimer writes one row of channel
' values and one row of alarm texts per device into database tables named after the device.
' Language must run before any storing, because it fills the alarm text list that alarm codes
' index.
Imports System.Timers
Imports System.Threading

Public Class DeviceReal
    Const chTop As Integer = 1  '自动适应左上顶格
    Private threadMgr As ThreadMgrCls

    ''' <summary>
    ''' Total width of the device strip; used to decide whether the strip must be wider than
    ''' PanelBg.
    ''' </summary>
    Private titleW As Integer
    ''' <summary>
    ''' Alarm texts indexed by the AM1..AM4 codes of a channel; filled by Language.
    ''' </summary>
    Private almList() As String

    '创建单躯壳
    Private Sub CreateCtr(ByVal dev As Device, ByVal index As Integer, ByRef w As Integer, ByVal tip As String)
        ' w is passed ByRef and advanced by the radio button's width, so each call places its pair
        ' right after the previous one. With w = 0 the button sits at x = 2, y = 33 and the icon
        ' at x = 23, y = 1. If the button is 104 wide, the next pair starts at w = 104, with its
        ' button at x = 106.
        Dim rb As New RadioButton
        rb.Name = dev.Model.ToString & dev.ID.ToString
        rb.Text = dev.Model.ToString & "-" & dev.ID.ToString

        With rb
            .Location = New System.Drawing.Point(2 + w, 33)
            ' ch_Click parses this Tag to raise the form at the same index, so it must match the
            ' index used for MainContianer.Add below.
            rb.Tag = index
            Dim newPic As New PictureBox
            ' LU1200, LU1300, LU3200 and LU5200 reuse the LU3000 picture, LU2100 uses the LU2000
            ' resource, and any other model gets the Terminal picture.
            If dev.Model = DevLU.EnumDev.LU1000 Then
                newPic.BackgroundImage = My.Resources.LU1000
            ElseIf dev.Model = DevLU.EnumDev.LU2100 Then
                newPic.BackgroundImage = My.Resources.LU2000
            ElseIf dev.Model = DevLU.EnumDev.LU3000 Then
                newPic.BackgroundImage = My.Resources.LU3000
            ElseIf dev.Model = DevLU.EnumDev.LU1200 Then
                newPic.BackgroundImage = My.Resources.LU3000
            ElseIf dev.Model = DevLU.EnumDev.LU1300 Then
                newPic.BackgroundImage = My.Resources.LU3000
            ElseIf dev.Model = DevLU.EnumDev.LU3200 Then
                newPic.BackgroundImage = My.Resources.LU3000
            ElseIf dev.Model = DevLU.EnumDev.LU5200 Then
                newPic.BackgroundImage = My.Resources.LU3000
            ElseIf dev.Model = DevLU.EnumDev.LU5000 Then
                newPic.BackgroundImage = My.Resources.LU5000
            Else
                newPic.BackgroundImage = My.Resources.Terminal
            End If

            newPic.BackgroundImageLayout = ImageLayout.None

            With newPic
                .Size = New Size(32, 32)
                .Location = New System.Drawing.Point(23 + w, 1)
                .Cursor = System.Windows.Forms.Cursors.Hand
            End With

            Dim frm As New RealForm
            frm.Create(dev)
            frm.DevName.Text = dev.Model.ToString & "-" & dev.ID.ToString

            MainContianer.Add(frm, index)

            ' The handler is attached before the first device is checked, so ch_Click runs for
            ' index 0 and its form is raised as soon as it is created.
            AddHandler rb.CheckedChanged, AddressOf ch_Click
            If index = 0 Then
                rb.Checked = True
            End If

            w = w + rb.Width
            Me.DevicesPanel.Controls.Add(rb)
            ' The icon keeps its radio button in Tag so pic_Click can select it.
            newPic.Tag = rb
            AddHandler newPic.Click, AddressOf pic_Click  '选中Picturebox即选中单选钮
            Me.DevicesPanel.Controls.Add(newPic)
            Me.ToolTip1.SetToolTip(newPic, tip)
        End With
    End Sub

    ''' <summary>
    ''' x counts devices across both lists, giving consecutive indices that match the order of
    ''' RealForms in MainContianer.
    ''' </summary>
    Private Sub AddDevs()
        Dim dev As Device

        Dim devNo As Integer = 0
        Dim i As Integer = 0
        Dim x As Integer = 0
        Dim sTip As String
        Dim stripWidth As Integer = 0

        For i = 0 To Sys.m_serDevs.Length - 1
            With Sys.m_serDevs(i).appCom
                ' The tooltip lists the port settings joined by commas, for example
                ' "COM1,9600,None,8,One".
                sTip = .PortName
                sTip = sTip & "," & .BaudRate.ToString
                sTip = sTip & "," & .Parity.ToString
                sTip = sTip & "," & .DataBits.ToString
                sTip = sTip & "," & .StopBits.ToString
            End With

            For devNo = 0 To Sys.m_serDevs(i).App_Devs.Length - 1
                dev = Sys.m_serDevs(i).App_Devs(devNo)
                CreateCtr(dev, x, stripWidth, sTip)
                x = x + 1
            Next
        Next

        For i = 0 To Sys.m_s2eDevs.Length - 1
            ' For network devices the tooltip is just "address,port".
            sTip = Sys.m_s2eDevs(i).IpAddr & "," & Sys.m_s2eDevs(i).Port

            For devNo = 0 To Sys.m_s2eDevs(i).App_Devs.Length - 1
                dev = Sys.m_s2eDevs(i).App_Devs(devNo)
                CreateCtr(dev, x, stripWidth, sTip)
                x = x + 1
            Next
        Next

        titleW = stripWidth

        ' The strip is never narrower than PanelBg, so it fills the background; a wider strip is
        ' scrolled with the arrow buttons.
        If titleW < Me.PanelBg.Width Then
            Me.DevicesPanel.Width = Me.PanelBg.Width
        Else
            Me.DevicesPanel.Width = titleW
        End If
    End Sub

    Friend Sub Language()
        Dim i As Integer
        Dim strlng As String = ""
        ' The default list has 14 entries, so alarm codes 0 to 13 are valid indices into almList.
        strlng = Sys.SysGetNodeValue("ChanPara3200Frm", "AmList13", "0;1;2;3;4;5;6;7;8;9;10;11;12;13")
        Me.almList = strlng.Split(";"c)
        With SysLanguage.App_LngRes
            strlng = .GetNodeValue("DeviceReal", "Lbl1")
            ' When the text is missing from the language file, the built-in text is appended and
            ' saved so later runs find it.
            If strlng = "" Then
                strlng = "本系统未找到已连接的通讯设备"
                .AppendNode("DeviceReal", "Lbl1", strlng)
                .Save()
            End If
            Me.Lbl1.Text = strlng
        End With

        ' Each RealForm applies the language to its own controls.
        For i = 0 To MainContianer.FormCounts - 1
            CType(MainContianer.GetForm(i), RealForm).Language()
        Next
    End Sub

    ''' <summary>
    ''' 打印画面实时值
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub Print_Form()
        If Sys.App_Devs Is Nothing Then Exit Sub
        If Sys.App_Devs.Length = 0 Then Exit Sub

        Dim bmp As Bitmap = Nothing
        bmp = New Bitmap(MainContianer.ClientRectangle.Width, MainContianer.ClientRectangle.Height)
        ' Mono's DrawToBitmap draws no child controls, so the view is copied from the screen.
        Graphics.FromImage(bmp).CopyFromScreen(MainContianer.PointToScreen(Point.Empty), Point.Empty, bmp.Size)
        ' The bitmap is also saved to the print bitmap path before PrintForm shows it.
        bmp.Save(Sys.App_PrintBmp)
        PrintForm.SetPrintBitmap(bmp)
        PrintForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being checked; only the
    ''' newly checked one acts. Errors from raising or refreshing the form are shown in a message
    ''' box.
    ''' </summary>
    Private Sub ch_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ch As RadioButton = CType(sender, RadioButton)
        If ch.Checked Then
            Try
                MainContianer.Raise(Integer.Parse(ch.Tag.ToString))
                MainWindow.FormName.Text = ch.Text
                CType(MainContianer.VisibleForm, RealForm).ShowValue()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Setting Checked fires ch_Click, which does the real switching; failures here are ignored.
    ''' </summary>
    Private Sub pic_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim pic As PictureBox = CType(sender, PictureBox)
            Dim ch As RadioButton = CType(pic.Tag, RadioButton)
            ch.Checked = True
            ch.Focus()
        Catch ex As Exception

        End Try
    End Sub
    '窗体关闭事件
    Private Sub DeviceReal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' threadMgr exists only after Play has been pressed at least once.
        If threadMgr Is Nothing Then Exit Sub
        threadMgr.ThreadClose()
    End Sub
    '窗体加载
    Private Sub DeviceReal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language()
        ' Clearing first keeps form indices in step with the radio button Tags created by AddDevs.
        MainContianer.Clear()

        Me.Lbl1.Visible = False

        ' With no devices the strip stays empty and only the notice label is shown.
        If Sys.App_Devs Is Nothing Then Me.Lbl1.Visible = True : Exit Sub
        If Sys.App_Devs.Length = 0 Then Me.Lbl1.Visible = True : Exit Sub

        AddDevs()
    End Sub

    ''' <summary>
    ''' With an empty device list every RealForm is closed; otherwise each reloads its parameters. A
    ''' null list changes nothing.
    ''' </summary>
    Friend Sub UpDateDev()
        Dim i As Integer = 0
        Dim x As Integer = 0
        If Sys.App_Devs Is Nothing Then Exit Sub
        If Sys.App_Devs.Length = 0 Then
            For i = 0 To MainContianer.FormCounts - 1
                CType(MainContianer.GetForm(i), RealForm).Close()
            Next
        Else
            For i = 0 To (MainContianer.FormCounts - 1)
                CType(MainContianer.GetForm(i), RealForm).UpDatePara()
            Next

        End If
    End Sub
    '定时存储即时值（全部）
    Private Sub StoreTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StoreTimer.Tick
        If Sys.App_Devs Is Nothing Then Exit Sub
        If Sys.App_Devs.Length = 0 Then Exit Sub
        StoreValue()
        ' After each store, the data file size is checked.
        Sys.CheckDataFileLen()
    End Sub

    '存储数据
    Private Sub StoreValue()
        ' Each device without a communication error gets two inserts sharing one timestamp: values
        ' into table "Model-ID" and alarm texts into "Alm-Model-ID". Columns are named PV plus a
        ' two-digit channel number, so channel 3 becomes PV03 and channel 12 becomes PV12.
        Dim dev As Device
        Dim index As Integer
        Dim i As Integer
        Dim succ As Boolean
        Dim nowTime As Date
        Dim sqlRealData, sqlRealAlm, sqlValue As String
        Dim almStr As String
        Dim sAlm As String
        Dim al As String

        i = 0
        sqlRealData = ""
        sqlValue = ""
        sqlRealAlm = ""
        almStr = ""
        ' Captured once so every device's rows in this tick carry the same RecordTime.
        nowTime = Now

        For index = 0 To Sys.App_Devs.Length - 1
            dev = Sys.App_Devs(index)

            If dev.CommuErr Then Continue For

            sqlRealData = "insert into [" & dev.Model.ToString & "-" & dev.ID.ToString & "](RecordTime"
            sqlRealAlm = "insert into [" & "Alm-" & dev.Model.ToString & "-" & dev.ID.ToString & "](RecordTime"
            sqlValue = "'" & nowTime.ToString & "'"
            almStr = sqlValue

            For i = 0 To dev.ChannelLength - 1
                sqlRealData = sqlRealData & ",PV" & dev.GetChannel(i).ch.ToString.PadLeft(2, "0")
                sqlRealAlm = sqlRealAlm & ",PV" & dev.GetChannel(i).ch.ToString.PadLeft(2, "0")

                ' A NaN reading is stored as SQL null; other values use the invariant culture, so
                ' the decimal separator is always a point.
                If Single.IsNaN(dev.GetChannel(i).Data) Then
                    sqlValue = sqlValue & ",null"
                Else
                    sqlValue = sqlValue & "," & dev.GetChannel(i).Data.ToString(System.Globalization.CultureInfo.InvariantCulture)
                End If

                ' Each channel's alarm text is wrapped in double quotes.
                almStr = almStr & ","""
                sAlm = ""

                al = dev.GetChannel(i).Alarm
                ' "No" means no alarm. Otherwise each A1..A4 flag adds the almList text for its
                ' code, followed by a newline. For example, with "A1A3", AM1 = 2 and AM3 = 5, the
                ' field holds almList(2) and almList(5), each followed by a newline.
                If al.Contains("No") Then
                    sAlm = "No"
                Else
                    If al.Contains("A1") Then
                        sAlm = sAlm & Me.almList(dev.GetChannel(i).AM1) & System.Environment.NewLine
                    End If
                    If al.Contains("A2") Then
                        sAlm = sAlm & Me.almList(dev.GetChannel(i).AM2) & System.Environment.NewLine
                    End If
                    If al.Contains("A3") Then
                        sAlm = sAlm & Me.almList(dev.GetChannel(i).AM3) & System.Environment.NewLine
                    End If
                    If al.Contains("A4") Then
                        sAlm = sAlm & Me.almList(dev.GetChannel(i).AM4) & System.Environment.NewLine
                    End If
                End If

                almStr = almStr & sAlm & """"
            Next

            sqlRealData = sqlRealData & ") values(" & sqlValue & ")"
            sqlRealAlm = sqlRealAlm & ") values(" & almStr & ")"

            Sys.App_DB.SQL(sqlRealData, succ)
            Sys.App_DB.SQL(sqlRealAlm, succ)
        Next
    End Sub
    ''' <summary>
    ''' Writes a row carrying only the timestamp for every device, including those with
    ''' communication errors, marking where recording resumed, then calls ReduceDBS.
    ''' </summary>
    Private Sub StoreNullValue()
        If Sys.App_Devs Is Nothing Then Exit Sub
        If Sys.App_Devs.Length = 0 Then Exit Sub
        Dim i As Integer
        Dim succ As Boolean
        Dim str As String = ""

        For i = 0 To Sys.App_Devs.Length - 1
            With Sys.App_Devs(i)
                str = "insert into [" & .Model.ToString & "-" & .ID.ToString & "](RecordTime) values('" & Now.ToString & "')"
                Sys.App_DB.SQL(str, succ)
            End With
        Next

        Sys.App_DB.ReduceDBS("")
    End Sub

    Private Sub BtnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlay.Click
        EnPlay(True)
    End Sub

    ''' <summary>
    ''' BtnPause is enabled only while playing, so its state doubles as the running flag.
    ''' </summary>
    Public Function IsThreadRun() As Boolean
        Return Me.BtnPause.Enabled
    End Function

    ''' <summary>
    ''' The Play and Pause buttons are always opposite, and StoreTimer follows Pause. Playing
    ''' creates and starts a new thread manager and enables the main window's alarm timer; pausing
    ''' closes the current manager.
    ''' </summary>
    Private Sub EnPlay(ByVal Value As Boolean)
        Me.BtnPause.Enabled = Value
        Me.BtnPlay.Enabled = Not Me.BtnPause.Enabled
        Me.StoreTimer.Enabled = Me.BtnPause.Enabled


        If Value Then
            Me.threadMgr = New ThreadMgrCls
            Me.threadMgr.ThreadStart()
            MainWindow.ReadAlmTimer.Enabled = True

        Else
            Me.threadMgr.ThreadClose()
        End If

        Dim i As Integer
        Dim form As RealForm = Nothing
        ' Forms are looked up by device index, relying on AddDevs having created one form per
        ' device in the same order.
        For i = 0 To UBound(Sys.App_Devs)
            form = CType(MainContianer.GetForm(i), RealForm)
            form.EnPlay(Value)
        Next

        If Value Then
            StoreNullValue()
        End If
    End Sub

    Private Sub BtnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPause.Click
        EnPlay(False)
    End Sub


    ''' <summary>
    ''' Moving left raises X toward 0 and moving right lowers it toward PanelBg.Width -
    ''' DevicesPanel.Width. For example, with PanelBg 500 wide and the strip 800 wide, X travels
    ''' between 0 and -300 in steps of 15.
    ''' </summary>
    Private Sub MoveDevicesPanel(ByVal dirLeft As Boolean, ByVal offset As Integer)
        Dim pos As Point = DevicesPanel.Location
        If dirLeft Then
            If pos.X < 0 Then pos.X = pos.X + offset
        Else
            If pos.X > PanelBg.Width - DevicesPanel.Width Then pos.X = pos.X - offset
        End If
        Me.DevicesPanel.Location = pos
    End Sub

    Private Sub BtnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRight.Click
        MoveDevicesPanel(False, 15)
    End Sub

    Private Sub btnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeft.Click
        MoveDevicesPanel(True, 15)
    End Sub

    ''' <summary>
    ''' While an arrow button is held, it keeps focus and the strip moves each tick; releasing the
    ''' mouse stops the timer.
    ''' </summary>
    Private Sub MousePressTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MousePressTimer.Tick
        If btnLeft.Focused Then
            MoveDevicesPanel(True, 15)
        ElseIf BtnRight.Focused Then
            MoveDevicesPanel(False, 15)
        End If
    End Sub

    Private Sub BtnRight_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnRight.MouseDown
        MousePressTimer.Enabled = True
    End Sub

    Private Sub BtnRight_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnRight.MouseUp
        MousePressTimer.Enabled = False
    End Sub

    Private Sub btnLeft_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnLeft.MouseUp
        MousePressTimer.Enabled = False
    End Sub

    Private Sub btnLeft_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnLeft.MouseDown
        MousePressTimer.Enabled = True
    End Sub

    Private Sub PanelBg_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelBg.SizeChanged
        ' The strip is only widened to fill a larger background, never shrunk.
        If titleW < PanelBg.Width Then DevicesPanel.Width = PanelBg.Width
    End Sub
    ''' <summary>
    ''' Appends eleven LU1000 icon and button pairs, labelled LU1000-101 to LU1000-111, after the
    ''' current strip, with no forms or handlers attached, then extends titleW to cover them.
    ''' </summary>
    Private Sub TestAdd()
        Dim rb As RadioButton
        Dim index As Integer

        Dim w As Integer = titleW

        For index = 100 To 110
            Dim newPic As New PictureBox
            newPic.BackgroundImage = My.Resources.LU1000
            newPic.BackgroundImageLayout = ImageLayout.None
            newPic.Size = New Size(32, 32)
            newPic.Location = New System.Drawing.Point(23 + w, 1)

            rb = New RadioButton
            rb.Text = "LU1000-" & (index + 1).ToString
            rb.Location = New System.Drawing.Point(2 + w, 34)
            w = w + rb.Width

            Me.DevicesPanel.Controls.Add(newPic)
            Me.DevicesPanel.Controls.Add(rb)

        Next
        titleW = w
    End Sub
End Class
