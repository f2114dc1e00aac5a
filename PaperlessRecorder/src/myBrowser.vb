''' <summary>
''' A browser panel wraps a WebBrowser control with a toolbar made of an address combo box,
''' navigation buttons and a status label. Text typed in the address box goes through Navigate,
''' which adds a scheme when none is given, and the Go handler also remembers that text in the
''' combo's drop-down list. Events from the browser about its history enable or disable the back and
''' forward buttons. Its status and navigation events write to the shared status label. Load sets
''' the toolbar texts to Chinese through Language.
''' </summary>
Public Class myBrowser

    ''' <summary>
    ''' 导航到指定的网页地址
    ''' </summary>
    Private Sub Navigate(ByVal address As String)

        ' Empty input and the blank page are ignored without any message, so nothing is loaded for
        ' them.
        If String.IsNullOrEmpty(address) Then Return
        If address.Equals("about:blank") Then Return
        If Not address.StartsWith("http://") And Not address.StartsWith("https://") Then
            address = "http://" + address
        End If
        Try
            WebBrowser1.Navigate(New Uri(address))
        Catch e As System.UriFormatException
            ' When the Uri constructor rejects the address, its exception text is shown as the
            ' page content instead of being raised to the caller.
            WebBrowser1.DocumentText = e.Message
        End Try

    End Sub
    ''' <summary>
    ''' 中英文切换
    ''' </summary>
    ''' <param name="IsZhcn">是否切换到中文</param>
    Public Sub Language(ByVal IsZhcn As Boolean)
        ' Only the toolbar tooltips and the address label change here. The loaded page is not
        ' touched.
        If (IsZhcn = True) Then
            Me.tsbClear.ToolTipText = "清空"
            Me.tsbGo.ToolTipText = "转到"
            Me.tsbGoHome.ToolTipText = "主页"
            Me.tsbRefresh.ToolTipText = "刷新"
            Me.tsladdr.Text = "地址"
            Me.tsbStop.ToolTipText = "停止"
            Me.tsbGoForward.ToolTipText = "前进"
            Me.tsbGoBack.ToolTipText = "后退"
        Else
            Me.tsbClear.ToolTipText = "Clear"
            Me.tsbGo.ToolTipText = "Goto"
            Me.tsbGoHome.ToolTipText = "GoHome"
            Me.tsbRefresh.ToolTipText = "Refresh"
            Me.tsladdr.Text = "Address"
            Me.tsbStop.ToolTipText = "Stop"
            Me.tsbGoForward.ToolTipText = "GoForward"
            Me.tsbGoBack.ToolTipText = "GoBack"
        End If
    End Sub

    Private Sub myBrowser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The address box follows the control's width and leaves 260 pixels for the rest of the
        ' toolbar. For example, a width of 800 gives a box 540 wide.
        Me.tsbcmbAddr.Width = Me.Width - 260
    End Sub

    Private Sub tsbGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGo.Click
        ' Navigate runs before the list is updated. The typed text is therefore recorded even when
        ' Navigate ignores it or the address fails to parse.
        Navigate(tsbcmbAddr.Text)
        ' isNew stays True only when no existing item matches the typed text exactly. The text
        ' is then added, so each address appears once. The raw typed text is stored, not the
        ' prefixed address.
        Dim isNew As Boolean = True
        For i As Integer = 0 To Me.tsbcmbAddr.Items.Count - 1
            If (Me.tsbcmbAddr.Items.Item(i).ToString() = Me.tsbcmbAddr.Text) Then
                isNew = False
                Exit For
            End If
        Next
        If (isNew) Then
            Me.tsbcmbAddr.Items.Add(Me.tsbcmbAddr.Text)
        End If

    End Sub

    ''' <summary>
    ''' 清空页面
    ''' </summary>
    Private Sub tsbClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClear.Click
        ' Only the displayed content is cleared. The address box and its list stay as they are.
        Me.WebBrowser1.DocumentText = ""
    End Sub
    ''' <summary>
    ''' 返回主页
    ''' </summary>
    Private Sub tsbGoHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGoHome.Click
        Me.WebBrowser1.GoHome()
    End Sub

    ''' <summary>
    ''' 后退
    ''' </summary>
    Private Sub tsbGoBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGoBack.Click
        Me.WebBrowser1.GoBack()
    End Sub

    ''' <summary>
    ''' 前进
    ''' </summary>
    Private Sub tcbGoF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGoForward.Click
        Me.WebBrowser1.GoForward()
    End Sub

    ''' <summary>
    ''' 停止
    ''' </summary>
    Private Sub tsbStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStop.Click
        Me.WebBrowser1.Stop()
    End Sub

    ''' <summary>
    ''' 刷新
    ''' </summary>
    Private Sub tsbRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        ' Refresh is skipped while the blank page is loaded.
        If Not WebBrowser1.Url.Equals("about:blank") Then
            WebBrowser1.Refresh()
        End If
    End Sub

    Private Sub WebBrowser1_CanGoBackChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.CanGoBackChanged
        ' These two handlers keep the back and forward buttons in step with the browser's history.
        Me.tsbGoBack.Enabled = Me.WebBrowser1.CanGoBack
    End Sub

    Private Sub WebBrowser1_CanGoForwardChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.CanGoForwardChanged
        Me.tsbGoForward.Enabled = Me.WebBrowser1.CanGoForward
    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        ' The Navigated and StatusTextChanged handlers both write the same label, so whichever
        ' event fires last decides the text shown.
        Me.tsslMsg.Text = WebBrowser1.Url.ToString
    End Sub

    Private Sub WebBrowser1_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.StatusTextChanged
        Me.tsslMsg.Text = WebBrowser1.StatusText
    End Sub

    Private Sub tsbcmbAddr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tsbcmbAddr.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter reuses the Go handler, so it goes through the same navigation and history
            ' recording as a click.
            tsbGo_Click(sender, e)
        End If
    End Sub

    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow

    End Sub

    Private Sub myBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Chinese is the default. A later call to Language(False) switches the toolbar to English.
        Language(True)
    End Sub

End Class
