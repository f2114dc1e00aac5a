' Hosts a set of forms inside the View panel as borderless child controls, each keyed by an
' integer ID, and shows one at a time. Add registers and embeds a form. Raise hides the currently
' shown form and shows the requested one, tracking it in nNowID and fmNow. Remove and Clear close
' forms and reset that tracking. Raise and GetForm locate entries through the linear scan in
' Indexof.
Imports System.Collections
Public Class CentralView : Inherits System.Windows.Forms.UserControl
    '用户框架集合
    Protected Structure stcFrame
        Dim pFrame As Form '各个操作台
        Dim nID As Integer '操作台的ID
    End Structure
    '用户框架列表
    Dim arFrames As New ArrayList
    '当前显示的框架ID
    Dim nNowID As Integer = -1
    '当前显示的框架
    Dim fmNow As Form = Nothing

    '重设钢带颜色

    Private Sub CentralView_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
        ' Load sets SteelBlue, and this handler passes that color on to View.
        View.BackColor = Me.BackColor
    End Sub

    Private Sub CentralView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = Color.SteelBlue
    End Sub

    '增加一个操作界面
    Public Sub Add(ByRef fm As Form, ByVal id As Integer)
        Dim smf As stcFrame
        smf.pFrame = fm
        smf.nID = id
        arFrames.Add(smf)
        ' A form must stop being top-level before Windows Forms accepts it into another control's
        ' Controls collection.
        fm.TopLevel = False
        fm.FormBorderStyle = FormBorderStyle.None
        If fm.WindowState <> System.Windows.Forms.FormWindowState.Normal Then fm.WindowState = FormWindowState.Normal
        fm.Dock = DockStyle.Fill
        View.Controls.Add(fm)
    End Sub
    '删除窗体，并将其关闭
    Public Sub Remove(ByVal id As Integer)
        Dim smf As stcFrame
        Dim i As Integer
        For i = 0 To arFrames.Count - 1
            smf = arFrames.Item(i)
            If smf.nID = id Then
                smf.pFrame.Close()
                ' Exit For stops right after RemoveAt, because the loop bound was fixed before the
                ' removal and the next index could run past the end.
                arFrames.RemoveAt(i)
                Exit For
            End If
        Next
        ' The shown ID and form are reset when the shown entry or the last entry is removed.
        If 0 = arFrames.Count Or id = nNowID Then
            nNowID = -1
            fmNow = Nothing
        End If
    End Sub
    '清空
    Public Sub Clear()
        Dim smf As stcFrame
        For Each smf In arFrames
            smf.pFrame.Close()
        Next
        arFrames.Clear()
        nNowID = -1
        fmNow = Nothing
    End Sub
    '提起一个操作窗体
    Public Sub Raise(ByVal id As Integer)
        If 0 = arFrames.Count Then
            Exit Sub
        End If
        Dim smf As stcFrame
        Dim e As Exception

        ' An unregistered ID makes Item throw, and the Catch below passes that exception on to the
        ' caller.
        Try
            ' The old form is hidden only when a different ID is requested. Raising the shown ID
            ' again changes nothing.
            If (True = (-1 <> nNowID)) And (nNowID <> id) Then
                smf = arFrames.Item(Indexof(nNowID))
                smf.pFrame.Hide()
            End If
            smf = arFrames.Item(Indexof(id))
            If nNowID <> id Then
                smf.pFrame.Show()
                nNowID = id
                fmNow = smf.pFrame
            End If
        Catch e
            Throw
        End Try
    End Sub
    '返回一个索引
    Private Function Indexof(ByVal id As Integer) As Integer
        Dim smf As stcFrame
        Dim i As Integer
        For i = 0 To arFrames.Count - 1
            smf = arFrames.Item(i)
            If smf.nID = id Then
                Exit For
            End If
        Next
        ' When no ID matches, the loop runs out with i equal to arFrames.Count, e.g. 3 for three
        ' entries. That index is one past the end, so callers' Item throws.
        Return i
    End Function
    '得到一个操作窗体
    Public Function GetForm(ByVal id As Integer) As Form
        ' Unlike Raise, this has no empty-list check, so an empty list also throws here.
        Dim smf As stcFrame = arFrames.Item(Indexof(id))
        Return smf.pFrame
    End Function
    '结束定时器
    Private Sub KillAllTimers(ByRef parent As Control)
        If (Not parent.Controls Is Nothing) And (parent.Controls.Count > 0) Then
            Dim i As Timer
            For Each i In parent.Controls
                i.Enabled = False
            Next
        End If
    End Sub

    '返回当前窗体    
    Public Function VisibleForm() As Form
        Return fmNow
    End Function
    '返回当前窗体的ID
    Public Function VisibleFormID() As Integer
        Return nNowID
    End Function
    '重置大小
    Private Sub View_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles View.Resize
        ' With no form shown, as after Remove or Clear, resizing does nothing.
        If (Not fmNow Is Nothing) Then
            fmNow.Width = View.Width
            fmNow.Height = View.Height
        End If
    End Sub

    ''' <summary>
    ''' Counts all registered entries, shown or hidden.
    ''' </summary>
    Public Function FormCounts() As Integer
        Return arFrames.Count
    End Function
End Class
