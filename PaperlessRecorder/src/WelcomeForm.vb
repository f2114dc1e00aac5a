' Shows a localized splash screen whose progress bar fills over about one second, then opens the
' system database and loads network and serial devices before moving to the main window. Load
' fills the captions from the language resource and starts the timer, and Timer1_Tick does the
' startup work once the bar reaches ShowTimeLens. With no devices, the device dialog runs first,
' and the form closes if devices are still absent.
Imports NS_ProcResolver
Imports NS_CurveInfo
Imports NS_RealCurveScreen
Imports NS_DBEngine


Public Class WelcomeForm

    ''' <summary>
    ''' Counted in timer ticks: 10 ticks at 100 ms each give about one second of splash.
    ''' </summary>
    Const ShowTimeLens As Integer = 10

    Private Sub WelcomeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        InitPara()
        App_Res.Connction()

        Dim strVal As String = ""

        ' Each caption falls back to a built-in default when its key reads empty, and that default
        ' is appended and saved so later runs find it.
        With SysLanguage.App_LngRes
            strVal = .GetNodeValue("WelcomeForm")
            If strVal = "" Then
                strVal = "欢迎使用"
                .AppendNode("WelcomeForm", strVal)
                .Save()
            End If
            Me.Text = strVal

            strVal = .GetNodeValue("WelcomeForm", "Label3")
            If strVal = "" Then
                strVal = "示例电子有限公司"
                .AppendNode("WelcomeForm", "Label3", strVal)
                .Save()
            End If
            Me.Label3.Text = strVal
            ' AppMidVersion blanks Label3 whatever the stored text is.
            If AppMidVersion Then Me.Label3.Text = ""

            strVal = .GetNodeValue("WelcomeForm", "Label2")
            If strVal = "" Then
                strVal = "无纸记录仪管理软件"
                .AppendNode("WelcomeForm", "Label2", strVal)
                .Save()
            End If
            Me.Label2.Text = strVal

            strVal = .GetNodeValue("WelcomeForm", "Label1")
            If strVal = "" Then
                strVal = "欢迎使用......................"
                .AppendNode("WelcomeForm", "Label1", strVal)
                .Save()
            End If
            Me.Label1.Text = strVal
        End With

        Me.ProgressBar1.Maximum = ShowTimeLens
        Me.Timer1.Interval = 100

        Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The guard keeps Value from passing Maximum, which a ProgressBar rejects.
        If Me.ProgressBar1.Value < Me.ProgressBar1.Maximum Then Me.ProgressBar1.Value += 1
        If Me.ProgressBar1.Value >= ShowTimeLens Then
            ' The timer stops first so the startup work below runs only once.
            Me.Timer1.Enabled = False
            AppSysDB.SetPath(Application.StartupPath)
            AppSysDB.SetFileName("SysData.mdb")
            AppSysDB.SetPassword("<DB_PASSWORD>", "<DB_PASSWORD>")
            ' If the connection fails, the file path and error are shown and the form closes
            ' without loading devices.
            If AppSysDB.Connect("<DB_PASSWORD>") <> DBEngine.ErrType.ErrSuccess Then
                MsgBox(System.IO.Path.Combine(Application.StartupPath, "SysData.mdb") + vbCrLf + AppSysDB.GetLastError())
                Me.Close()
                Exit Sub
            End If

            Call sysGetNetDevs(m_s2eDevs, True)
            Call sysGetComDevs(m_serDevs, True)

            If App_Devs.Length = 0 Then
                DevicesNetForm.Tag = "xlai"
                DevicesNetForm.ShowDialog()
                Call sysGetNetDevs(m_s2eDevs, True)
                Dim i As Integer
                ' Open serial ports are closed before the serial list is rebuilt.
                For i = 0 To m_serDevs.Length - 1
                    If m_serDevs(i).appCom.IsOpen Then m_serDevs(i).appCom.Close()
                Next
                Call sysGetComDevs(m_serDevs, True)

                If App_Devs.Length = 0 Then
                    Me.Close()
                Else
                    Me.Refresh()
                    MainWindow.Show()
                    Me.Hide()
                End If
            Else
                MainWindow.Show()
                Me.Hide()
            End If
        End If
    End Sub

End Class
