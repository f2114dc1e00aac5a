' Manages a list of network device endpoints (IP address and port) held in m_netDevs, which is
' loaded by sysGetNetDevs when the form opens and written back by sysSetNetDevs on save. Every
' connection goes through the shared App_netComm object. A manual connect runs on a worker thread
' and reports back through netConnFinish, and only a successful connect enables adding or updating
' an entry. An automatic scan walks the last octet of an address range on a second thread. It adds
' each responding address to m_netDevs under m_devLock and reports to the UI through numeric state
' codes. The grid is always rebuilt from the array, and its first column holds index+1, which the
' edit and delete handlers use to find the array element.
Imports System.Threading
Imports System.Windows.Forms
Public Class NetSetFrm
    ''' <summary>
    ''' Filled by Language at load time from the language resource, so these messages are empty
    ''' until the form has loaded.
    ''' </summary>
    Dim m_errIPmsg As String
    Dim m_errPortmsg As String
    ''' <summary>
    ''' This default is replaced in Language by the "ReIP" resource text.
    ''' </summary>
    Dim m_ErrReName As String = "IP地址不能重复"

    ''' <summary>
    ''' Validates the manual IP and port, then connects on a separate thread so the UI stays
    ''' responsive. The button stays disabled until netConnFinish re-enables it.
    ''' </summary>
    Private Sub btn_ConnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ConnClose.Click
        If Not IsCorrectIP(txtIP.Text) Then
            MsgBox(m_errIPmsg, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not IsCorrectPort(txtPort.Text) Then
            MsgBox(m_errPortmsg, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The scan thread drives the same App_netComm object, so a manual connect while it runs
        ' would change IPAddr and Port under it; the click is silently ignored instead.
        If m_thdScan IsNot Nothing AndAlso m_thdScan.IsAlive Then
            Exit Sub
        End If

        '先断开旧链接
        If App_netComm.isConnected Then
            App_netComm.DisConnetcion()
        End If

        App_netComm.IPAddr = txtIP.Text
        ' Parsing cannot fail here because IsCorrectPort has already parsed the same text
        ' successfully.
        App_netComm.Port = Integer.Parse(txtPort.Text)
        btn_ConnClose.Enabled = False
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim netThread As New System.Threading.Thread(AddressOf netConnThread)
        netThread.Start()
    End Sub

    ''' <summary>
    ''' Both delegates let the worker threads call their methods back on the UI thread.
    ''' </summary>
    Private Delegate Sub netConnFinishDelegate(ByVal bRes As Boolean)
    Private Delegate Sub scanProgressDelegate(ByVal ip As String, ByVal state As Integer)
    ''' <summary>
    ''' btnScan is a start/stop toggle: a caption equal to m_strEndScan means a scan is running, and
    ''' the click stops it.
    ''' </summary>
    Private Sub btnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScan.Click
        Dim endip As Integer
        Dim startip As Integer
        Dim str3SegEnd As String = ""
        Dim str3SegSt As String = ""
        If btnScan.Text = m_strEndScan Then
            If m_thdScan Is Nothing Then
            Else
                m_thdScan.Abort()
            End If
            ' State 0 hides the progress box and restores the start caption, the same as a scan
            ' that finishes normally.
            scanProgressDisplay("", 0)
            Exit Sub
        End If

        If Not IsCorrectIP(txtStIP.Text) Then
            MsgBox(m_errIPmsg, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not IsCorrectIP(txtEndIp.Text) Then
            MsgBox(m_errIPmsg, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not IsCorrectPort(txtSegPort.Text) Then
            MsgBox(m_errPortmsg, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        startip = IPEndSegToInt(txtStIP.Text, str3SegSt)
        endip = IPEndSegToInt(txtEndIp.Text, str3SegEnd)

        If startip > endip Then
            MsgBox("IP段开始地址应小于结束地址。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Only the last octet is scanned, so both addresses must share the first three octets.
        If str3SegEnd <> str3SegSt Then
            MsgBox("IP地址不在一个段上。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If m_thdScan Is Nothing Then
        Else
            m_thdScan.Abort()
        End If

        ' The thread entry point takes no arguments, so the scan range, port and prefix are passed
        ' to it through these fields.
        m_nStartIP = startip
        m_nEndIP = endip
        m_nPort = Integer.Parse(txtSegPort.Text)
        m_strIP3Seg = str3SegSt
        ProgressBar1.Value = 0
        ' One progress step per address, with both ends included: 10 to 20 gives a maximum of 11.
        ProgressBar1.Maximum = endip - startip + 1
        labJindu.Text = ""
        ListBox1.Items.Clear()
        GroupBoxJindu.Visible = True
        btnScan.Text = m_strEndScan
        m_thdScan = New System.Threading.Thread(AddressOf ScanS2eThread)
        m_thdScan.Start()
    End Sub

    Dim m_strStartScan As String = "开始扫描"
    Dim m_strEndScan As String = "停止扫描"
    Dim m_thdScan As Thread
    Dim m_nStartIP As Integer
    Dim m_nEndIP As Integer
    Dim m_nPort As Integer
    Dim m_strIP3Seg As String
    ''' <summary>
    ''' The device list edited by this form. Array index + 1 is the number shown in grid column 0.
    ''' The scan thread and the UI handlers both change it, each inside SyncLock m_devLock.
    ''' </summary>
    Dim m_netDevs() As StructS2eDev
    Dim m_devLock As New Object
    ''' <summary>
    ''' For each address it disconnects, sets the target, reports state 1, then tries to connect. On
    ''' success the address is inserted or updated and state 3 refreshes the grid. On failure state
    ''' 2 lists the error text. State 0 ends the scan.
    ''' </summary>
    Private Sub ScanS2eThread()
        Dim strErr As String = ""
        Dim bNewDevs As Boolean = False

        For i As Integer = m_nStartIP To m_nEndIP
            If App_netComm.isConnected Then
                App_netComm.DisConnetcion()
            End If

            App_netComm.IPAddr = m_strIP3Seg & i.ToString()
            App_netComm.Port = m_nPort
            scanProgressDisplay(App_netComm.IPAddr, 1)
            If App_netComm.Connection(strErr) Then
                SyncLock m_devLock
                    Dim bFind As Boolean = False
                    ' Entries are matched by IP string; a known address only has its port updated,
                    ' so no duplicates are added.
                    For k As Integer = 0 To m_netDevs.Length - 1
                        If m_netDevs(k).IpAddr = App_netComm.IPAddr Then
                            m_netDevs(k).Port = App_netComm.Port
                            bFind = True
                            Exit For
                        End If
                    Next
                    If bFind = False Then
                        ' Grows the array by one element; the new device is written into the last
                        ' slot with an empty device list.
                        ReDim Preserve m_netDevs(m_netDevs.Length)
                        m_netDevs(m_netDevs.Length - 1).IpAddr = App_netComm.IPAddr
                        m_netDevs(m_netDevs.Length - 1).Port = App_netComm.Port
                        m_netDevs(m_netDevs.Length - 1).App_Devs = New Device() {}
                        bNewDevs = True
                        ' State 4 only enables the save button; the text argument is ignored for
                        ' this state.
                        scanProgressDisplay(bNewDevs.ToString(), 4)
                    End If
                End SyncLock
                ' State 3 falls into the final Else of scanProgressDisplay, which redraws the
                ' grid; strErr is not shown in that case.
                scanProgressDisplay(strErr, 3)
            Else
                scanProgressDisplay(strErr, 2)
            End If
        Next
        scanProgressDisplay(bNewDevs.ToString(), 0)
    End Sub

    ''' <summary>
    ''' Dispatches on state: 0 ends the scan, 1 advances progress and shows the address, 2 appends a
    ''' message to the list, 4 enables save, and any other value redraws the grid. BeginInvoke
    ''' queues the call without blocking the scan thread.
    ''' </summary>
    Private Sub scanProgressDisplay(ByVal ip As String, ByVal state As Integer)
        If Me.InvokeRequired Then
            Dim d As New scanProgressDelegate(AddressOf scanProgressDisplay)
            Me.BeginInvoke(d, New Object() {ip, state})
        Else
            If state = 0 Then
                GroupBoxJindu.Visible = False
                btnScan.Text = m_strStartScan
            ElseIf state = 1 Then
                ' Setting Value above Maximum would throw, so the bar stops at its maximum.
                If ProgressBar1.Value < ProgressBar1.Maximum Then
                    ProgressBar1.Value += 1
                End If
                labJindu.Text = ip
            ElseIf state = 2 Then
                ListBox1.Items.Add(ip)
                ListBox1.SelectedIndex = ListBox1.Items.Count - 1
            ElseIf state = 4 Then
                btnSaveXml.Enabled = True
            Else
                btnFresh_Click(Nothing, Nothing)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses Invoke rather than BeginInvoke, so netConnThread waits until the buttons and cursor are
    ''' restored before it continues.
    ''' </summary>
    Private Sub netConnFinish(ByVal bRes As Boolean)
        If Me.InvokeRequired Then
            Dim d As New netConnFinishDelegate(AddressOf netConnFinish)
            Me.Invoke(d, New Object() {bRes})
        Else

            ' Add and update stay enabled only after a successful connect, so entries come from an
            ' address that actually answered.
            btnAdd.Enabled = bRes
            btnUpdate.Enabled = bRes
            Cursor = System.Windows.Forms.Cursors.Default
            btn_ConnClose.Enabled = True
        End If
    End Sub

    Private Sub netConnThread()
        Dim strErr As String = ""
        If App_netComm.Connection(strErr) Then
            netConnFinish(True)
        Else
            netConnFinish(False)
            ' The error box is shown from the worker thread after the form has already been
            ' returned to its normal state.
            MsgBox(strErr)
        End If
    End Sub

    Private Function IsCorrectIP(ByVal ip As String) As Boolean
        Dim strs(4) As String
        Dim nTemp As Integer
        Dim res As Boolean
        res = True
        strs = ip.Split(".")
        If strs.Length = 4 Then
            Try
                For i As Integer = 0 To 3
                    nTemp = Integer.Parse(strs(i))
                    If nTemp < 0 Or nTemp > 255 Then
                        res = False
                        Exit For
                    End If
                Next
            Catch ex As Exception
                res = False
            End Try
        Else
            res = False
        End If
        Return res
    End Function

    ''返回IP地址的最后一段，否则返回 0
    Private Function IPEndSegToInt(ByVal ip As String, ByRef str3Seg As String) As Integer
        Dim strs(4) As String
        Dim nRet As Integer = 0

        strs = ip.Split(".")
        If strs.Length = 4 Then
            Try
                nRet = Integer.Parse(strs(3))
            Catch ex As Exception
            End Try
        End If
        str3Seg = strs(0) & "." & strs(1) & "." & strs(2) & "."
        Return nRet
    End Function

    ''' <summary>
    ''' Any positive integer is accepted; zero, a negative number or text that cannot be parsed
    ''' returns False.
    ''' </summary>
    Private Function IsCorrectPort(ByVal port As String) As Boolean
        Try
            If Integer.Parse(port) > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Language must run first, because it sets the error messages. The list is then loaded into
    ''' m_netDevs and drawn into the grid.
    ''' </summary>
    Private Sub NetSetFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Language()
        sysGetNetDevs(m_netDevs, False)
        btnFresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Each caption is read from the language resource. When a key is missing, the built-in text is
    ''' used, appended to the resource and saved, so the file gains the entry. The button captions
    ''' are shared with the "UserForm" section.
    ''' </summary>
    Private Sub Language()
        Dim temp As String = ""
        Dim lngres As NS_ProcResolver.ProcResolver
        lngres = SysLanguage.App_LngRes

        ' 窗体标题
        temp = lngres.GetNodeValue("NetSetForm")
        If temp = "" Then
            temp = "网络设置"
            lngres.AppendNode("NetSetForm", temp)
            lngres.Save()
        End If
        Me.Text = temp
        ' GroupBox标题
        temp = lngres.GetNodeValue("NetSetForm", "GroupBox")
        If temp = "" Then
            temp = "远程服务器"
            lngres.AppendNode("NetSetForm", "GroupBox", temp)
            lngres.Save()
        End If
        Me.GroupBox1.Text = temp
        ' 按钮上的文字
        temp = lngres.GetNodeValue("NetSetForm", "ButOpen")
        If temp = "" Then
            temp = "连接"
            lngres.AppendNode("NetSetForm", "ButOpen", temp)
            lngres.Save()
        End If
        Me.btn_ConnClose.Text = temp

        ' msgbox "IP地址错误": 
        temp = lngres.GetNodeValue("NetSetForm", "ErrIP")
        If temp = "" Then
            temp = "IP地址错误"
            lngres.AppendNode("NetSetForm", "ErrIP", temp)
            lngres.Save()
        End If
        m_errIPmsg = temp
        ' msgbox "IP地址不能重复"
        temp = lngres.GetNodeValue("NetSetForm", "ReIP")
        If temp = "" Then
            temp = "IP地址不能重复"
            lngres.AppendNode("NetSetForm", "ReIP", temp)
            lngres.Save()
        End If
        m_ErrReName = temp
        '  msgbox "端口错误": 
        temp = lngres.GetNodeValue("NetSetForm", "ErrPort")
        If temp = "" Then
            temp = "端口错误"
            lngres.AppendNode("NetSetForm", "ErrPort", temp)
            lngres.Save()
        End If
        m_errPortmsg = temp
        ' "手动" GroupBox3 
        temp = lngres.GetNodeValue("NetSetForm", "Manual")
        If temp = "" Then
            temp = "手动"
            lngres.AppendNode("NetSetForm", "Manual", temp)
            lngres.Save()
        End If
        Me.GroupBox3.Text = temp
        ' "自动" GroupBox4
        temp = lngres.GetNodeValue("NetSetForm", "Auto")
        If temp = "" Then
            temp = "自动"
            lngres.AppendNode("NetSetForm", "Auto", temp)
            lngres.Save()
        End If
        Me.GroupBox4.Text = temp
        ' btnScan
        temp = lngres.GetNodeValue("NetSetForm", "AutoScan")
        If temp = "" Then
            temp = "开始扫描"
            lngres.AppendNode("NetSetForm", "AutoScan", temp)
            lngres.Save()
        End If
        Me.btnScan.Text = temp
        ' IP: Label1 ,Label3,s2eIP.HeaderText
        temp = lngres.GetNodeValue("NetSetForm", "Label1")
        If temp = "" Then
            temp = "IP地址:"
            lngres.AppendNode("NetSetForm", "Label1", temp)
            lngres.Save()
        End If
        Me.Label1.Text = temp
        ' One resource string labels both IP text boxes and the grid's IP column.
        Me.Label3.Text = temp
        Me.s2eIP.HeaderText = temp
        ' 端口 label2,label4,s2ePort.HeaderText
        temp = lngres.GetNodeValue("NetSetForm", "Label2")
        If temp = "" Then
            temp = "端口:"
            lngres.AppendNode("NetSetForm", "Label2", temp)
            lngres.Save()
        End If
        Me.Label2.Text = temp
        Me.Label4.Text = temp
        Me.s2ePort.HeaderText = temp
        ' "删除" btnDel.Text
        temp = lngres.GetNodeValue("UserForm", "BtnDel")
        If temp = "" Then
            temp = "删除"
            lngres.AppendNode("UserForm", "BtnDel", temp)
            lngres.Save()
        End If
        Me.btnDel.Text = temp
        ' btnAdd.Text = "添加"
        temp = lngres.GetNodeValue("UserForm", "BtnAdd")
        If temp = "" Then
            temp = "添加"
            lngres.AppendNode("UserForm", "BtnAdd", temp)
            lngres.Save()
        End If
        Me.btnAdd.Text = temp
        ' "保存" btnSaveXml.Text
        temp = lngres.GetNodeValue("UserForm", "Save")
        If temp = "" Then
            temp = "保存"
            lngres.AppendNode("UserForm", "Save", temp)
            lngres.Save()
        End If
        Me.btnSaveXml.Text = temp
        ' ”修改“ btnUpdate.Text
        temp = lngres.GetNodeValue("UserForm", "BtnUpDate")
        If temp = "" Then
            temp = "修改"
            lngres.AppendNode("UserForm", "BtnUpDate", temp)
            lngres.Save()
        End If
        Me.btnUpdate.Text = temp
        ' 刷新 btnFresh
        temp = lngres.GetNodeValue("UserForm", "BtnFresh")
        If temp = "" Then
            temp = "刷新"
            lngres.AppendNode("UserForm", "BtnFresh", temp)
            lngres.Save()
        End If
        Me.btnFresh.Text = temp

        lngres = Nothing
    End Sub

    ''' <summary>
    ''' Rejects an IP already shown in grid column 1. Add and update are disabled first, so they
    ''' stay disabled even when a duplicate is refused, until the next successful connect.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim i As Integer
        btnAdd.Enabled = False
        btnUpdate.Enabled = False
        For i = 0 To DataGrid.Rows.Count - 1 Step 1
            If DataGrid.Rows(i).Cells(1).Value = txtIP.Text Then
                MsgBox(m_ErrReName, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next
        SyncLock m_devLock
            ReDim Preserve m_netDevs(m_netDevs.Length)
            m_netDevs(m_netDevs.Length - 1).IpAddr = txtIP.Text
            m_netDevs(m_netDevs.Length - 1).Port = txtPort.Text
            m_netDevs(m_netDevs.Length - 1).App_Devs = New Device() {}
        End SyncLock

        btnSaveXml.Enabled = True
        ' Redraws the grid from the array, so the new entry appears with the next row number.
        btnFresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Only the first selected row is edited. Its column 0 number minus one is the array index (a
    ''' row showing "3" edits m_netDevs(2)). The duplicate check skips that row itself.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim i As Integer
        Dim j As Integer
        Dim nSel As Integer

        i = DataGrid.Rows.Count
        btnAdd.Enabled = False
        btnUpdate.Enabled = False
        For i = 0 To DataGrid.Rows.Count - 1 Step 1
            If DataGrid.Rows(i).Selected Then
                nSel = Val(DataGrid.Rows(i).Cells(0).Value) - 1
                For j = 0 To DataGrid.Rows.Count - 1 Step 1
                    If j <> i AndAlso DataGrid.Rows(j).Cells(1).Value = txtIP.Text Then
                        MsgBox(m_ErrReName, MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                Next
                SyncLock m_devLock
                    m_netDevs(nSel).IpAddr = txtIP.Text
                    m_netDevs(nSel).Port = txtPort.Text
                End SyncLock

                btnSaveXml.Enabled = True
                btnFresh_Click(sender, e)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Asks for confirmation with the button caption, "? " and the IP. It then removes the entry by
    ''' copying the last element into its slot and shrinking the array by one.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Dim i As Integer
        Dim nCurrRow As Integer
        Dim str As String

        i = DataGrid.Rows.Count
        For i = 0 To DataGrid.Rows.Count - 1 Step 1
            If DataGrid.Rows(i).Selected Then
                str = btnDel.Text + "? " + DataGrid.Rows(i).Cells(1).Value
                If MessageBox.Show(str, Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    nCurrRow = Val(DataGrid.Rows(i).Cells(0).Value) - 1
                    SyncLock m_devLock
                        ' Example: with four entries, deleting index 1 copies element 3 into slot
                        ' 1 and shrinks the array to three, so order changes and the refresh
                        ' renumbers the rows. Deleting the only entry leaves an empty array.
                        m_netDevs(nCurrRow) = m_netDevs(m_netDevs.Length - 1)
                        ReDim Preserve m_netDevs(m_netDevs.Length - 2)
                    End SyncLock
                    btnSaveXml.Enabled = True
                    btnFresh_Click(sender, e)
                End If
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Copies the selected row's IP and port into the manual fields. Add and update are disabled,
    ''' so a connect to that address is needed before they can be used again.
    ''' </summary>
    Private Sub DataGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid.MouseClick
        Dim i As Integer
        i = DataGrid.Rows.Count
        For i = 0 To DataGrid.Rows.Count - 1 Step 1
            If DataGrid.Rows(i).Selected Then
                txtIP.Text = DataGrid.Rows(i).Cells(1).Value
                txtPort.Text = DataGrid.Rows(i).Cells(2).Value
                btnAdd.Enabled = False
                btnUpdate.Enabled = False
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Rebuilds every row from m_netDevs: column 0 gets j+1, column 1 the IP and column 2 the port.
    ''' This keeps the row numbers that the update and delete handlers turn back into array indices.
    ''' </summary>
    Private Sub btnFresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFresh.Click
        Dim j As Integer
        DataGrid.Rows.Clear()
        For j = 0 To m_netDevs.Length - 1 Step 1
            DataGrid.Rows.Add()
            DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(0).Name).Value = (j + 1).ToString
            DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(1).Name).Value = m_netDevs(j).IpAddr
            DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(2).Name).Value = m_netDevs(j).Port
        Next
    End Sub

    ''' <summary>
    ''' Writes the whole array through sysSetNetDevs, then closes the dialog with an OK result.
    ''' </summary>
    Private Sub btnSaveXml_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveXml.Click
        btnSaveXml.Enabled = False
        sysSetNetDevs(m_netDevs)
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
End Class
