''' <summary>
''' Logs a user in against the userinfo table and lets them change their password before logging in.
''' Load applies localized captions, fills the user list and collapses the password-change area. OK
''' (or Enter in the password box) looks the name up with getPassWord_Power, which fills the shared
''' loginName, loginPassword and loginPower values, and then compares the typed password. A
''' successful login records the user in SystemData and puts the name in the main window title.
''' btnSet and btnReturn grow and shrink the form by the same amount to show or hide the change
''' area, where btnModify writes a new password.
''' </summary>
Public Class LoginForm
    ''' <summary>
    ''' Localized "wrong password" message, filled by Language and shown by OK_Click and
    ''' btnModify_Click; it holds Nothing until Language has run.
    ''' </summary>
    Private strNamePSError As String
    Private strModifyError As String

    Function getPassWord_Power(ByVal name As String) As Boolean
        Dim i As Integer

        Dim st As String
        Dim DbResult As New DataSet
        Dim mBoolen As Boolean
        ' Single quotes in the name are doubled so it stays one SQL literal, e.g. O'Brien becomes
        ' 'O''Brien'.
        st = "Select * From userinfo Where name=" & Chr(39) & Replace(name, "'", "''") & Chr(39)
        DbResult = AppSysDB.SQL(st, mBoolen)

        i = DbResult.Tables(0).Rows.Count
        ' Only exactly one matching row counts as found; zero or several rows return False and
        ' leave the shared login values untouched.
        If i = 1 Then
            loginName = DbResult.Tables(0).Rows(0).Item("name")
            loginPassword = DbResult.Tables(0).Rows(0).Item("ps")
            ' power0 is tested before power1, so a row with both flags set maps to super.
            If DbResult.Tables(0).Rows(0).Item("power0") = True Then
                loginPower = userPower.super
            ElseIf DbResult.Tables(0).Rows(0).Item("power1") = True Then
                loginPower = userPower.advanced
            Else
                loginPower = userPower.General
            End If
            getPassWord_Power = True
        Else
            getPassWord_Power = False
        End If

    End Function

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim mBoolen As Boolean

        ' The name is trimmed here but not in btnModify_Click, so spaces typed around a name are
        ' handled differently by the two paths.
        If getPassWord_Power(ComboBox1.Text.Trim) Then
            ' Exact, case-sensitive comparison with the password that getPassWord_Power just
            ' loaded.
            If loginPassword = PasswordTextBox.Text Then

                ' The statement has no WHERE clause, so it writes the logged-in name into the
                ' UserName column of every SystemData row.
                AppSysDB.SQL(" UPDATE SystemData SET UserName = '" & Replace(loginName, "'", "''") & "'", mBoolen)

                MainWindow.Text = SysLanguage.App_LngRes.GetNodeValue("MainWindow") & "-[" & loginName & "]"

                Me.Close()
            Else
                MsgBox(strNamePSError)
                ' Only the power level is reset after a wrong password; loginName and
                ' loginPassword keep the values from the lookup.
                loginPower = userPower.General
            End If
        Else
            MsgBox("UserName not finded")
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ' Clearing loginName also means the next Load of this form preselects the first user
        ' instead of this name.
        loginName = ""
        Me.Close()
    End Sub

    Private Sub LoginForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim DbResult As New DataSet
        Dim mBoolen As Boolean

        ' Runs first so the captions and the two error messages exist before any click handler can
        ' use them.
        Call Language()

        DbResult = AppSysDB.SQL("Select name From userinfo", mBoolen)
        ' mBoolen reports whether the query succeeded; on failure the list stays empty and the
        ' database is disconnected and recreated.
        If mBoolen Then
            For i = 0 To DbResult.Tables(0).Rows.Count - 1
                ComboBox1.Items.Add(DbResult.Tables(0).Rows(i).Item(0))
            Next
        Else
            MsgBox(AppSysDB.GetLastError)
            AppSysDB.Disconnect()
            AppSysDB.CreateDB()
        End If

        ' Hides the password-change group by shrinking the form by its height plus 5 pixels;
        ' btnSet_Click and btnReturn_Click add and remove exactly the same amount.
        Me.Height = Me.Height - GroupBox1.Height - 5
        ' An empty loginName selects the first listed user, if any; otherwise the earlier name is
        ' shown in the box.
        If loginName = "" Then
            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
        Else
            ComboBox1.Text = loginName
        End If


    End Sub
    Private Sub Language()
        Dim strTemp As String = ""
        ' Each caption is read by key. When a key returns an empty string, the built-in default
        ' text is appended to the language resource and saved, so a missing entry is written back
        ' only once.
        With SysLanguage.App_LngRes
            strTemp = .GetNodeValue("LoginForm")
            If strTemp = "" Then
                strTemp = "系统登陆"
                .AppendNode("LoginForm", strTemp)
                .Save()
            End If
            Me.Text = strTemp

            strTemp = .GetNodeValue("LoginForm", "UserNameLabel")
            If strTemp = "" Then
                strTemp = "用户名"
                .AppendNode("LoginForm", "UserNameLabel", strTemp)
                .Save()
            End If
            UsernameLabel.Text = strTemp

            '密码
            strTemp = .GetNodeValue("LoginForm", "PasswordLabel")
            If strTemp = "" Then
                strTemp = "密码"
                .AppendNode("LoginForm", "PasswordLabel", strTemp)
                .Save()
            End If
            PasswordLabel.Text = strTemp
            '登陆
            strTemp = .GetNodeValue("LoginForm", "Ok")
            If strTemp = "" Then
                strTemp = "登陆"
                .AppendNode("LoginForm", "Ok", strTemp)
                .Save()
            End If
            OK.Text = strTemp

            '设置
            strTemp = .GetNodeValue("LoginForm", "BtnSet")
            If strTemp = "" Then
                strTemp = "设置"
                .AppendNode("LoginForm", "BtnSet", strTemp)
                .Save()
            End If
            btnSet.Text = strTemp

            '取消
            strTemp = .GetNodeValue("LoginForm", "Cancel")
            If strTemp = "" Then
                strTemp = "取消"
                .AppendNode("LoginForm", "Cancel", strTemp)
                .Save()
            End If
            Cancel.Text = strTemp

            '修改密码
            strTemp = .GetNodeValue("LoginForm", "Groupbox1")
            If strTemp = "" Then
                strTemp = "密码修改"
                .AppendNode("LoginForm", "Groupbox1", strTemp)
                .Save()
            End If
            GroupBox1.Text = strTemp
            '原密码
            strTemp = .GetNodeValue("LoginForm", "Label3")
            If strTemp = "" Then
                strTemp = "原密码"
                .AppendNode("LoginForm", "Label3", strTemp)
                .Save()
            End If
            Label3.Text = strTemp
            '新密码
            strTemp = .GetNodeValue("LoginForm", "Label1")
            If strTemp = "" Then
                strTemp = "新密码"
                .AppendNode("LoginForm", "Label1", strTemp)
                .Save()
            End If
            label1.Text = strTemp
            '重新输入新密码
            strTemp = .GetNodeValue("LoginForm", "Label2")
            If strTemp = "" Then
                strTemp = "重复新密码"
                .AppendNode("LoginForm", "Label2", strTemp)
                .Save()
            End If
            Label2.Text = strTemp
            '返回
            strTemp = .GetNodeValue("LoginForm", "BtnReturn")
            If strTemp = "" Then
                strTemp = "返回"
                .AppendNode("LoginForm", "BtnReturn", strTemp)
                .Save()
            End If
            btnReturn.Text = strTemp
            '修改
            strTemp = .GetNodeValue("LoginForm", "BtnModify")
            If strTemp = "" Then
                strTemp = "修改"
                .AppendNode("LoginForm", "BtnModify", strTemp)
                .Save()
            End If
            btnModify.Text = strTemp

            '密码错误
            strTemp = .GetNodeValue("LoginForm", "ErrPwd")
            If strTemp = "" Then
                strTemp = "密码错误！"
                .AppendNode("LoginForm", "ErrPwd", strTemp)
                .Save()
            End If
            strNamePSError = strTemp

            '两次输入的密码不一致
            strTemp = .GetNodeValue("LoginForm", "ErrModify")
            If strTemp = "" Then
                strTemp = "两次输入的密码不一致！"
                .AppendNode("LoginForm", "ErrModify", strTemp)
                .Save()
            End If
            strModifyError = strTemp

        End With

    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        ' Disabling the button stops a second click from enlarging the form twice before Return
        ' shrinks it again.
        btnSet.Enabled = False
        Me.Height = Me.Height + GroupBox1.Height + 5
    End Sub

    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        Me.Height = Me.Height - GroupBox1.Height - 5
        ' Re-enables btnSet so the next expansion stays paired with this shrink.
        btnSet.Enabled = True
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        Dim db As New DataSet
        Dim st As String
        Dim mBoolean As Boolean

        st = "select * from userinfo where name ='" & Replace(ComboBox1.Text, "'", "''") & "'"
        db = AppSysDB.SQL(st, mBoolean)
        ' AndAlso skips reading the password column when no user row matched. Only the first
        ' matching row is compared with the old password.
        If db.Tables(0).Rows.Count > 0 AndAlso db.Tables(0).Rows(0).Item("ps").ToString = oldPassword.Text Then

            ' Both new-password boxes must match exactly; an empty new password passes this check.
            If modPassword1.Text = modPassword2.Text Then
                st = " UPDATE userinfo SET ps ="
                st = st & " '" & Replace(modPassword2.Text, "'", "''") & "'"
                st = st & " where name='" & Replace(ComboBox1.Text, "'", "''") & "'"
                AppSysDB.SQL(st, mBoolean)
                If Not mBoolean Then
                    MessageBox.Show(AppSysDB.GetLastError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' Copies the new password into the login box, so OK can be pressed straight away
                ' with the changed credentials.
                PasswordTextBox.Text = modPassword2.Text
                ' Reuses the Return handler to collapse the form and re-enable btnSet.
                Call btnReturn_Click(sender, e)
                ' The success message reuses the group box caption as its text.
                MessageBox.Show(GroupBox1.Text, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(strModifyError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show(strNamePSError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            oldPassword.Text = ""
            oldPassword.Focus()
        End If
    End Sub

    Private Sub PasswordTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PasswordTextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Enter in the password box runs the same path as clicking OK; KeyEventArgs is passed
            ' on as the EventArgs argument.
            OK_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Returns False at the first character whose code is 0 and True otherwise, including for an
    ''' empty string.
    ''' </summary>
    Private Function HasNoNul(ByVal str As String) As Boolean
        Dim j As Integer = 0
        Dim noNul As Boolean = True
        For j = 0 To str.Length - 1
            If Convert.ToInt32(Convert.ToChar(str.Substring(j, 1))) = 0 Then
                noNul = False
                Exit For
            End If
        Next
        Return noNul
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim str As Byte()
        Dim mstring As String
        ReDim str(9)
        str(0) = &HBF
        str(1) = &HDA

        str(2) = &HBF
        str(3) = &HDA

        str(4) = &H0
        str(5) = &H81S

        str(6) = &H20 ' 空格 
        str(7) = &H20 ' 空格 
        str(8) = &H20 ' 空格 
        str(9) = &H20 ' 空格 

        mstring = System.Text.Encoding.Default.GetString(str)

        mstring.IsNormalized()


    End Sub
End Class
