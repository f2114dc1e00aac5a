''' <summary>
''' Lets the user view and edit the 200 program segments of one channel on a "960" device. Each
''' segment has a time value and a set value. SetProm must supply the device, channel and link mode
''' before the form loads. Load applies the localized texts and starts a timer, and the timer tick
''' builds the 200 segment rows. Two combo boxes pick a group of 20 segments and a segment within
''' it. The read button fills one group's controls from the device, and the set button writes the
''' selected segment's two values back.
''' </summary>
Public Class progSetupFrm

    ''' <summary>
    ''' Upper bound 199 gives 200 elements, indexed by absolute segment number; the label, time and
    ''' set arrays share that index.
    ''' </summary>
    Dim m_labSeg(199) As Label
    Dim m_setNum(199) As NumericUpDown
    Dim m_timeNum(199) As NumericUpDown
    Dim m_strSeg As String = "程序段"
    Dim m_strMin As String = "时间/分         设定值"
    ''' <summary>
    ''' -1 means no channel; the read and set handlers exit at once while it is negative.
    ''' </summary>
    Dim m_selectChan As Integer = -1
    Dim m_strOkMsg As String = "设置成功"
    Dim m_strErrMsg As String = "设置失败"
    Dim m_DevLU As DevLU
    Dim isNetComm As Boolean

    ''' <summary>
    ''' Call this before the form loads, because Load reads m_selectChan to build the channel label.
    ''' </summary>
    Public Sub SetProm(ByVal dev As DevLU, ByVal isNet As Boolean, ByVal chanIndex As Integer, ByVal devName As String)
        m_DevLU = dev
        isNetComm = isNet
        m_selectChan = chanIndex
        cmb960Meter.Text = devName
    End Sub
    ''' <summary>
    ''' Uses m_strMin and m_strSeg, so Language must run first. Each segment takes 40 (label) + 65+5
    ''' (time) + 65+10 (set) = 185 px, the same step used for the four header labels so columns line
    ''' up.
    ''' </summary>
    Private Sub initTabpage2()
        Dim i As Integer, j As Integer

        Dim tempLab As Label

        Dim W As Integer = 0, H As Integer = 5
        Dim ID As Integer = 0

        Dim X As Integer = 15, Y As Integer = 40


        For i = 0 To 3
            tempLab = New Label
            tempLab.Text = m_strMin
            tempLab.AutoSize = True
            tempLab.Location = New System.Drawing.Point(X, Y + 5)

            titlePanel.Controls.Add(tempLab)
            X += 185
        Next


        '从0开始，每行4段共200段
        For i = 0 To 49
            X = 0

            For j = 0 To 3
                ID = i * 4 + j
                ' Keeps ID inside the arrays; 50 rows of 4 give exactly indices 0 to 199.
                If ID > (m_setNum.Length - 1) Then Exit For

                '设置段号
                m_labSeg(ID) = New Label

                With m_labSeg(ID)
                    .Text = ID.ToString
                    .Location = New System.Drawing.Point(X, H)
                    .Width = 40
                    .TextAlign = System.Drawing.ContentAlignment.TopRight

                    X += .Width
                End With

                '每一段的数值与其时间
                '设置段对应的 时间值
                m_timeNum(ID) = New NumericUpDown
                With m_timeNum(ID)
                    .Maximum = 9999
                    .Minimum = -999
                    .Width = 65
                    .TextAlign = HorizontalAlignment.Center
                    .Location = New System.Drawing.Point(X, H)
                    X += .Width + 5
                End With

                '设置段对应的 值
                m_setNum(ID) = New NumericUpDown
                With m_setNum(ID)
                    .Maximum = 9999
                    .Minimum = -999
                    .Width = 65
                    .TextAlign = HorizontalAlignment.Center
                    .Location = New System.Drawing.Point(X, H)
                    X += .Width + 10
                End With


                segPanel.Controls.Add(m_labSeg(ID))
                segPanel.Controls.Add(m_setNum(ID))
                segPanel.Controls.Add(m_timeNum(ID))

            Next

            ' Rows are 30 px apart, with 10 px more after every fifth row; row 5 therefore starts
            ' at H = 5 + 5*30 + 10 = 165.
            If i Mod 5 = 4 Then
                H += 10
            End If

            H += 30

        Next

        cmb960SegGroup.Items.Clear()
        For i = 0 To 9
            ' One entry per block of 20 segments; i = 2 shows the range 40 - 59. The combo index
            ' times 20 is the group's first segment everywhere else in this form.
            cmb960SegGroup.Items.Add(m_strSeg & ": " & (i * 20).ToString & " - " & ((i + 1) * 20 - 1).ToString)
        Next
        ' Setting the index raises SelectedIndexChanged, which fills cmb960Seg for group 0.
        cmb960SegGroup.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Rebuilds the 20 segment entries for the chosen group. Setting index 0 then fires
    ''' cmb960Seg_SelectedIndexChanged, which highlights that group's first segment.
    ''' </summary>
    Private Sub cmb960SegGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb960SegGroup.SelectedIndexChanged
        Dim nGroup As Integer
        Dim i As Integer
        nGroup = cmb960SegGroup.SelectedIndex

        cmb960Seg.Items.Clear()
        For i = 0 To 19
            cmb960Seg.Items.Add(m_strSeg & ": " & (nGroup * 20 + i).ToString)
        Next

        cmb960Seg.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Reads the current group one segment per call. Each call returns two shorts, time then set
    ''' value, stored in ret at 2i and 2i+1. Progress and the wait cursor stay visible until the
    ''' copy step finishes.
    ''' </summary>
    Private Sub btn_readSegs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_readSegs.Click
        Dim i As Integer
        Dim nGroup As Integer
        Dim ret(39) As Short
        Dim tmpValue(1) As Short
        Dim nRead As Integer = 20

        If m_selectChan < 0 Then Exit Sub
        If isNetComm Then
            If Not App_netComm.Connection Then
                Exit Sub
            End If
        End If
        cmb960Seg.Focus()
        btn_readSegs.Enabled = False
        nGroup = cmb960SegGroup.SelectedIndex
        m_DevLU.Sleep_Time = 800

        Me.Cursor = Cursors.WaitCursor

        GroupBoxJindu.Width = titlePanel.Width - (GroupBoxJindu.Location.X * 2)

        ProgressBar1.Maximum = 20
        ProgressBar1.Value = 0

        labJindu.Text = ""
        GroupBoxJindu.Visible = True
        '每次最多读20个数据
        For i = 0 To 19
            ProgressBar1.Value += 1
            labJindu.Text = m_strSeg & " " & (nGroup * 20 + i).ToString & " / " & (nGroup * 20 + 19).ToString
            ' On success the pair is packed into ret; on failure nRead becomes the count read so
            ' far, so only earlier segments are copied.
            If m_DevLU.Read960ProSegment(m_selectChan, nGroup * 20 + i, 1, tmpValue) Then
                ret(i * 2) = tmpValue(0)
                ret(i * 2 + 1) = tmpValue(1)
            Else

                MsgBox("读取第" & (nGroup * 20 + i).ToString & "程序段时失败！", MsgBoxStyle.Exclamation, "出错了")
                ' After a failed read, the later entries of ret stay 0 and are not copied into
                ' the controls below.
                nRead = i
                Exit For
            End If
            ' Pauses between device calls while keeping the UI responsive so the progress bar
            ' repaints.
            Sys.sysDoEvents(1000)
        Next
        Try
            '根据实际情况更新其数值
            If ret.Length = 40 Then
                Dim n As Integer = 0
                ' Setting a NumericUpDown outside -999..9999 throws, which the Catch below reports
                ' instead of crashing. Example: group 2, i = 3 writes ret(6) and ret(7) into
                ' segment 43.
                For i = 0 To nRead - 1
                    m_timeNum(i + nGroup * 20).Value = ret(n)
                    n += 1
                    m_setNum(i + nGroup * 20).Value = ret(n)
                    n += 1
                Next
            End If
        Catch ex As Exception
            MsgBox("读到数据有错误，请重新读取。" & ex.Message, MsgBoxStyle.Exclamation, "出错了")
        End Try
        GroupBoxJindu.Visible = False
        btn_readSegs.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' For each text, reads the language resource node. If it is empty, uses the built-in default,
    ''' appends it as a new node and saves, so the resource file gains the entry for later editing.
    ''' </summary>
    Friend Sub Language()
        Dim strAppText As String = ""
        With App_LngRes
            '--- 设备类型
            strAppText = .GetNodeValue("ChannelForm", "Lbl1")
            If strAppText = "" Then
                strAppText = "设备类型"
                .AppendNode("ChannelForm", "Lbl1", strAppText)
                .Save()
            End If
            Label10.Text = strAppText

            '--- 读取参数
            strAppText = .GetNodeValue("ChannelForm", "Btn1")
            If strAppText = "" Then
                strAppText = "读取参数"
                .AppendNode("ChannelForm", "Btn1", strAppText)
                .Save()
            End If
            btn_readSegs.Text = strAppText

            '--- 修改参数
            strAppText = .GetNodeValue("ChannelForm", "Btn2")
            If strAppText = "" Then
                strAppText = "修改参数"
                .AppendNode("ChannelForm", "Btn2", strAppText)
                .Save()
            End If
            btn_setSeg.Text = strAppText

            '--- 程序段
            strAppText = .GetNodeValue("ChannelForm", "SegProg")
            If strAppText = "" Then
                strAppText = "程序段"
                .AppendNode("ChannelForm", "SegProg", strAppText)
                .Save()
            End If
            m_strSeg = strAppText
            ' The form title is the segment word prefixed with "960".
            Me.Text = "960" & strAppText

            '--- 段   时间/分         设定值
            strAppText = .GetNodeValue("ChannelForm", "MinSet")
            If strAppText = "" Then
                strAppText = "段   时间/分         设定值"
                .AppendNode("ChannelForm", "MinSet", strAppText)
                .Save()
            End If
            m_strMin = strAppText

            '--- 设置成功
            strAppText = .GetNodeValue("ClearFileForm", "SetSuccess")
            If strAppText = "" Then
                strAppText = "设置成功"
                .AppendNode("ClearFileForm", "SetSuccess", strAppText)
                .Save()
            End If
            m_strOkMsg = strAppText

            '--- 设置失败
            strAppText = .GetNodeValue("ClearFileForm", "SetErr")
            If strAppText = "" Then
                strAppText = "设置失败"
                .AppendNode("ClearFileForm", "SetErr", strAppText)
                .Save()
            End If
            m_strErrMsg = strAppText

        End With
    End Sub

    ''' <summary>
    ''' Writes only the currently selected segment, using the values now in its controls rather than
    ''' values read from the device.
    ''' </summary>
    Private Sub btn_setSeg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_setSeg.Click
        Dim segIndex As Integer
        '取出当前选择的通道号
        If m_selectChan < 0 Then Exit Sub
        If isNetComm Then
            If Not App_netComm.Connection Then
                Exit Sub
            End If
        End If
        cmb960Seg.Focus()
        btn_setSeg.Enabled = False
        ' The absolute segment index: group 3, item 5 gives 65.
        segIndex = cmb960SegGroup.SelectedIndex * 20 + cmb960Seg.SelectedIndex

        ' The set value is written first (flag False), and the time (flag True) only if that
        ' succeeds. Either failure shows the same error message. Control limits keep both values
        ' within Int16 range.
        If m_DevLU.Set960ProSegment(m_selectChan, segIndex, System.Convert.ToInt16(m_setNum(segIndex).Value), False) Then
            If m_DevLU.Set960ProSegment(m_selectChan, segIndex, System.Convert.ToInt16(m_timeNum(segIndex).Value), True) Then
                MsgBox(m_strOkMsg, MsgBoxStyle.Information)
            Else
                MsgBox(m_strErrMsg, MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox(m_strErrMsg, MsgBoxStyle.Exclamation)
        End If
        btn_setSeg.Enabled = True
    End Sub

    ''' <summary>
    ''' Brings the chosen segment's time control into focus and turns it red for the
    ''' sysDoEvents(3000) wait, then restores its colour.
    ''' </summary>
    Private Sub cmb960Seg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb960Seg.SelectedIndexChanged
        Dim nSeg As Integer
        Dim tempColor As Color
        nSeg = cmb960Seg.SelectedIndex + cmb960SegGroup.SelectedIndex * 20
        ' SelectedIndex is -1 while the item list is being cleared, so the guard stops an
        ' out-of-range index.
        If cmb960Seg.SelectedIndex > -1 AndAlso nSeg > -1 AndAlso nSeg < m_timeNum.Length Then
            m_timeNum(nSeg).Focus()
            tempColor = m_timeNum(nSeg).BackColor
            m_timeNum(nSeg).BackColor = Color.Red

            sysDoEvents(3000)
            m_timeNum(nSeg).BackColor = tempColor
        End If
    End Sub

    ''' <summary>
    ''' Requests six consecutive segments starting at the group's first one in a single call. Pairs
    ''' are copied, time then value, only when the buffer comes back 12 long.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim nGroup As Integer
        Dim ret(39) As Short
        '取出当前选择的通道号
        If m_selectChan < 0 Then Exit Sub
        If isNetComm Then
            If Not App_netComm.Connection Then
                Exit Sub
            End If
        End If
        nGroup = cmb960SegGroup.SelectedIndex

        If m_DevLU.Read960ProSegment(m_selectChan, nGroup * 20, 6, ret) Then
            If ret.Length = 12 Then
                Dim n As Integer = 0
                For i = 0 To 5
                    m_timeNum(i + nGroup * 20).Value = ret(n)
                    n += 1
                    m_setNum(i + nGroup * 20).Value = ret(n)
                    n += 1
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Language runs before the timer so translated texts exist when the rows are built. The label
    ''' numbers channels from 1 with two digits: channel index 0 shows "CHAN01".
    ''' </summary>
    Private Sub progSetupFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language()
        initTimer.Enabled = True
        Label2.Text = "CHAN" + (m_selectChan + 1).ToString.PadLeft(2, "0"c)
    End Sub

    Private Sub initTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles initTimer.Tick
        ' The timer is disabled first, so the 200 rows are built only once, after the form has
        ' appeared.
        initTimer.Enabled = False
        initTabpage2()
    End Sub
End Class
