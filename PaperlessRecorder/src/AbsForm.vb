''' <summary>
''' Dialog for editing an absolute lower and upper range. Create stores a Device and fills both
''' fields from its MostLowRang and MostUpRang, while SetRang fills them from given values instead.
''' On load the form fixes its size and applies localized texts, including the warning kept in
''' m_strResetRang. Confirming is accepted only when the upper value is not below the lower one;
''' that sets IsOk and DialogResult OK, while cancelling sets IsOk False and DialogResult Cancel.
''' </summary>
Public Class AbsForm
    Private m_Devs As Device
    Public IsOk As Boolean
    ''' <summary>
    ''' Localized warning shown by Btn1 when upper is below lower; it is filled by Language during
    ''' Load, so it is only set once the form has loaded.
    ''' </summary>
    Private m_strResetRang As String

    ''' <summary>
    ''' Call before showing the dialog so the fields reflect the device; if Dev is Nothing, ShowRang
    ''' leaves the fields untouched.
    ''' </summary>
    Sub Create(ByRef Dev As Device)
        m_Devs = Dev
        ShowRang()
    End Sub

    ''' <summary>
    ''' Each text comes from the "AbsForm" node; an empty result is replaced by a Chinese default
    ''' that is appended and saved immediately, so later loads read it from the resource.
    ''' </summary>
    Private Sub Language()
        '更改系统语言
        Dim strText As String = ""

        With SysLanguage.App_LngRes
            strText = .GetNodeValue("AbsForm")
            If strText = "" Then
                strText = "坐标设置"
                .AppendNode("AbsForm", strText)
                .Save()
            End If
            Me.Text = strText
            strText = .GetNodeValue("AbsForm", "GroupBox1")
            If strText = "" Then
                strText = "绝对坐标"
                .AppendNode("AbsForm", "GroupBox1", strText)
                .Save()
            End If
            Me.GroupBox1.Text = strText
            strText = .GetNodeValue("AbsForm", "Label2")
            If strText = "" Then
                strText = "下限"
                .AppendNode("AbsForm", "Label2", strText)
                .Save()
            End If
            Me.Label2.Text = strText
            strText = .GetNodeValue("AbsForm", "Label1")
            If strText = "" Then
                strText = "上限"
                .AppendNode("AbsForm", "Label1", strText)
                .Save()
            End If
            Me.Label1.Text = strText
            strText = .GetNodeValue("AbsForm", "Btn1")
            If strText = "" Then
                strText = "确定"
                .AppendNode("AbsForm", "Btn1", strText)
                .Save()
            End If
            Me.Btn1.Text = strText
            strText = .GetNodeValue("AbsForm", "Btn2")
            If strText = "" Then
                strText = "取消"
                .AppendNode("AbsForm", "Btn2", strText)
                .Save()
            End If
            Me.Btn2.Text = strText

            strText = SysLanguage.App_LngRes.GetNodeValue("AbsForm", "StrResetLowRang")
            If strText = "" Then
                strText = "下限值必须小于上限值，请重设"
                SysLanguage.App_LngRes.AppendNode("AbsForm", "StrResetLowRang", strText)
                SysLanguage.App_LngRes.Save()
            End If
            m_strResetRang = strText

        End With

    End Sub
  
    ''' <summary>
    ''' Both arguments are only read, so ByRef has no effect here; if called after Create, these
    ''' values replace the device's range in the fields.
    ''' </summary>
    Sub SetRang(ByRef Up As System.Single, ByRef Low As System.Single)

        Me.TxtLow.Text = Low
        Me.TxtUp.Text = Up
    End Sub
    Private Sub ShowRang()
        If m_Devs IsNot Nothing Then

            Me.TxtLow.Text = m_Devs.MostLowRang
            Me.TxtUp.Text = m_Devs.MostUpRang
        End If
    End Sub
    
    ''' <summary>
    ''' Equal bounds are accepted: Up 10, Low 10 closes with OK, while Up 0, Low 10 shows the
    ''' warning and leaves the dialog open for correction.
    ''' </summary>
    Private Sub Btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn1.Click
        '确定

        If Convert.ToSingle(Me.TxtUp.Value) < Convert.ToSingle(Me.TxtLow.Value) Then
            MsgBox(m_strResetRang)
        Else
            Me.IsOk = True
            ' Assigning DialogResult on a modally shown form closes it and returns this value from
            ' ShowDialog.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub Btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2.Click
        '取消
        Me.IsOk = False
        Me.DialogResult = DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' The size is forced on every load, overriding the designer size; Language runs here so the
    ''' warning text is ready before any button can be clicked.
    ''' </summary>
    Private Sub AbsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 163
        Me.Height = 161
        Language()
    End Sub
End Class
