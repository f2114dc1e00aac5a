Imports NS_DataInfo

''' <summary>
''' Manages the user accounts kept in the userinfo table through Sys.AppSysDB. On load, Language
''' sets every caption and message from the language resource, then bind_data fills the grid.
''' Clicking a grid row copies that user into the edit fields. The add, update and delete handlers
''' build SQL text and pass it to exeSQL, which runs it and reloads the grid. btnAdd.Tag holds a
''' two-state mode, "new" or "save", which both the grid click and the add handler set, and btnAdd's
''' caption switches between m_strAdd and m_strSave to match.
''' </summary>
Public Class UserForm
    ''' <summary>
    ''' Built once, when the form instance is created, so it holds whatever Sys.loginName was at
    ''' that moment.
    ''' </summary>
    Dim strcom As String = "Select name as 姓名,power0 as 超级权限,power1 as 高级权限,power2 as 一般权限 From userinfo where name <>'admin'and name <> '" + Sys.loginName + "'"
    Private m_ErrPwd As String = "密码错误！"
    Private m_ErrPwd2 As String = "两次密码不一样！"
    Private m_ErrName As String = "姓名不能为空!"
    Private m_ErrReName As String = "姓名重复"
    Private m_ErrPower As String = "您的权限不是超级权限！"
    Private m_strAdd As String = "新增"
    Private m_strSave As String = "保存"

    ''' <summary>
    ''' Each text is looked up by key under the "UserForm" node. A missing or empty value is
    ''' replaced by the built-in Chinese default, which is appended to the resource file and saved
    ''' at once, so later loads read it from the file.
    ''' </summary>
    Private Sub Language()
        Dim hs As String = ""

        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm")
        If hs = "" Then
            hs = "用户管理"
            SysLanguage.App_LngRes.AppendNode("UserForm", hs)
            SysLanguage.App_LngRes.Save()
        End If
        Me.Text = hs
        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "BtnFresh")
        If hs = "" Then
            hs = "刷新"
            SysLanguage.App_LngRes.AppendNode("UserForm", "BtnFresh", hs)
            SysLanguage.App_LngRes.Save()
        End If
        Me.btnFresh.Text = hs
        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "BtnExit")
        If hs = "" Then
            hs = "返回"
            SysLanguage.App_LngRes.AppendNode("UserForm", "BtnExit", hs)
            SysLanguage.App_LngRes.Save()
        End If
        Me.btnExit.Text = hs

        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "Label3")
        If hs = "" Then
            hs = "用户名"
            SysLanguage.App_LngRes.AppendNode("UserForm", "Label3", hs)
            SysLanguage.App_LngRes.Save()
        End If
        Me.Label3.Text = hs
        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "Opt1")
        If hs = "" Then
            hs = "超级权限"
            SysLanguage.App_LngRes.AppendNode("UserForm", "Opt1", hs)
            SysLanguage.App_LngRes.Save()
        End If
        Me.Opt1.Text = hs

        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "Opt2")
        If hs = "" Then
            hs = "高级权限"
            SysLanguage.App_LngRes.AppendNode("UserForm", "Opt2", hs)
            SysLanguage.App_LngRes.Save()
        End If
        Me.Opt2.Text = hs

        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "Opt3")
        If hs = "" Then
            hs = "一般权限"
            SysLanguage.App_LngRes.AppendNode("UserForm", "Opt3", hs)
            SysLanguage.App_LngRes.Save()
        End If
        Me.Opt3.Text = hs


        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "Label1")
        If hs = "" Then
            hs = "密码"
            SysLanguage.App_LngRes.AppendNode("UserForm", "Label1", hs)
            SysLanguage.App_LngRes.Save()
        End If
        Me.Label1.Text = hs

        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "Label2")
        If hs = "" Then
            hs = "验证密码"
            SysLanguage.App_LngRes.AppendNode("UserForm", "Label2", hs)
            SysLanguage.App_LngRes.Save()
        End If
        Me.Label2.Text = hs

        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "BtnDel")
        If hs = "" Then
            hs = "删除"
            SysLanguage.App_LngRes.AppendNode("UserForm", "BtnDel", hs)
            SysLanguage.App_LngRes.Save()
        End If
        Me.btnDel.Text = hs

        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "BtnAdd")
        If hs = "" Then
            hs = "添加"
            SysLanguage.App_LngRes.AppendNode("UserForm", "BtnAdd", hs)
            SysLanguage.App_LngRes.Save()
        End If
        Me.btnAdd.Text = hs
        ' The add caption is kept because btnAdd's text is overwritten with m_strSave while adding
        ' and must be put back afterwards.
        m_strAdd = hs
        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "Save")
        If hs = "" Then
            hs = "保存"
            SysLanguage.App_LngRes.AppendNode("UserForm", "Save", hs)
            SysLanguage.App_LngRes.Save()
        End If
        m_strSave = hs

        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "BtnUpDate")
        If hs = "" Then
            hs = "修改"
            SysLanguage.App_LngRes.AppendNode("UserForm", "BtnUpDate", hs)
            SysLanguage.App_LngRes.Save()
        End If
        Me.btnUpdate.Text = hs


        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "ErrPassWord")
        If hs = "" Then
            hs = "密码错误!"
            SysLanguage.App_LngRes.AppendNode("UserForm", "ErrPassWord", hs)
            SysLanguage.App_LngRes.Save()
        End If
        m_ErrPwd = hs

        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "ErrPassWord2")
        If hs = "" Then
            hs = "两次密码不一样！"
            SysLanguage.App_LngRes.AppendNode("UserForm", "ErrPassWord2", hs)
            SysLanguage.App_LngRes.Save()
        End If
        m_ErrPwd2 = hs

        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "ErrName")
        If hs = "" Then
            hs = "姓名不能为空!"
            SysLanguage.App_LngRes.AppendNode("UserForm", "ErrName", hs)
            SysLanguage.App_LngRes.Save()
        End If
        m_ErrName = hs

        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "ErrReName")
        If hs = "" Then
            hs = "姓名重复"
            SysLanguage.App_LngRes.AppendNode("UserForm", "ErrReName", hs)
            SysLanguage.App_LngRes.Save()
        End If
        m_ErrReName = hs

        hs = SysLanguage.App_LngRes.GetNodeValue("UserForm", "ErrPower")
        If hs = "" Then
            hs = "您的权限不是超级权限！"
            SysLanguage.App_LngRes.AppendNode("UserForm", "ErrPower", hs)
            SysLanguage.App_LngRes.Save()
        End If
        m_ErrPower = hs
    End Sub

    ''' <summary>
    ''' The ps column is selected as an empty string, so passwords never reach the grid. Grid cells
    ''' are read by position elsewhere: 0 name, 1 ps, 2 to 4 the three power flags. The row named
    ''' Admin is left out.
    ''' </summary>
    Public Sub bind_data()
        Dim ds As New Data.DataSet

        Dim sqlstr As New System.Text.StringBuilder
        Dim IsOpen As Boolean
        sqlstr.Append("select name, '' as ps, power0, power1, power2 from userinfo where name<>""Admin""")

        ' The IsOpen flag set by the call is not checked. Only a Nothing result is handled.
        ds = Sys.AppSysDB.SQL(sqlstr.ToString, IsOpen)

        ' The grid is detached before the Nothing check, so a failed query leaves an empty grid
        ' rather than stale rows.
        Me.DataGrid.DataSource = Nothing
        If ds Is Nothing Then
            Exit Sub
        End If
        Me.DataGrid.DataSource = ds.Tables(0)

    End Sub
    ''' <summary>
    ''' Whatever the statement returns is ignored. The grid is reloaded after every statement, so it
    ''' shows the table's current contents.
    ''' </summary>
    Private Sub exeSQL(ByVal sql As String)
        Dim isopen As Boolean
        Sys.AppSysDB.SQL(sql, isopen)

        Me.bind_data()

    End Sub
    Private Sub btnFresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFresh.Click, btnFresh.Click
        '刷新
        Me.bind_data()
    End Sub
    Private Sub DataGrid_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGrid.MouseClick
        Dim i As Integer

        ' Only the first selected row is used.
        For i = 0 To Me.DataGrid.Rows.Count - 1
            If Me.DataGrid.Rows(i).Selected = True Then

                Me.txtUserName.Text = CType(Me.DataGrid.Rows(i).Cells(0).Value, String)
                ' bind_data always returns an empty ps, so both password boxes come up blank. An
                ' update with blank passwords then leaves the stored password unchanged.
                Me.txtPwd.Text = CType(Me.DataGrid.Rows(i).Cells(1).Value, String)
                Me.txtPwd2.Text = Me.txtPwd.Text
                Me.Opt1.Checked = CType(Me.DataGrid.Rows(i).Cells(2).Value, Boolean)
                Me.Opt2.Checked = CType(Me.DataGrid.Rows(i).Cells(3).Value, Boolean)
                Me.Opt3.Checked = CType(Me.DataGrid.Rows(i).Cells(4).Value, Boolean)
                ' Clicking a row cancels any add in progress. The name is then locked, so update
                ' and delete act on the name that was loaded.
                Me.btnAdd.Tag = "new"
                Me.btnAdd.Text = m_strAdd
                Me.txtUserName.ReadOnly = True
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' The handler works in two clicks. In "new" mode it clears the fields, picks the general power
    ''' (Opt3) and switches to "save". In "save" mode it checks the input and inserts the row.
    ''' </summary>
    Private Sub btnAddNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        Dim new_Row, new_nR As DataRow
        Dim i As Integer
        Dim sqlstr As String
        If Me.btnAdd.Tag = "new" Then
            Me.txtUserName.Text = ""
            Me.txtPwd.Text = ""
            Me.txtPwd2.Text = ""
            Me.Opt1.Checked = False
            Me.Opt2.Checked = False
            Me.Opt3.Checked = True
            Me.btnAdd.Tag = "save"
            Me.btnAdd.Text = m_strSave
            Me.txtUserName.ReadOnly = False
        ElseIf Me.btnAdd.Tag = "save" Then
            If Me.txtPwd.Text <> Me.txtPwd2.Text Then
                MsgBox(Me.m_ErrPwd2)
                Exit Sub
            End If
            If Me.txtUserName.Text = "" Then
                MsgBox(Me.m_ErrName)
                Exit Sub
            End If

            ' Duplicates are checked only against the names in the grid, which leaves out Admin.
            For i = 0 To Me.DataGrid.Rows.Count - 1
                If Me.DataGrid.Rows(i).Cells(0).Value = Me.txtUserName.Text Then
                    MsgBox(Me.m_ErrReName)
                    Exit Sub
                End If

            Next

            sqlstr = " INSERT INTO userinfo " _
                        & " ( name  , ps  , power0  , power1  , power2 ) " _
                        & " VALUES  ('"

            ' Single quotes are doubled so the text stays inside the SQL literal, for example
            ' O'Neil becomes 'O''Neil'.
            sqlstr = sqlstr + Me.txtUserName.Text.Replace("'", "''") + "',  '"
            sqlstr = sqlstr + Me.txtPwd.Text.Replace("'", "''") + "', "
            ' Boolean.ToString writes True or False into the statement as bare words.
            sqlstr = sqlstr + Me.Opt1.Checked.ToString + ", "
            sqlstr = sqlstr + Me.Opt2.Checked.ToString + ", "
            sqlstr = sqlstr + Me.Opt3.Checked.ToString + ")"

            exeSQL(sqlstr)
            ' After the insert the form goes back to "new" mode with the name locked.
            Me.txtUserName.ReadOnly = True
            Me.btnAdd.Tag = "new"
            Me.btnAdd.Text = m_strAdd
        End If
    End Sub
    ''' <summary>
    ''' Rows are matched by name. The name box is read-only after a grid click, so it holds the
    ''' loaded user's name.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdate.Click
        Dim i As Integer
        Dim sqlstr As String
        If Me.txtPwd.Text <> Me.txtPwd2.Text Then
            MsgBox(Me.m_ErrPwd2)
            Exit Sub
        End If
        sqlstr = "Update userinfo SET "
        ' A blank password leaves ps out of the SET list. With blank passwords, Opt3 checked and
        ' name x, the statement is "Update userinfo SET power0 =False, power1 =False, power2 =True
        ' where name= 'x'".
        If Me.txtPwd.Text <> "" Then
            sqlstr = sqlstr + "ps ='" + Me.txtPwd.Text.Replace("'", "''") + "', "
        End If
        sqlstr = sqlstr + "power0 =" + Me.Opt1.Checked.ToString
        sqlstr = sqlstr + ", power1 =" + Me.Opt2.Checked.ToString
        sqlstr = sqlstr + ", power2 =" + Me.Opt3.Checked.ToString
        sqlstr = sqlstr + " where name= '" + Me.txtUserName.Text.Replace("'", "''") + "'"
        exeSQL(sqlstr)
    End Sub
    Private Sub btnDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDel.Click
        ' An empty name returns without asking for confirmation.
        If Me.txtUserName.Text = "" Then
            Exit Sub
        End If
        ' The prompt text reuses the localized delete button caption followed by "?".
        If MessageBox.Show(Me.btnDel.Text & "?", "makesure", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim sqlstr As String
            sqlstr = "DELETE FROM userinfo WHERE name= '" _
                    + Me.txtUserName.Text.Trim.Replace("'", "''") + "'"
            exeSQL(sqlstr)
        Else : Exit Sub
        End If
    End Sub
    Private Sub UserManageForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Captions are set first, then the grid is filled.
        Language()
        Me.bind_data()
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub languageSwitch()


    End Sub
    ''' <summary>
    ''' Draws a blue 1-based row number at x = 10 for each row on screen, including partly shown
    ''' rows.
    ''' </summary>
    Private Sub DataGrid_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles DataGrid.Paint
        Dim graph As Graphics = e.Graphics

        Dim i As Integer = 0, rowTemp As Integer = 0, x As Integer = 10, DisplayedRowCount As Integer = 0
        Dim str As String = ""
        ' Despite its name, this holds one past the last displayed row index. For example, with
        ' first index 5 and 10 rows shown, the loop covers rows 5 to 14.
        DisplayedRowCount = Me.DataGrid.DisplayedRowCount(True) + Me.DataGrid.FirstDisplayedScrollingRowIndex
        For i = Me.DataGrid.FirstDisplayedScrollingRowIndex To DisplayedRowCount - 1

            str = (i + 1).ToString
            ' The height is added before drawing, so each number's y is the total height of the
            ' rows up to and including it. With 22-pixel rows, the first number is drawn at y 22
            ' and the second at 44.
            rowTemp = rowTemp + Me.DataGrid.Rows(i).Height
            graph.DrawString(str, Me.DataGrid.Font, Brushes.Blue, x, rowTemp)

        Next
    End Sub


End Class
