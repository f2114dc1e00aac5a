''' <summary>
''' Lets the user build the list of slave devices attached to each serial and network access point,
''' then saves that list and restarts the application. The form edits its own copies, m_comDevs and
''' m_netDevs, which are loaded at Load. Each edit sets m_isChanged and calls Dev2TreeView, which
''' rebuilds the tree and the grid from those arrays. A grid click stores the chosen access point
''' and device index in the Tag of BtnDel and BtnChang, and Btnaddress_Click and BtnDel_Click read
''' them back. The cmbComm index is the shared key: serial entries come first, and indices from 2 up
''' address m_netDevs at index minus 2.
''' </summary>
Public Class DevicesNetForm
    ''' <summary>
    ''' Captions and messages such as this one are replaced in Language by the resource text, and
    ''' that text's built-in default can differ from this initializer.
    ''' </summary>
    Private m_strNeedRestart As String = "系统需要重新启动"
    ''' <summary>
    ''' Set by each add, change, delete, scan or network setup. It is cleared at the start of a
    ''' save, so the Close calls made from the save do not trigger the FormClosing prompt again.
    ''' </summary>
    Private m_isChanged As Boolean = False
    Private m_strIP As String
    Private m_strPort As String
    Private m_strAddr As String
    Private m_strModel As String
    Private m_strSerName As String = "串口通讯"
    Private m_strUnknown As String = "未知参数"
    Private m_strAddrReply As String = "子机地址冲突，请选择其他地址。"
    ''' <summary>
    ''' Working copy of the serial access points and their devices. It is filled at Load by
    ''' sysGetComDevs and written back only by btn_save_Click; the live port objects come from
    ''' m_serDevs at the same index.
    ''' </summary>
    Private m_comDevs() As StructSerDev
    ''' <summary>
    ''' Working copy of the network access points (IpAddr, Port, App_Devs). It is filled at Load and
    ''' after the network dialog, and written back by sysSetNetDevs on save.
    ''' </summary>
    Private m_netDevs() As StructS2eDev

    Private Sub btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click
        ' With nothing changed, saving only closes the form.
        If m_isChanged = True Then
            Dim i As Integer = 0

            ' Cleared before anything else so that Me.Close below, which raises FormClosing, finds
            ' no pending change and does not ask to save again.
            m_isChanged = False

            ' 删除未知设备
            DeleteUnknownDev()
            ' Unknown-model devices are removed just above, so they are not written back; both
            ' working arrays are then persisted.
            sysSetNetDevs(m_netDevs)
            sysSetComDevs(m_comDevs)
            ' Each open live serial port is closed before the live sets are reloaded by
            ' sysGetNetDevs and sysGetComDevs with True.
            For i = 0 To m_serDevs.Length - 1
                If m_serDevs(i).appCom.IsOpen = True Then
                    m_serDevs(i).appCom.Close()
                End If
            Next
            sysGetNetDevs(m_s2eDevs, True)
            sysGetComDevs(m_serDevs, True)
            ' The polling dialog runs only when the grid shows at least one device, and it opens
            ' with its timer already enabled.
            If DataGrid.Rows.Count > 0 Then
                Dim ff As New PollingForm()
                ff.TimerAuto.Enabled = True
                ff.ShowDialog()
            End If
            ' With an empty Tag, the ports are closed again, the restart message is shown,
            ' IsAutoCloseForm is set and the application restarts; any other Tag only closes the
            ' form.
            If Me.Tag = "" Then
                For i = 0 To m_serDevs.Length - 1
                    If m_serDevs(i).appCom.IsOpen Then
                        m_serDevs(i).appCom.Close()
                    End If
                Next
                MsgBox(m_strNeedRestart)
                IsAutoCloseForm = True
                Application.Restart()
                ' Under Mono, Restart called from this modal dialog starts the new process but leaves
                ' this one's outer message loop running, so the old process ends here.
                End
            Else
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub DevicesNetForm_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing with unsaved edits offers to save. Yes runs the full save path, including the
        ' possible restart; No lets the form close without writing anything back.
        If m_isChanged Then
            If MsgBox("设备已改变，是否保存？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                btn_save_Click(sender, e)
            End If
        End If
    End Sub
    '初始化接入点
    Private Sub initComm()
        ' Rebuilds the access-point combo. The order must match the commcount in Dev2TreeView and
        ' the x < 2 / x - 2 split in Btnaddress_Click: serial entries come first, numbered from 1,
        ' then one "IP: port" entry per network point. Example: two serial ports and one S2E point
        ' give indices 0, 1 and 2, and index 2 maps to m_netDevs(0).
        Dim i As Integer
        cmbComm.Items.Clear()
        ' 初始化接入点
        If m_comDevs Is Nothing = False Then

            ' Serial entries are counted from m_serDevs, the live set. An entry shows the port's
            ' name, baud rate and parity only while that port is open; a closed port shows the
            ' unknown-parameter text.
            For i = 0 To m_serDevs.Length - 1
                If m_serDevs(i).appCom.IsOpen Then
                    cmbComm.Items.Add(m_strSerName & (i + 1).ToString & _
                                  "(" & m_serDevs(i).appCom.PortName & ", " & _
                                  m_serDevs(i).appCom.BaudRate.ToString & _
                                  ", " & m_serDevs(i).appCom.Parity.ToString & ")")
                Else
                    cmbComm.Items.Add(m_strSerName & (i + 1).ToString & " (" & m_strUnknown & ")")
                End If
            Next

        End If
        For i = 0 To m_netDevs.Length - 1
            cmbComm.Items.Add(m_netDevs(i).IpAddr & ": " & m_netDevs(i).Port.ToString)
        Next
    End Sub

    Private Sub DevicesNetForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Language runs first so that m_strSerName, m_strUnknown and the other texts are set
        ' before initComm and Dev2TreeView use them.
        Language()

        '禁止组合框1
        GroupBox1.Enabled = False
        ' "a" puts Btnaddress in add mode until a change is requested.
        Btnaddress.Tag = "a"
        CmbID.Items.Clear()
        ' 初始化设备地址
        Dim i As Integer = 1
        ' Addresses 1 to 255 are listed in order, so a combo index is the address minus one;
        ' Btnaddress_Click and DataGrid_MouseClick rely on this.
        While i <= 255
            CmbID.Items.Add(i.ToString)
            i += 1
        End While

        '初始化串口列表，用于设置
        sysGetComDevs(m_comDevs, False)
        '初始化网络列表
        sysGetNetDevs(m_netDevs, False)

        ' The working arrays loaded just above with the flag False are what every later edit on
        ' this form changes.
        initComm()

        Dev2TreeView()
    End Sub
    ''' <summary>
    ''' Rebuilds both views from the working arrays. In the tree, root node 0 gets one node per
    ''' serial point (tag = its index, tooltip = port name) and one "S2E" node per network point.
    ''' Each of these has a child per device, tagged with that device's index in App_Devs. In the
    ''' grid, each device gets a row whose columns 4 and 5 hold the 1-based access-point number and
    ''' the device index, which DataGrid_MouseClick reads back.
    ''' </summary>
    Private Sub Dev2TreeView()
        Dim tpara As String = ""
        Dim i As Integer, j As Integer
        Dim commcount As Integer = 0
        Dim nd1 As TreeNode, nd2 As TreeNode, nd3 As TreeNode
        Dim dev As Device

        '清空节点
        TreeView1.Nodes(0).Nodes.Clear()

        For i = 0 To m_comDevs.Length - 1
            nd1 = New TreeNode
            nd1.Text = m_strSerName & (i + 1).ToString
            nd1.ToolTipText = m_comDevs(i).appCom.PortName
            nd1.Tag = i
            If m_comDevs(i).App_Devs IsNot Nothing Then
                For j = 0 To m_comDevs(i).App_Devs.Length - 1
                    nd2 = New TreeNode
                    dev = m_comDevs(i).App_Devs(j)
                    nd2.Text = dev.Model.ToString
                    ' Chr(10) & Chr(13) splits the tooltip into a model line and an address line.
                    nd2.ToolTipText = m_strModel & dev.Model.ToString & Chr(10) & Chr(13) & m_strAddr & dev.ID.ToString
                    nd2.Tag = j
                    nd2.StateImageIndex = 2
                    dev = Nothing
                    nd1.Nodes.Add(nd2)
                Next
            End If

            TreeView1.Nodes(0).Nodes.Add(nd1)
        Next
        ' Network points appear as "S2E" nodes with state image 1 and the IP and port in the
        ' tooltip; devices under either kind of node use image 2.
        For i = 0 To m_netDevs.Length - 1
            Dim nds As TreeNode
            nds = New TreeNode
            nds.Text = "S2E"
            nds.ToolTipText = m_strIP & m_netDevs(i).IpAddr & Chr(10) & Chr(13) & m_strPort & m_netDevs(i).Port.ToString
            nds.Tag = i
            nds.StateImageIndex = 1
            If m_netDevs(i).App_Devs IsNot Nothing Then
                For j = 0 To m_netDevs(i).App_Devs.Length - 1
                    nd3 = New TreeNode
                    dev = m_netDevs(i).App_Devs(j)
                    nd3.Text = dev.Model.ToString
                    nd3.ToolTipText = m_strModel & dev.Model.ToString & Chr(10) & Chr(13) & m_strAddr & dev.ID.ToString
                    nd3.Tag = j
                    nd3.StateImageIndex = 2
                    dev = Nothing
                    nds.Nodes.Add(nd3)
                Next
            End If

            TreeView1.Nodes(0).Nodes.Add(nds)
        Next
        TreeView1.Nodes(0).Expand()

        ' Rows are rebuilt from scratch, so any grid selection is lost; for that reason the Change
        ' and Delete buttons are disabled at the end.
        DataGrid.Rows.Clear()
        For i = 0 To m_comDevs.Length - 1
            Dim comm As ComDev
            ' commcount is increased before a point whose App_Devs is Nothing is skipped, so
            ' column 4 matches the cmbComm entry number.
            ' commcount is 1-based, so DataGrid_MouseClick subtracts 1 to get the cmbComm index.
            commcount = commcount + 1
            If m_comDevs(i).App_Devs Is Nothing Then Continue For
            ' Port parameters come from the live port in m_serDevs at the same index. They are
            ' formatted as name, baud, parity, data bits and stop bits only while that port is
            ' open.
            comm = m_serDevs(i).appCom
            If comm.IsOpen Then
                tpara = comm.PortName
                tpara = tpara & "," & comm.BaudRate.ToString
                tpara = tpara & "," & comm.Parity.ToString
                tpara = tpara & "," & comm.DataBits.ToString
                tpara = tpara & "," & comm.StopBits.ToString
            Else
                tpara = m_strUnknown
            End If
            comm = Nothing
            For j = 0 To m_comDevs(i).App_Devs.Length - 1
                Dim rowDev As Device = m_comDevs(i).App_Devs(j)
                DataGrid.Rows.Add()
                DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(0).Name).Value = rowDev.ID.ToString
                DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(1).Name).Value = rowDev.Model.ToString
                DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(2).Name).Value = tpara
                DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(3).Name).Value = "Modbus RTU"
                DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(4).Name).Value = commcount.ToString
                DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(5).Name).Value = j.ToString
                rowDev = Nothing
            Next
        Next
        ' Network points continue the same count after the serial ones. With two serial points,
        ' the first network point gets 3, which is cmbComm index 2.
        For i = 0 To m_netDevs.Length - 1
            commcount = commcount + 1
            If m_netDevs(i).App_Devs Is Nothing Then Continue For
            For j = 0 To m_netDevs(i).App_Devs.Length - 1
                Dim rowDev As Device = m_netDevs(i).App_Devs(j)
                DataGrid.Rows.Add()
                DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(0).Name).Value = rowDev.ID.ToString
                DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(1).Name).Value = rowDev.Model.ToString
                ' For network rows, the connection column shows "IP,port".
                DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(2).Name).Value = m_netDevs(i).IpAddr & "," & m_netDevs(i).Port
                DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(3).Name).Value = "Modbus TCP"
                DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(4).Name).Value = commcount.ToString
                DataGrid.Rows(DataGrid.Rows.Count - 1).Cells(DataGrid.Columns(5).Name).Value = j.ToString
                rowDev = Nothing
            Next
        Next

        BtnDel.Enabled = False
        BtnChang.Enabled = False
    End Sub
    '轮询
    Private Sub btn_lunxun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lx As New PollingForm
        lx.TimerAuto.Enabled = True
        lx.ShowDialog()
        m_isChanged = True
    End Sub

    ''' <summary>
    ''' Loads each caption from App_LngRes by section and key. When a key is missing, the built-in
    ''' default is used, appended to the resource under the same key and saved at once, so the next
    ''' start finds it.
    ''' </summary>
    Private Sub Language()
        Dim str As String = ""
        With App_LngRes
            str = .GetNodeValue("DevicesForm")
            If str = "" Then
                str = "设备管理"
                .AppendNode("DevicesForm", str)
                .Save()
            End If
            Text = str

            str = App_LngRes.GetNodeValue("NetSetForm", "Label1")
            If str = "" Then
                str = "IP地址:"
                .AppendNode("NetSetForm", "Label1", str)
                .Save()
            End If
            ' m_strIP and m_strPort prefix the S2E tooltips in Dev2TreeView.
            m_strIP = str

            str = App_LngRes.GetNodeValue("NetSetForm", "Label2")
            If str = "" Then
                str = "端口:"
                .AppendNode("NetSetForm", "Label2", str)
                .Save()
            End If
            m_strPort = str
            '------------------------
            '“未知参数"

            str = App_LngRes.GetNodeValue("DevicesForm", "SerUnkown")
            If str = "" Then
                str = "未知参数"
                .AppendNode("DevicesForm", "SerUnkown", str)
                .Save()
            End If
            ' m_strUnknown is shown for closed serial ports in the combo and the grid.
            m_strUnknown = str

            '----------------------
            '"设备参数"
            str = App_LngRes.GetNodeValue("DevicesForm", "GroupBox1")
            If str = "" Then
                str = "设备参数"
                .AppendNode("DevicesForm", "GroupBox1", str)
                .Save()
            End If
            GroupBox1.Text = str
            ' parm is the grid column that holds the link parameters.
            parm.HeaderText = str
            '----------------------
            '"设备信息"
            str = App_LngRes.GetNodeValue("DevicesForm", "GroupBox2")
            If str = "" Then
                str = "设备信息"
                .AppendNode("DevicesForm", "GroupBox2", str)
                .Save()
            End If
            GroupBox2.Text = str
            '----------------------
            '"设备地址"
            str = App_LngRes.GetNodeValue("DevicesForm", "Label3")
            If str = "" Then
                str = "设备地址"
                .AppendNode("DevicesForm", "Label3", str)
                .Save()
            End If
            Label3.Text = str
            '-------------------------
            '"保存"
            str = App_LngRes.GetNodeValue("UserForm", "Save")
            If str = "" Then
                str = "保存"
                .AppendNode("UserForm", "Save", str)
                .Save()
            End If
            btn_save.Text = str
            '"刷新"
            str = App_LngRes.GetNodeValue("UserForm", "BtnFresh")
            If str = "" Then
                str = "刷新"
                .AppendNode("UserForm", "BtnFresh", str)
                .Save()
            End If
            ' btnComset.Text is assigned again further down from the tsmS key, which replaces this
            ' value.
            btnComset.Text = str


            '"通讯端口":
            str = .GetNodeValue("DevicesForm", "Label4")
            If str = "" Then
                str = "通讯端口"
                .AppendNode("DevicesForm", "Label4", str)
                .Save()
            End If
            ' Used as the prefix for the numbered serial entries in the combo and the tree.
            m_strSerName = str

            '-----------------
            '"添加设备"
            str = .GetNodeValue("DevicesForm", "BtnAdd")
            If str = "" Then
                str = "添加设备"
                .AppendNode("DevicesForm", "BtnAdd", str)
                .Save()
            End If
            BtnAdd.Text = str

            '" 修改参数"
            str = .GetNodeValue("DevicesForm", "BtnChang")
            If str = "" Then
                str = "修改参数"
                .AppendNode("DevicesForm", "BtnChang", str)
                .Save()
            End If
            BtnChang.Text = str

            '"删除设备"
            str = .GetNodeValue("DevicesForm", "BtnDel")
            If str = "" Then
                str = "删除设备"
                .AppendNode("DevicesForm", "BtnDel", str)
                .Save()
            End If
            BtnDel.Text = str

            '"取消
            str = .GetNodeValue("DevicesForm", "BtnCancel")
            If str = "" Then
                str = "取消"
                .AppendNode("DevicesForm", "BtnCancel", str)
                .Save()
            End If
            BtnCancel.Text = str

            '"扫描设备"
            str = .GetNodeValue("DevicesForm", "BtnScan")
            If str = "" Then
                str = "扫描设备"
                .AppendNode("DevicesForm", "BtnScan", str)
                .Save()
            End If
            BtnScan.Text = str

            str = .GetNodeValue("MainWindow", "tsmNet")
            If str = "" Then
                str = "网络"
                .AppendNode("MainWindow", "tsmNet", str)
                .Save()
            End If
            btnNetset.Text = str

            str = .GetNodeValue("MainWindow", "tsmS")
            If str = "" Then
                str = "串口"
                .AppendNode("MainWindow", "tsmS", str)
                .Save()
            End If
            btnComset.Text = str
            '----------------------
            '设备地址
            str = .GetNodeValue("DevicesForm", "Label3")
            If str = "" Then
                str = "设备地址:"
                .AppendNode("DevicesForm", "Label3", str)
                .Save()
            End If
            ' The same Label3 key as above is read again. A space is appended so the text can
            ' precede the address in tooltips, and the bare text heads the s2eID column.
            m_strAddr = str & " "
            '----------------------
            'id
            s2eID.HeaderText = str
            '----------------------
            '设备地址冲突
            str = App_LngRes.GetNodeValue("DevicesForm", "AddrReply")
            If str = "" Then
                str = "子机地址冲突，请选择其他地址。"
                .AppendNode("DevicesForm", "AddrReply", str)
                .Save()
            End If
            ' Shown when a new or changed address is already used by any device.
            m_strAddrReply = str
            '设备类型
            str = App_LngRes.GetNodeValue("DevicesForm", "DataGrid2")
            If str = "" Then
                str = "设备类型:"
                .AppendNode("DevicesForm", "DataGrid2", str)
                .Save()
            End If
            ' Prefixes the model in tooltips; the bare text heads the Model column.
            m_strModel = str & " "
            'model
            Model.HeaderText = str
            '提醒：添加设备，扫描设备，删除设备,保存有效，系统必须重启！
            str = App_LngRes.GetNodeValue("DevicesForm", "Label6")
            If str = "" Then
                str = "提醒：添加设备，扫描设备，删除设备,保存有效，系统必须重启！"
                .AppendNode("DevicesForm", "Label6", str)
                .Save()
            End If
            Label6.Text = str
            '系统重新启动
            str = App_LngRes.GetNodeValue("DevicesForm", "NeedRestart")
            If str = "" Then
                str = "软件需重启!"
                .AppendNode("DevicesForm", "NeedRestart", str)
                .Save()
            End If
            ' Shown just before Application.Restart in btn_save_Click.
            m_strNeedRestart = str
            'Btnaddress
            str = App_LngRes.GetNodeValue("DevicesForm", "BtnAddress")
            If str = "" Then
                str = "添加"
                .AppendNode("DevicesForm", "BtnAddress", str)
                .Save()
            End If
            Btnaddress.Text = str
            'label1
            str = App_LngRes.GetNodeValue("DevicesForm", "AccessPoint")
            If str = "" Then
                str = "接入点"
                .AppendNode("DevicesForm", "AccessPoint", str)
                .Save()
            End If
            Label1.Text = str
            'protocl
            str = App_LngRes.GetNodeValue("DevicesForm", "Protocol")
            If str = "" Then
                str = "通讯协议"
                .AppendNode("DevicesForm", "Protocol", str)
                .Save()
            End If
            protocl.HeaderText = str
        End With
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' Add mode: the combo is enabled so the device can go to any access point, and the Tag "a"
        ' tells Btnaddress_Click to append a device.
        GroupBox1.Enabled = True
        cmbComm.Enabled = True
        Btnaddress.Tag = "a"
    End Sub

    Private Sub BtnChang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChang.Click
        ' Change mode: the access point stays fixed to the one picked from the grid, and
        ' Btnaddress takes the device index that DataGrid_MouseClick stored in BtnChang.Tag.
        GroupBox1.Enabled = True
        cmbComm.Enabled = False
        Btnaddress.Tag = BtnChang.Tag
    End Sub
    'id 是否重复
    Private Function IsAddrUsed(ByVal addr As Integer) As Boolean
        ' Returns True if any device on any serial or network point already has this address.
        ' Addresses therefore stay unique across the whole system, not just within one access
        ' point. Access points whose App_Devs is Nothing are skipped.
        Dim i As Integer
        Dim j As Integer
        For i = 0 To m_comDevs.Length - 1
            If m_comDevs(i).App_Devs Is Nothing Then Continue For
            For j = 0 To m_comDevs(i).App_Devs.Length - 1
                If m_comDevs(i).App_Devs(j).ID = addr Then
                    Return True
                End If
            Next
        Next
        For i = 0 To m_netDevs.Length - 1
            If m_netDevs(i).App_Devs Is Nothing Then Continue For
            For j = 0 To m_netDevs(i).App_Devs.Length - 1
                If m_netDevs(i).App_Devs(j).ID = addr Then
                    Return True
                End If
            Next
        Next
        Return False
    End Function
    'Btnaddress 添加按钮
    Private Sub Btnaddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnaddress.Click
        Dim x As Integer
        Dim ID As Integer
        ' x is the cmbComm index and ID the chosen address. With no address selected,
        ' SelectedIndex is -1, so ID is 0 and the click is ignored. The group box is disabled
        ' first, so even an ignored click leaves edit mode.
        x = cmbComm.SelectedIndex
        ID = CmbID.SelectedIndex + 1
        GroupBox1.Enabled = False
        If x = -1 Then Exit Sub
        If ID = 0 Then Exit Sub
        If Btnaddress.Tag.ToString = "a" Then
            '添加子机
            If IsAddrUsed(ID) Then
                MsgBox(m_strAddrReply)
                Exit Sub
            End If
            ' Indices 0 and 1 are treated as serial points in m_comDevs, and any higher index maps
            ' to m_netDevs(x - 2). Example: x = 3 targets m_netDevs(1).
            If x < 2 Then

                ' Grows App_Devs by one and fills the new last slot. A Nothing App_Devs is first
                ' made an empty array so .Length can be read.
                If m_comDevs(x).App_Devs Is Nothing Then ReDim m_comDevs(x).App_Devs(-1)
                ReDim Preserve m_comDevs(x).App_Devs(m_comDevs(x).App_Devs.Length)
                ' Only the new Device's ID is set here; BtnScan is what assigns Model.
                m_comDevs(x).App_Devs(m_comDevs(x).App_Devs.Length - 1) = New Device
                m_comDevs(x).App_Devs(m_comDevs(x).App_Devs.Length - 1).ID = ID
                m_isChanged = True
            Else
                If m_netDevs(x - 2).App_Devs Is Nothing Then ReDim m_netDevs(x - 2).App_Devs(-1)
                ReDim Preserve m_netDevs(x - 2).App_Devs(m_netDevs(x - 2).App_Devs.Length)
                m_netDevs(x - 2).App_Devs(m_netDevs(x - 2).App_Devs.Length - 1) = New Device
                m_netDevs(x - 2).App_Devs(m_netDevs(x - 2).App_Devs.Length - 1).ID = ID
                m_isChanged = True
            End If
        Else
            '修改子机ID
            Dim devIndex As Integer = Val(Btnaddress.Tag.ToString)
            Dim oldID As Integer = 1

            ' The device's own ID is zeroed during the check so that it does not clash with
            ' itself; since addresses start at 1, 0 never matches. Changing 5 to 5 succeeds.
            ' Changing 5 to 7 fails if another device uses 7, and then the old ID is put back.
            If x < 2 Then
                oldID = m_comDevs(x).App_Devs(devIndex).ID
                m_comDevs(x).App_Devs(devIndex).ID = 0
                If IsAddrUsed(ID) Then
                    m_comDevs(x).App_Devs(devIndex).ID = oldID
                    MsgBox(m_strAddrReply)
                Else
                    m_comDevs(x).App_Devs(devIndex).ID = ID
                    m_isChanged = True
                End If
            Else
                oldID = m_netDevs(x - 2).App_Devs(devIndex).ID
                m_netDevs(x - 2).App_Devs(devIndex).ID = 0
                If IsAddrUsed(ID) Then
                    m_netDevs(x - 2).App_Devs(devIndex).ID = oldID
                    MsgBox(m_strAddrReply)
                Else
                    m_netDevs(x - 2).App_Devs(devIndex).ID = ID
                    m_isChanged = True
                End If
            End If
        End If
        ' Reached after a change, a refused change or an add; add-mode conflicts exit earlier
        ' without a redraw.
        Dev2TreeView()
    End Sub
    'Btncancel 取消按钮
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Leaves edit mode without touching the arrays.
        GroupBox1.Enabled = False
    End Sub
    'btndel删除按钮
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        ' x is the 0-based access-point index and y the device index, both stored by
        ' DataGrid_MouseClick; this button is enabled only after such a click.
        Dim x As Integer = Val(BtnDel.Tag.ToString)
        Dim y As Integer = Val(BtnChang.Tag.ToString)

        ' The last device is copied into the deleted slot and the array shrinks by one, so device
        ' order changes. Example: [A, B, C] with y = 0 becomes [C, B]. Deleting the only device
        ' leaves an empty array rather than Nothing.
        If x < 2 Then
            m_comDevs(x).App_Devs(y) = m_comDevs(x).App_Devs(m_comDevs(x).App_Devs.Length - 1)
            ReDim Preserve m_comDevs(x).App_Devs(m_comDevs(x).App_Devs.Length - 2)
        Else
            m_netDevs(x - 2).App_Devs(y) = m_netDevs(x - 2).App_Devs(m_netDevs(x - 2).App_Devs.Length - 1)
            ReDim Preserve m_netDevs(x - 2).App_Devs(m_netDevs(x - 2).App_Devs.Length - 2)
        End If
        m_isChanged = True
        Dev2TreeView()
    End Sub
    'Datagrid表格
    Private Sub DataGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid.MouseClick
        Dim i As Integer
        i = DataGrid.Rows.Count
        Dim j As Integer
        ' Finds the first selected row and loads its address, access point and device index into
        ' the combos and into the Tag fields that BtnChang_Click, Btnaddress_Click and
        ' BtnDel_Click read.
        For j = 0 To DataGrid.Rows.Count - 1
            If DataGrid.Rows(j).Selected = True Then
                Dim id As Integer = Val(DataGrid.Rows(j).Cells(0).Value.ToString)
                Dim typ As Integer = Val(DataGrid.Rows(j).Cells(4).Value.ToString)
                ' Address n is combo index n - 1. Column 4 holds the 1-based access-point number,
                ' so typ - 1 is the cmbComm index.
                CmbID.SelectedIndex = id - 1
                cmbComm.SelectedIndex = typ - 1

                ' BtnChang.Tag keeps the device's index inside App_Devs (column 5), and BtnDel.Tag
                ' keeps the 0-based access-point index.
                BtnChang.Tag = DataGrid.Rows(j).Cells(5).Value.ToString
                BtnDel.Tag = (typ - 1).ToString
                BtnDel.Enabled = True
                BtnChang.Enabled = True
                Exit For
            End If
        Next
    End Sub
    '自动扫描
    Private Sub BtnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnScan.Click
        Dim i As Integer, j As Integer
        Dim adev As DevLU
        Dim model As DevLU.EnumDev
        Dim tableOk As Boolean
        Dim companyCode As Integer
        Dim modelType As Integer
        Dim tmp As Integer
        ' Probes each listed device and records its model. The button stays disabled and a wait
        ' cursor is shown for the whole scan; the progress bar advances once per probed device,
        ' capped at the grid's row count.
        BtnScan.Enabled = False
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = DataGrid.Rows.Count
        Me.Cursor = Cursors.WaitCursor

        '串口
        For i = 0 To m_serDevs.Length - 1
            ' One DevLU is made per serial point. It is created before the empty-list check, so a
            ' point with no devices is skipped without any probe.
            adev = New DevLU(m_serDevs(i).appCom, 1)
            If m_comDevs(i).App_Devs Is Nothing Then Continue For
            For j = 0 To m_comDevs(i).App_Devs.Length - 1
                adev.IsNetComm = False
                adev.SubAddr = m_comDevs(i).App_Devs(j).ID
                ' The model is reset first, so a device that answers neither handshake stays
                ' Unknown and DeleteUnknownDev removes it.
                m_comDevs(i).App_Devs(j).Model = DevLU.EnumDev.Unknown
                ' The wait time falls as the baud rate rises: 1200 gives 2000, 2400 gives 1500,
                ' 4800 gives 1000, and any other rate gives 800.
                tmp = m_serDevs(i).appCom.BaudRate
                If tmp = 1200 Then
                    adev.Sleep_Time = 2000
                ElseIf tmp = 2400 Then
                    adev.Sleep_Time = 1500
                ElseIf tmp = 4800 Then
                    adev.Sleep_Time = 1000
                Else
                    adev.Sleep_Time = 800
                End If
                ' Handshake is called with 17 and then with 3. VB's Or evaluates both sides, so
                ' both calls run each time. On success, the model is stored and the parameter,
                ' value and alarm tables for that address are created in App_DB.
                If adev.Handshake(17, companyCode, modelType, model) _
                    Or adev.Handshake(3, companyCode, modelType, model) Then
                    m_comDevs(i).App_Devs(j).Model = model
                    ' modelType 64 marks a device as a 64-channel model.
                    If modelType = 64 Then
                        m_comDevs(i).App_Devs(j).m_Is64CH = True
                    End If
                    CreateDevParaTable(App_DB, m_comDevs(i).App_Devs(j).ID, model, tableOk)
                    CreateDevValueTable(App_DB, m_comDevs(i).App_Devs(j).ID, model, tableOk, True)
                    CreateDevAlmTable(App_DB, m_comDevs(i).App_Devs(j).ID, model, tableOk)
                End If
                If ProgressBar1.Value < ProgressBar1.Maximum Then
                    ProgressBar1.Value += 1
                End If
                sysDoEvents(10)
            Next
        Next

        '网络
        For i = 0 To m_netDevs.Length - 1
            ' The shared App_netComm is disconnected and repointed at each network point before a
            ' new DevLU is bound to it.
            App_netComm.DisConnetcion()
            App_netComm.IPAddr = m_netDevs(i).IpAddr
            App_netComm.Port = m_netDevs(i).Port
            adev = New DevLU(App_netComm, 1)
            adev.IsNetComm = True
            ' If the connection fails, that point's devices are not reset to Unknown and not
            ' counted on the progress bar. They keep their previous model, and only those already
            ' Unknown are removed afterwards.
            If App_netComm.Connection Then
                If m_netDevs(i).App_Devs Is Nothing Then Continue For
                For j = 0 To m_netDevs(i).App_Devs.Length - 1
                    adev.SubAddr = m_netDevs(i).App_Devs(j).ID
                    m_netDevs(i).App_Devs(j).Model = DevLU.EnumDev.Unknown
                    If adev.Handshake(17, companyCode, modelType, model) _
                        Or adev.Handshake(3, companyCode, modelType, model) Then
                        m_netDevs(i).App_Devs(j).Model = model
                        If modelType = 64 Then
                            m_netDevs(i).App_Devs(j).m_Is64CH = True
                        End If
                        CreateDevParaTable(App_DB, m_netDevs(i).App_Devs(j).ID, model, tableOk)
                        CreateDevValueTable(App_DB, m_netDevs(i).App_Devs(j).ID, model, tableOk, True)
                        CreateDevAlmTable(App_DB, m_netDevs(i).App_Devs(j).ID, model, tableOk)
                    End If
                    If ProgressBar1.Value < ProgressBar1.Maximum Then
                        ProgressBar1.Value += 1
                    End If
                    sysDoEvents(10)
                Next
            End If
        Next

        ' The scan always counts as a change, and devices still Unknown are removed before the
        ' views are rebuilt.
        m_isChanged = True
        ' 删除未知设备
        DeleteUnknownDev()
        Dev2TreeView()
        Me.Cursor = Cursors.Default
        BtnScan.Enabled = True
        ProgressBar1.Visible = False
    End Sub
    '删除未知设备
    Private Sub DeleteUnknownDev()
        Dim i As Integer, j As Integer
        ' Removes each device whose Model is Unknown, using the same swap-with-last delete as
        ' BtnDel_Click. After each removal, i is decremented and the inner loop exits, so the same
        ' access point is scanned again from j = 0 over the shorter array. It moves on only when a
        ' full pass finds nothing. Example: [U, A, U] becomes [U, A], then [A].
        For i = 0 To m_netDevs.Length - 1
            If m_netDevs(i).App_Devs Is Nothing Then Continue For
            For j = 0 To m_netDevs(i).App_Devs.Length - 1
                With m_netDevs(i)
                    If .App_Devs(j).Model = DevLU.EnumDev.Unknown Then
                        .App_Devs(j) = .App_Devs(.App_Devs.Length - 1)
                        ReDim Preserve .App_Devs(.App_Devs.Length - 2)
                        ' Next adds 1 back, so the same point is rescanned; the outer bound stays
                        ' fixed because m_netDevs itself does not shrink.
                        i -= 1
                        Exit For
                    End If
                End With
            Next
        Next
        For i = 0 To m_comDevs.Length - 1
            If m_comDevs(i).App_Devs Is Nothing Then Continue For
            For j = 0 To m_comDevs(i).App_Devs.Length - 1
                With m_comDevs(i)
                    If .App_Devs(j).Model = DevLU.EnumDev.Unknown Then
                        .App_Devs(j) = .App_Devs(.App_Devs.Length - 1)
                        ReDim Preserve .App_Devs(.App_Devs.Length - 2)
                        i -= 1
                        Exit For
                    End If
                End With
            Next
        Next

    End Sub

    '网络设置按钮
    Private Sub btnNetset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNetset.Click

        ' On OK, sysGetNetDevs reloads m_netDevs, which replaces any unsaved device edits on
        ' network points. The combo and tree are then rebuilt and the form is marked changed.
        Dim ff As New NetSetFrm()
        If ff.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '初始化网络列表
            sysGetNetDevs(m_netDevs, False)
            initComm()
            Dev2TreeView()
            m_isChanged = True
        End If

    End Sub
    '串口设置按钮
    Private Sub btnComset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComset.Click
        ' ComForm is shown modally. Afterwards only the combo and the views are rebuilt; m_comDevs
        ' is not reloaded and m_isChanged is not set.
        ComForm.ShowDialog()
        initComm()
        Dev2TreeView()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ala As DevLU.EnumAlarm()
        ReDim ala(-1)
        '网络
        Dim daova As DevLU
        App_netComm.IPAddr = m_netDevs(0).IpAddr
        App_netComm.Port = m_netDevs(0).Port
        daova = New DevLU(App_netComm, 1)
        daova.IsNetComm = True
        If App_netComm.Connection Then
            daova.ReadChansAlarm(0, 32, ala)
        End If

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim P As DevLU.StructParam
        P.P0_CHANID = 0
        P.P1_ControlBoard = DevLU.EnumBoard.LU901
        P.P2_SignalType = ""

        P.P3_RecordInterval = 0

        P.P4_ProjUnit = ""

        P.P5_LowRang = 0

        P.p6_UpRang = 0

        P.p7_SettingValue = 0

        P.P8_ModifyValue = 0

        P.P9_PID1 = 0

        P.Pa_PID2 = 0

        P.Pb_RT = 0

        P.Pc_ComeAndGoValue = 0

        P.Pd_EleOutLowRang = 0

        P.Pe_EleOutUpRang = 0

        P.Pf_DAO = 0

        P.Pg_LowAlarm = 0

        P.Ph_UpAlarm = 0

        P.Pi_ConstModulusUint = 0

        P.Pj_ConstModulusOutPoint = 0

        P.Pk_ConstModulusAlarmPoint = 0

        P.Pm_ConstFlux = 0

        P.Pn_CutSmallInfo = 0

        P.Po_ShowUpRang = 0

        P.Pp_ShowDownRang = 0

        P.Pq_CompensateMode = 0

        P.Pr_AlarmType = 0

        P.Ps_InputMode = 0

        P.Pt_PositAndNeg = 0

        P.Pu_FilterModulus = 0

        P.Pv_ControlMode = 0

        P.R2_RationFilling = 0

        P.Pw_SettingAlarm = 0

        P.Px_ControlCyc = 0

        P.Py_ColdRedeem = 0

        P.Pz_OvershootControl = 0

        P.R1_50MOutMode = 0

        Dim olu As DevLU
        Dim ss() As Integer = {0}
        Dim param() As String = {""}
        Dim condtion() As Integer = {0, 0}
        Dim data() As Single = {0, 0, 0, 0}

        olu = New DevLU(m_serDevs(0).appCom, 1)
        olu.IsNetComm = False
        olu.ReadN3200ChansParam(0, P, param(0))

    End Sub

End Class
