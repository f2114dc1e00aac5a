' A control that shows one measuring channel: its name, board details, the live reading, a pile
' value, an alarm icon with text, and a lower strip whose content depends on the board code.
' SetInformation fills the static fields and calls one of the Vis routines to choose which strip
' and labels are shown. Set_Value, Set_Pile, Set_AlarmInfo and Set_MinAndSegValue then update the
' live parts. The Resize handler lays everything out from the control's size, and the per-label
' Resize handlers keep caption/value pairs joined when text widths change. Every child's MouseMove
' is re-raised as the control's own MouseMove.
Option Strict Off
''' <summary>
''' Apart from RightMargin, the class keeps its state in its child controls' Text and Image and in
''' the Static value inside PaintOut, so captions such as LblTag.Text also act as switches for later
''' calls.
''' </summary>
Public Class RealValue

    ''' <summary>
    ''' Gap in pixels left between right-aligned labels and the right edge of Panel2 or Panel3.
    ''' </summary>
    Private Const RightMargin As Integer = 5
    ''' <summary>
    ''' Layout runs in dependency order: Panel2 is placed first because most widths below are
    ''' measured from it, then Panel3, then the middle column Panel5 and its rows, then Panel4 with
    ''' the value, pile and alarm parts. Panel3 is given Panel2's slot, so the two strips overlap
    ''' and the Vis routines decide which one shows.
    ''' </summary>
    Private Sub RealValue_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        With Panel2

            .Left = 0
            .Top = Me.Height - .Height
            .Width = Me.Width
        End With

        LblRun.Left = 0
        ' Seg sits at a fixed x of 64 and LblSeg follows directly after it, so the value/unit pair
        ' reads left to right.
        Seg.Left = 64
        LblSeg.Left = Seg.Left + Seg.Width
        ' LblMin is right-aligned first because Min's position is taken from LblMin's new Left.
        LblMin.Left = Panel2.Width - LblMin.Width - RightMargin
        Min.Left = LblMin.Left - Min.Width
        ' Out stretches from its designer Left to RightMargin pixels short of Panel2's right edge.
        Out.Width = Panel2.Width - Out.Left - RightMargin

        ' The output image is redrawn at the new size only above these dimensions; below them the
        ' previous image is left in place. Passing True makes PaintOut use its stored value
        ' instead of the empty string passed here.
        If (Out.Height >= 12 And Out.Width >= 39) Then
            PaintOut("", True)
        End If

        LblDensity.Left = 0
        Density.Left = LblDensity.Left + LblDensity.Width
        ' Panel3 takes Panel2's size below, so Press and Freq are aligned to Panel2's new width.
        Press.Left = Panel2.Width - Press.Width - RightMargin
        LblPress.Left = Press.Left - LblPress.Width
        Freq.Left = Panel2.Width - Freq.Width - RightMargin
        LblFreq.Left = Freq.Left - LblFreq.Width
        LblTemp.Left = 0
        Temp.Left = LblTemp.Left + LblTemp.Width
        Panel3.Location = Panel2.Location
        Panel3.Size = Panel2.Size

        Panel5.Left = Panel2.Left
        ' Panel5 fills the height between the bottom of Panel1 and the top of the bottom strip.
        Panel5.Top = Panel1.Top + Panel1.Height
        Panel5.Height = Me.Height - Panel5.Top - Panel2.Height
        ' Panels 8, 7 and 10 copy Panel6's height, and below also its Left and Width, so the rows
        ' form one column.
        Panel8.Height = Panel6.Height
        Panel7.Height = Panel6.Height
        Panel10.Height = Panel6.Height

        Panel9.Top = 0
        Panel9.Left = Panel6.Left
        Panel9.Width = Panel6.Width

        Dim intOut As Integer = 0
        ' The spare height left after four row heights and Panel9 is split into four equal gaps.
        ' Example: Panel5 200, Panel6 30, Panel9 20 gives (200 - 120 - 20) \ 4 = 15. If Panel5 is
        ' too short the gap goes negative and the rows overlap.
        intOut = Panel5.Height - (Panel6.Height * 4) - Panel9.Height
        intOut = intOut \ 4

        ' With the example gap of 15, Panel8 goes to 0 + 20 + 15 = 35, Panel7 to 35 + 30 + 15 =
        ' 80, and Panel10 to 80 + 30 + 15 = 125.
        Panel8.Top = Panel9.Top + Panel9.Height + intOut
        Panel8.Left = Panel6.Left
        Panel8.Width = Panel6.Width

        Panel7.Top = Panel8.Top + Panel8.Height + intOut
        Panel7.Left = Panel6.Left
        Panel7.Width = Panel6.Width

        Panel10.Top = Panel7.Top + Panel7.Height + intOut
        Panel10.Left = Panel6.Left
        Panel10.Width = Panel6.Width

        ' Panel4 takes the same vertical band as Panel5 and every pixel to its right.
        Panel4.Top = Panel5.Top
        Panel4.Height = Panel5.Height
        Panel4.Left = Panel5.Left + Panel5.Width
        Panel4.Width = Me.Width - Panel4.Left

        ' DataValue is centred vertically in Panel4 at full width. For example, Panel4 height 120
        ' and DataValue height 40 give Top 40.
        DataValue.Top = (Panel4.Height - DataValue.Height) \ 2
        DataValue.Left = 0
        DataValue.Width = Panel4.Width

        Dim intPileValue As Integer = 0

        ' LblPile is centred in the space above DataValue. With DataValue.Top 40 and LblPile
        ' height 12 this gives (40 - 12) \ 2 = 14.
        intPileValue = (DataValue.Top - LblPile.Height) \ 2
        LblPile.Top = intPileValue
        LblPile.Left = DataValue.Left

        ' PileValue is bottom-aligned with LblPile so text of different sizes shares a baseline.
        ' Its Left is left to the designer.
        PileValue.Top = LblPile.Top + LblPile.Height - PileValue.Height

        Dim intAlm As Integer = 0
        ' PicAlm is centred in the space below DataValue, and Alm is bottom-aligned with the icon.
        intAlm = Panel4.Height - DataValue.Top - DataValue.Height - PicAlm.Height
        intAlm = intAlm \ 2

        PicAlm.Top = DataValue.Top + DataValue.Height + intAlm
        PicAlm.Left = DataValue.Left
        Alm.Top = PicAlm.Top + PicAlm.Height - Alm.Height
    End Sub

    ''' <summary>
    ''' The MouseMove forwarders re-raise the child's event through the control's OnMouseMove, so
    ''' code listening to the control sees movement over any child. The args pass through unchanged,
    ''' so X and Y stay in the child's coordinates.
    ''' </summary>
    Private Sub LblDensity_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblDensity.MouseMove
        Me.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' Caption widths change when Set_Language replaces their text, so the value is moved to stay
    ''' directly right of its caption.
    ''' </summary>
    Private Sub LblDensity_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblDensity.Resize
        Density.Left = LblDensity.Left + LblDensity.Width
    End Sub

    Private Sub Press_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Press.MouseMove
        Me.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' Press is an AutoSize label whose width changes with its text. This keeps its right edge
    ''' RightMargin pixels inside Panel3 and keeps the caption directly to its left.
    ''' </summary>
    Private Sub Press_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Press.Resize
        Press.Left = Panel3.Width - Press.Width - RightMargin
        LblPress.Left = Press.Left - LblPress.Width
    End Sub

    Private Sub Freq_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Freq.MouseMove
        Me.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' Freq is kept RightMargin pixels inside Panel3 as its text width changes, and its caption is
    ''' kept directly to its left, the same as Press.
    ''' </summary>
    Private Sub Freq_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Freq.Resize
        Freq.Left = Panel3.Width - Freq.Width - RightMargin
        LblFreq.Left = Freq.Left - LblFreq.Width
    End Sub

    Private Sub LblFreq_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblFreq.MouseMove
        Me.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' Keeps the caption against Freq's current left edge when the caption text changes width.
    ''' </summary>
    Private Sub LblFreq_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblFreq.Resize
        LblFreq.Left = Freq.Left - LblFreq.Width
    End Sub

    Private Sub LblTemp_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblTemp.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblTemp_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblTemp.Resize
        ' Keeps Temp directly after its caption when the caption text changes.
        Temp.Left = LblTemp.Left + LblTemp.Width
    End Sub

    Private Sub LblPress_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblPress.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblPress_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblPress.Resize
        ' Keeps the caption against Press's current left edge when the caption text changes width.
        LblPress.Left = Press.Left - LblPress.Width
    End Sub

    Private Sub Seg_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Seg.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Seg_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Seg.Resize
        ' Keeps the unit text LblSeg directly after Seg when the Seg value text changes width.
        LblSeg.Left = Seg.Left + Seg.Width
    End Sub

    Private Sub LblMin_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblMin.MouseMove
        Me.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' Keeps LblMin right-aligned, RightMargin pixels from the edge, and Min directly to its left
    ''' whenever the caption width changes.
    ''' </summary>
    Private Sub LblMin_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblMin.Resize
        LblMin.Left = Panel2.Width - LblMin.Width - RightMargin
        Min.Left = LblMin.Left - Min.Width
    End Sub

    Private Sub Min_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Min.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Min_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Min.Resize
        ' Keeps Min directly left of LblMin when the Min value text changes width.
        Min.Left = LblMin.Left - Min.Width
    End Sub

    Private Sub LblSeg_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblSeg.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblSeg_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblSeg.Resize
        ' Re-anchors LblSeg after Seg when its own width changes.
        LblSeg.Left = Seg.Left + Seg.Width
    End Sub

    Private Sub Panel4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Alm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Alm.MouseMove
        Me.OnMouseMove(e)

    End Sub

    Private Sub Board_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Board.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub CtrType_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CtrType.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub DataValue_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataValue.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Density_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Density.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Label3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label3.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblBoard_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblBoard.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblCtrType_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblCtrType.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblNameCHAN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblNameCHAN.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblOut_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblOut.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblPile_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblPile.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblRun_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblRun.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblSetValue_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblSetValue.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblSN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblSN.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblTag_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblTag.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub LblUnit_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblUnit.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Out_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Out.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub PicAlm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicAlm.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub PileValue_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PileValue.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub SetValue_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SetValue.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub SN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SN.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub TagValue_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TagValue.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Temp_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Temp.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Unit_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Unit.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Panel10_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel10.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Panel11_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel11.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Panel2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Panel3_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Panel5_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel5.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Panel6_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel6.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Panel7_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel7.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Panel8_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel8.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub Panel9_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel9.MouseMove
        Me.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' Clears the designer's placeholder text, starts in the board-50 layout, and sets English
    ''' captions. Later calls depend on those captions, because SetInformation and the public
    ''' Set_Language compare LblTag.Text with "Tag".
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LblNameCHAN.Text = ""
        Board.Text = ""
        SN.Text = ""
        Unit.Text = ""
        CtrType.Text = ""
        SetValue.Text = ""
        Density.Text = ""
        Press.Text = ""
        Temp.Text = ""
        Freq.Text = ""
        Seg.Text = ""
        Min.Text = ""
        DataValue.Text = ""
        PileValue.Text = ""
        PicAlm.Image = Nothing
        Alm.Text = ""
        TagValue.Text = ""
        Vis50(True)
        ' With one String argument this resolves to the private overload, which only knows
        ' "English" and "Zhcn".
        Set_Language("English")
    End Sub
    Public Property CHAN_Name() As String
        Get
            Return LblNameCHAN.Text
        End Get
        Set(ByVal Value As String)
            LblNameCHAN.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter reads only Board. The setter colours the listed value labels and the channel
    ''' name, but not the captions, DataValue, Alm or TagValue, which have their own properties or
    ''' keep their designer colours.
    ''' </summary>
    Public Property PropertyFColor() As System.Drawing.Color
        Get
            Return Board.ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Board.ForeColor = Value
            SN.ForeColor = Value
            Unit.ForeColor = Value
            CtrType.ForeColor = Value
            SetValue.ForeColor = Value
            Density.ForeColor = Value
            Press.ForeColor = Value
            Temp.ForeColor = Value
            Freq.ForeColor = Value
            Seg.ForeColor = Value
            Min.ForeColor = Value
            LblNameCHAN.ForeColor = Value
            PileValue.ForeColor = Value
        End Set
    End Property
    Public Property ValueColor() As System.Drawing.Color
        Get
            Return DataValue.ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            DataValue.ForeColor = Value
        End Set
    End Property
    Public Property AlarmColor() As System.Drawing.Color
        Get
            Return Alm.ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Alm.ForeColor = Value
        End Set
    End Property
    Public Property TagColor() As System.Drawing.Color
        Get
            Return TagValue.ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            TagValue.ForeColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Fills every static field from strings and then chooses the layout from the cleaned board
    ''' code. Call it before the live setters so the right labels are visible.
    ''' </summary>
    Public Sub SetInformation(ByVal strBoard As String, ByVal S_N As String, ByVal Set_Value As String, ByVal _Unit As String, ByVal CtrModel As String, ByVal strAlias As String, ByVal strOut As String, ByVal strSeg As String, ByVal strMin As String, ByVal strTemp As String, ByVal strFreq As String, ByVal strPress As String, ByVal strDensity As String)
        ' Board codes are normalised by deleting every "LU" and then every "M" anywhere in the
        ' text. For example, "LU960" becomes "960" and "M50" becomes "50". The cleaned text drives
        ' both the control-mode visibility and the layout choice below.
        Board.Text = strBoard.Replace("LU", "")
        Board.Text = Board.Text.Replace("M", "")
        SN.Text = S_N
        SetValue.Text = Set_Value
        Unit.Text = _Unit
        If Board.Text = "50" Then
            LblCtrType.Visible = False
            CtrType.Visible = False
        Else
            LblCtrType.Visible = True
            CtrType.Visible = True
        End If
        ' A blank or whitespace-only SN is shown as "****".
        If (SN.Text.Trim = "") Then SN.Text = "****"
        CtrType.Text = "****"
        ' Val reads the leading number and gives 0 for text with no leading digits, including an
        ' empty string, so such input maps to the first mode. A number outside 0 to 3 leaves the
        ' "****" set just above.
        Select Case CInt(Val(CtrModel))
            Case 0
                ' The language is detected from LblTag's caption. Any caption other than exactly
                ' "Tag", such as a custom one set through the public Set_Language, selects the
                ' Chinese mode names.
                If LblTag.Text = "Tag" Then
                    CtrType.Text = "Scale"
                Else
                    CtrType.Text = "位式"
                End If
            Case 1
                CtrType.Text = "PID"
            Case 2
                If LblTag.Text = "Tag" Then
                    CtrType.Text = "Self-adjust"
                Else
                    CtrType.Text = "自整定"
                End If
            Case 3
                If LblTag.Text = "Tag" Then
                    CtrType.Text = "Manual-Regulation"
                Else
                    CtrType.Text = "手动"
                End If
        End Select
        TagValue.Text = strAlias
        Temp.Text = strTemp
        Press.Text = strPress
        Freq.Text = strFreq
        Density.Text = strDensity
        Seg.Text = strSeg
        Min.Text = strMin
        ' Trimmed so that padding does not count as a change in PaintOut's stored value.
        PaintOut(Trim(strOut))
        ' Each Vis routine sets only its own subset of controls, so a board code not listed here
        ' keeps whatever visibility the previous call left. Code 962 gets the same layout as 901.
        Select Case Board.Text
            Case "960"
                Vis960(True)
            Case "906"
                Vis906(True)
            Case "901", "921", "926"
                Vis901(True)
            Case "962"
                Vis901(True)
            Case "50"
                Vis50(True)
        End Select
    End Sub
    ''' <summary>
    ''' NaN clears the display; any other value is shown with Single.ToString in the current
    ''' culture.
    ''' </summary>
    Public Sub Set_Value(ByVal RealValue As Single)
        If Single.IsNaN(RealValue) = False Then
            DataValue.Text = RealValue.ToString
        Else
            DataValue.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Updates the run-status figures; the output image is redrawn only if the trimmed value
    ''' differs from the last one painted.
    ''' </summary>
    Public Sub Set_MinAndSegValue(ByVal MinValue As String, ByVal SegValue As String, ByVal outValue As String)
        Min.Text = MinValue
        Seg.Text = SegValue
        PaintOut(Trim(outValue))
    End Sub

    Public Sub Set_Pile(ByVal Value As Single)
        If Single.IsNaN(Value) = False Then
            PileValue.Text = Value.ToString
        Else
            PileValue.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Returns the board code as stored after SetInformation removed "LU" and "M".
    ''' </summary>
    Public Function ReModel() As String
        Return Board.Text
    End Function
    ''' <summary>
    ''' The icon is replaced only when the new text differs from what Alm already shows, so repeated
    ''' identical updates do not reassign the image. The comparison uses the raw text, while the
    ''' choice of icon uses the trimmed text.
    ''' </summary>
    Public Sub Set_AlarmInfo(ByVal Information As String)
        If Information <> Alm.Text Then
            ' For example, " No " trims to "No" and shows the safe image, "" removes the icon,
            ' "OffLine" shows Del, and any other text shows the alarm image.
            Select Case Trim(Information)
                Case "No"
                    PicAlm.Image = My.Resources.safe
                Case ""
                    PicAlm.Image = Nothing
                Case "OffLine"
                    PicAlm.Image = My.Resources.Del
                Case Else
                    PicAlm.Image = My.Resources.Alm
            End Select
        End If

        ' The text is stored on every call, even when the icon stays, so the next call compares
        ' against the latest value.
        Alm.Text = Information
    End Sub
    ''' <summary>
    ''' Only "English" and "Zhcn" are recognised; any other string leaves all captions as they are.
    ''' </summary>
    Private Sub Set_Language(ByVal language As String)
        Select Case language
            Case "English"
                LblBoard.Text = "Board"
                LblSN.Text = "SN"
                LblUnit.Text = "Unit"
                LblCtrType.Text = "CtrMode"
                LblSetValue.Text = "SetValue"
                LblDensity.Text = "Density"
                LblTemp.Text = "Temperature"
                LblPress.Text = "Press"
                LblFreq.Text = "Frequency"
                LblRun.Text = "RunStatus"
                LblSeg.Text = "Seg"
                LblMin.Text = "Min"
                LblOut.Text = "Out"
                LblTag.Text = "Tag"
            Case "Zhcn"
                LblBoard.Text = "板型"
                LblSN.Text = "信号类型"
                LblUnit.Text = "单位"
                LblCtrType.Text = "控制方式"
                LblSetValue.Text = "设定值"
                LblDensity.Text = "密度"
                LblTemp.Text = "温度"
                LblPress.Text = "压力"
                LblFreq.Text = "频率"
                LblRun.Text = "运行"
                LblSeg.Text = "段"
                LblMin.Text = "分"
                LblOut.Text = "输出"
                LblTag.Text = "位号"
        End Select
    End Sub
    ''' <summary>
    ''' Sets all captions from the caller, then converts the control-mode text shown in CtrType to
    ''' match the new LblTag caption. For example, "位式" becomes "Scale" when TagName is "Tag", and
    ''' "Scale" becomes "位式" when TagName is "位号".
    ''' </summary>
    Public Sub Set_Language(ByVal BoardName As String, ByVal SNName As String, ByVal TagName As String, ByVal SetValueName As String, ByVal UnitName As String, ByVal CtrModelName As String, ByVal OutName As String, ByVal RunStatusName As String, ByVal MinName As String, ByVal TempName As String, ByVal PressName As String, ByVal FreqName As String, ByVal DensityName As String, ByVal SegName As String)
        LblBoard.Text = BoardName
        LblSN.Text = SNName
        LblTag.Text = TagName
        LblSetValue.Text = SetValueName
        LblUnit.Text = UnitName
        LblCtrType.Text = CtrModelName
        LblOut.Text = OutName
        LblRun.Text = RunStatusName
        LblMin.Text = MinName
        LblTemp.Text = TempName
        LblPress.Text = PressName
        LblFreq.Text = FreqName
        LblDensity.Text = DensityName
        LblSeg.Text = SegName
        ' Text already in the target language, or a caption that is neither "Tag" nor "位号", leaves
        ' a known mode unchanged. "PID" is the same in both languages, and any unrecognised text,
        ' including "****", becomes "****".
        Select Case CtrType.Text
            Case "位式"
                If LblTag.Text = "Tag" Then CtrType.Text = "Scale"
            Case "自整定"
                If LblTag.Text = "Tag" Then CtrType.Text = "Self-adjust"
            Case "手动"
                If LblTag.Text = "Tag" Then CtrType.Text = "Manual-Regulation"
            Case "Scale"
                If LblTag.Text = "位号" Then CtrType.Text = "位式"
            Case "Self-adjust"
                If LblTag.Text = "位号" Then CtrType.Text = "自整定"
            Case "Manual-Regulation"
                If LblTag.Text = "位号" Then CtrType.Text = "手动"
            Case "PID"
                CtrType.Text = "PID"
            Case Else
                CtrType.Text = "****"
        End Select
    End Sub
    ''' <summary>
    ''' Renders the output value as centred percentage text in a bitmap shown by Out. The Static
    ''' oldvalue keeps the last value for each instance between calls. A normal call returns early
    ''' when the value is unchanged, while a repaint call ignores its argument and redraws the
    ''' stored value at Out's current size.
    ''' </summary>
    Private Sub PaintOut(Optional ByVal value As String = "", Optional ByVal IsRePaint As Boolean = False)
        Static oldvalue As String = ""
        If IsRePaint = False Then
            If oldvalue = value Then Exit Sub
            oldvalue = value
        End If
        Out.Image = Nothing
        ' An empty stored value leaves Out with no image.
        If oldvalue = "" Then Exit Sub
        Dim img As Bitmap = New Bitmap(Out.Width, Out.Height)
        Dim imgG As Graphics = Graphics.FromImage(img)
        Try
            ' Text that Single.Parse cannot read throws into the empty Catch, so Out then gets the
            ' blank bitmap created above.
            Dim Ivalue As Single = Single.Parse(oldvalue)
            Dim w As Single = 0
            ' For example, Out width 200 and value "45" give w = 200 * 0.45 = 90.
            w = CSng(Out.Width) * (Ivalue / 100)
            Dim p(3) As PointF
            p(0).X = 0
            p(0).Y = CSng(Out.Height)
            p(1).X = w
            p(1).Y = p(0).Y
            p(2).X = w
            p(2).Y = 0
            p(3).X = 0
            p(3).Y = 0
            ' The "%" is added only for drawing and removed again at the end, so the stored value
            ' stays in the raw form that later calls compare against.
            oldvalue = oldvalue & "%"
            Dim ft As Font
            ft = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point)
            ' The text is centred horizontally by subtracting its measured width from the bitmap
            ' width and halving, and drawn at y = -3 to sit slightly higher.
            imgG.DrawString(oldvalue, ft, Brushes.White, (imgG.VisibleClipBounds.Width - imgG.MeasureString(oldvalue, ft).Width) / 2, -3)
            oldvalue = oldvalue.Replace("%", "")
        Catch ex As Exception

        End Try

        Out.Image = img
    End Sub

    ''' <summary>
    ''' The board-50 layout shows Panel3 with density, pressure, temperature and frequency, plus the
    ''' pile pair, and hides Panel2. Passing False inverts each setting.
    ''' </summary>
    Private Sub Vis50(ByVal value As Boolean)

        Panel2.Visible = Not (value)
        Panel3.Visible = value
        LblDensity.Visible = value
        Density.Visible = value
        LblPress.Visible = value
        Press.Visible = value
        LblTemp.Visible = value
        Temp.Visible = value
        LblFreq.Visible = value
        Freq.Visible = value
        LblPile.Visible = value
        PileValue.Visible = value

    End Sub

    ''' <summary>
    ''' The board-906 layout shows Panel2 with only the output pair; the run, segment, minute and
    ''' pile parts are hidden, and so is Panel3.
    ''' </summary>
    Private Sub Vis906(ByVal value As Boolean)

        Panel2.Visible = value
        Panel3.Visible = Not (value)
        LblPile.Visible = Not value
        PileValue.Visible = Not value
        LblRun.Visible = Not value
        Seg.Visible = Not value
        LblSeg.Visible = Not value
        Min.Visible = Not value
        LblMin.Visible = Not value
        LblOut.Visible = value
        Out.Visible = value

    End Sub

    ''' <summary>
    ''' The board-960 layout shows Panel2 with run status, segment, minute and output, and hides
    ''' Panel3 and the pile pair.
    ''' </summary>
    Private Sub Vis960(ByVal value As Boolean)

        Panel2.Visible = value
        Panel3.Visible = Not (value)
        LblPile.Visible = Not value
        PileValue.Visible = Not value
        LblRun.Visible = value
        Seg.Visible = value
        LblSeg.Visible = value
        Min.Visible = value
        LblMin.Visible = value
        LblOut.Visible = value
        Out.Visible = value


    End Sub

    ''' <summary>
    ''' Boards 901, 921, 926 and 962 show Panel2 but hide every run, segment, minute and output
    ''' control in it, and also hide Panel3 and the pile pair.
    ''' </summary>
    Private Sub Vis901(ByVal value As Boolean)
        Panel2.Visible = value
        LblRun.Visible = Not value
        Seg.Visible = Not value
        LblSeg.Visible = Not value
        Min.Visible = Not value
        LblMin.Visible = Not value
        Out.Visible = Not value
        LblOut.Visible = Not value

        Panel3.Visible = Not value
        LblPile.Visible = Not value
        PileValue.Visible = Not value
    End Sub


    ''' <summary>
    ''' Nothing runs on load; the initial state is set in the constructor.
    ''' </summary>
    Private Sub RealValue_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub
End Class
