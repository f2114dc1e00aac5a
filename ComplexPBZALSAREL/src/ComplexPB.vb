' A picture-box user control that follows the mouse over an image and reports where the pointer
' is. A ToolTip shows that position as a percentage, or as a value between YMinValue and
' YMaxValue. Optional crosshair lines carry painted labels: a time between XMinValue and
' XMaxValue, and a whole-number percentage. Each mouse move sets the ToolTip text, stores the
' pointer in DrawX and DrawY, and refreshes the box, and the Paint handler then reads those fields
' to draw. Every position becomes a fraction of PictureBoxTT's current width or height, not of
' image pixels. Setters that refresh show changes at once; the others wait for the next repaint or
' mouse move.
Option Strict On
Option Explicit On 

Public Class ComplexPB
    Inherits System.Windows.Forms.UserControl
#Region "Old code"
#Region "Public enums for properties and settings"
    ''' <summary>
    ''' Chooses the ToolTip text in PrepareTipsText: Percent shows the pointer fraction as a
    ''' percentage, and NumValue maps it into YMinValue..YMaxValue. None matches no case there, so
    ''' the text is empty. The aliases share these three values, so Percentage and TTInValid both
    ''' mean None.
    ''' </summary>
    Enum TTViewStyle
        Percent = 1
        NumValue = 2
        None = 3
        ' The same styles under the names RealCurve, HisCurve and the program's forms use.
        View = NumValue
        View_Percent = Percent
        View_Vertical = None
        Absolute = NumValue
        Relative = Percent
        Percentage = None
        TTValid = Percent
        TTNone = None
        TTInValid = None
        TimePercent = Percent
        TimeValue = NumValue
        OnlyTime = None
    End Enum

    ''' <summary>
    ''' Selects which crosshair labels the Paint handler draws; None (4) passes neither label test,
    ''' so the lines are drawn without text.
    ''' </summary>
    Enum TTCoordTipsStyle
        XCoordTip = 1
        YCoordTip = 2
        XYCoordTips = 3
        None = 4
        Cursor_Change = YCoordTip
        Bottom = YCoordTip
    End Enum

    ''' <summary>
    ''' Only ShortDate and LongDate are tested in PrepareYCoordTipText, and every alias resolves to
    ''' LongDate, which gives the full date and time.
    ''' </summary>
    Enum TTDateViewStyle
        ShortDate = 1
        LongDate = 2
        Date_Time = LongDate
        [Date] = LongDate
    End Enum

    ''' <summary>
    ''' Picks the number mask in PrepareTipsText; None falls to Case Else and gives a whole number.
    ''' </summary>
    Enum TTDecimalDigits
        OneDigit = 1
        TwoDigits = 2
        None = 3
        Digits2 = TwoDigits
        Two = TwoDigits
    End Enum

    ''' <summary>
    ''' The Paint handler draws crosshairs for any value except None. So the aliases equal to
    ''' Descartes (TTNone, TimeDash) turn drawing on, and those equal to None (No, X_Decade, TTAuto,
    ''' ValueDash) turn it off.
    ''' </summary>
    Enum TTDrawCoord
        Descartes = 1
        None = 2
        ' Names the callers use: the forms' "Display Time's Label" box gives TTNone/TimeDash when checked.
        No = None
        X_Decade = None
        TTNone = Descartes
        TTAuto = None
        TimeDash = Descartes
        ValueDash = None
    End Enum

    ''' <summary>
    ''' Tested by the Paint handler: YCoord draws the vertical line, XCoord the horizontal one, and
    ''' XYCoords and its aliases draw both.
    ''' </summary>
    Enum TTCoordStyle
        XCoord = 1
        YCoord = 2
        XYCoords = 3
        Dashed = XYCoords
        BothDraw = XYCoords
    End Enum

    ''' <summary>
    ''' Names the side where the top of the range sits. PrepareTipsText measures from the opposite
    ''' side, so with MaxTop a pointer at the top edge gives a fraction of 1.
    ''' </summary>
    Enum TTMaxPosition
        MaxLeft = 1
        MaxBottom = 2
        MaxRight = 3
        MaxTop = 4
        ' RealCurve's and HisCurve's names: their tips show only in the layout with the value scale rising upwards.
        Right_Down = MaxTop
        RIGHT = MaxTop
    End Enum
#End Region
#Region "Properties"
#Region "Private properties"
    ''' <summary>
    ''' Linear range for NumValue ToolTips: a fraction f shows YMinValue + (YMaxValue - YMinValue) *
    ''' f.
    ''' </summary>
    Protected YMaxValue As Double = 100
    Protected YMinValue As Double = 0
    ''' <summary>
    ''' Time range spread across the box width for the vertical line's label. Both bounds start at
    ''' construction time, so until they are set every pointer shows nearly the same moment.
    ''' </summary>
    Protected XMaxValue As DateTime = DateTime.Now
    Protected XMinValue As DateTime = DateTime.Now

    ''' <summary>
    ''' Last pointer position, written on each mouse move and read by the Paint handler. Both stay 0
    ''' until the first move, which puts the lines on the left and top edges.
    ''' </summary>
    Private DrawX As Integer
    Private DrawY As Integer
    Private CoordClr As Color = Color.Blue
    Private CoordTextClr As Color = Color.White
    Private DecDigits As Integer = TTDecimalDigits.TwoDigits 'Количество десятичных знаков - по умолчанию 2 знака

    ''' <summary>
    ''' Rebuilt on every paint, then measured and drawn, so they always match the latest DrawX and
    ''' DrawY.
    ''' </summary>
    Private strXCoordTip As String = ""
    Private strYCoordTip As String = ""
#End Region
#Region "Public properties only"
    Public TTView As TTViewStyle = TTViewStyle.Percent
    Public TTCoord As TTDrawCoord = TTDrawCoord.Descartes
    Public TTMPosition As TTMaxPosition = TTMaxPosition.MaxTop
    Public TTCoordView As TTCoordStyle = TTCoordStyle.XYCoords
    ''' <summary>
    ''' Held as Integer; CoordLabelStyle and DateDispStyle cast it to and from their enums.
    ''' </summary>
    Public CoordTipsStyle As Integer = TTCoordTipsStyle.XYCoordTips
    Public DateViewStyle As Integer = TTDateViewStyle.LongDate
#End Region
#Region "Properties for setting values of public properties"
    'Property for public property DateViewStyle
    Property DateDispStyle() As TTDateViewStyle
        Get
            Return CType(DateViewStyle, TTDateViewStyle)
        End Get
        Set(ByVal Value As TTDateViewStyle)
            DateViewStyle = Value
            Me.PictureBoxTT.Refresh()
        End Set
    End Property

    'Property for public property TTView
    Property ValueViewStyle() As TTViewStyle
        Get
            Return TTView
        End Get
        Set(ByVal Value As TTViewStyle)
            ' No refresh here: DrawTips rebuilds the ToolTip text on the next mouse move, which is
            ' when the new style shows.
            TTView = Value
        End Set
    End Property

    'Property for private property DecDigits
    Property DecimalDigits() As TTDecimalDigits
        Get
            Return CType(DecDigits, TTDecimalDigits)
        End Get
        Set(ByVal Value As TTDecimalDigits)
            DecDigits = Value
        End Set
    End Property

    'Property for public property TTCoord
    Property DrawCoordStyle() As TTDrawCoord
        Get
            Return TTCoord
        End Get
        Set(ByVal Value As TTDrawCoord)
            TTCoord = Value
            Me.PictureBoxTT.Refresh()
        End Set
    End Property

    'Property for public property CoordTipsStyle
    Property CoordLabelStyle() As TTCoordTipsStyle
        Get
            Return CType(CoordTipsStyle, TTCoordTipsStyle)
        End Get
        Set(ByVal Value As TTCoordTipsStyle)
            CoordTipsStyle = Value
            Me.PictureBoxTT.Refresh()
        End Set
    End Property

    'Property for public property TTMPosition
    Property YMaxValuePosition() As TTMaxPosition
        Get
            Return TTMPosition
        End Get
        Set(ByVal Value As TTMaxPosition)
            TTMPosition = Value
        End Set
    End Property

    'Property for private property YMaxValue
    Property YMaxViewValue() As Double
        Get
            Return YMaxValue
        End Get
        Set(ByVal Value As Double)
            YMaxValue = Value
            Me.PictureBoxTT.Refresh()
        End Set
    End Property

    'Property for private property YMinValue
    Property YMinViewValue() As Double
        Get
            Return YMinValue
        End Get
        Set(ByVal Value As Double)
            YMinValue = Value
            Me.PictureBoxTT.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Setting either time bound repaints, so the vertical line's label reflects the new range at
    ''' once.
    ''' </summary>
    Property XMaxViewValue() As DateTime
        Get
            Return XMaxValue
        End Get
        Set(ByVal Value As DateTime)
            XMaxValue = Value
            Me.PictureBoxTT.Refresh()
        End Set
    End Property
    Property XMinViewValue() As DateTime
        Get
            Return XMinValue
        End Get
        Set(ByVal Value As DateTime)
            XMinValue = Value
            Me.PictureBoxTT.Refresh()
        End Set
    End Property

#End Region
#End Region
#End Region
    Public Sub New()
        MyBase.New()

        'Этот вызов требуется конструктору форм Windows.
        InitializeComponent()

    End Sub

#Region "Main form procedures"
    ''' <summary>
    ''' Runs on every pointer move. DrawCoord's refresh means each move repaints the whole box.
    ''' </summary>
    Private Sub PictureBoxTT_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxTT.MouseMove
        'Draws ToolTip with value of position of point,  on which cursor uses
        DrawTips(e)

        'Draws coordintae grids
        DrawCoord(e)
    End Sub

    ''' <summary>
    ''' Size of the surface every fraction is taken against; this size, not the image's pixel size,
    ''' decides each readout.
    ''' </summary>
    Public ReadOnly Property TT_Wide() As Integer
        Get
            Return Me.PictureBoxTT.Width
        End Get
    End Property

    Public ReadOnly Property TT_Height() As Integer
        Get
            Return Me.PictureBoxTT.Height
        End Get
    End Property

#End Region 'Form procedures


#Region "Back color property"
    'Property for TT-coordinates color
    Public Property CoordColor() As Color
        Get
            Return CoordClr
        End Get
        Set(ByVal Value As Color)
            ' Not refreshed here; the new color shows on the next paint.
            CoordClr = Value
        End Set
    End Property

    'Property for TT-coordinates text color
    Public Property CoordTextColor() As Color
        Get
            Return CoordTextClr
        End Get
        Set(ByVal Value As Color)
            CoordTextClr = Value
        End Set
    End Property

    'Property for TT-control back color
    Public Property CursorTipColor() As Color
        Get
            ' Forwarded straight to the ToolTip component, so this control keeps no copy of the
            ' color.
            Return Me.ValueToolTip.BackColor
        End Get
        Set(ByVal Value As Color)
            Me.ValueToolTip.BackColor = Value
        End Set
    End Property

    'Property for TT Text color
    Public Property CursorTipTextColor() As Color
        Get
            Return Me.ValueToolTip.ForeColor
        End Get
        Set(ByVal Value As Color)
            Me.ValueToolTip.ForeColor = Value
        End Set
    End Property

    'Property for public property TTCoordView
    Property CoordStyle() As TTCoordStyle
        Get
            Return TTCoordView
        End Get
        Set(ByVal Value As TTCoordStyle)
            TTCoordView = Value
            Me.PictureBoxTT.Refresh()
        End Set
    End Property

#End Region

#Region "TT-functions"
#Region "ToolTip drawing functions"
    ''' <summary>
    ''' Rebuilds the ToolTip text from the mouse position with the current position, digit and view
    ''' settings. For example, MaxTop, TwoDigits, Percent, Height 200 and e.Y 50 give "75.00%".
    ''' </summary>
    Private Sub DrawTips(ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.ValueToolTip.SetToolTip(Me.PictureBoxTT, PrepareTipsText(TTMPosition, CType(DecDigits, TTDecimalDigits), TTView, e.X, e.Y))
    End Sub
#End Region

#Region "Coord dawing functions"
    ''' <summary>
    ''' Only records the position and forces a repaint; the drawing happens in PictureBoxTT_Paint,
    ''' which reads DrawX and DrawY.
    ''' </summary>
    Private Sub DrawCoord(ByVal e As System.Windows.Forms.MouseEventArgs)
        DrawX = e.X
        DrawY = e.Y
        Me.PictureBoxTT.Refresh()
    End Sub

    ''' <summary>
    ''' Draws nothing while TTCoord equals None. The vertical line and its label are drawn first, so
    ''' the horizontal line and its label paint over them where they overlap.
    ''' </summary>
    Private Sub PictureBoxTT_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxTT.Paint
        'Draws Coordinates for mouse cursor
        If Me.TTCoord <> TTDrawCoord.None Then
            'Draws Y-coord
            If Me.TTCoordView = TTCoordStyle.YCoord Or Me.TTCoordView = TTCoordStyle.XYCoords Then
                ' The vertical line at the pointer's X is the "Y-coord"; its label shows the time
                ' for that X.
                e.Graphics.DrawLine(New Pen(Me.CoordClr), DrawX, 0, DrawX, Me.PictureBoxTT.Height)
                If Me.CoordTipsStyle = TTCoordTipsStyle.YCoordTip Or Me.CoordTipsStyle = TTCoordTipsStyle.XYCoordTips Then
                    ' Text and size are worked out again on each paint, since both depend on DrawX
                    ' and the current font.
                    Me.strYCoordTip = PrepareYCoordTipText(DrawX, DrawY)
                    Dim tipSize As System.Drawing.SizeF = e.Graphics.MeasureString(Me.strYCoordTip, Me.Font)
                    Dim rectangle As Rectangle = Me.PrepareYCoordTipRect(tipSize)
                    e.Graphics.FillRectangle(New System.Drawing.SolidBrush(CoordClr), rectangle)
                    e.Graphics.DrawString(Me.strYCoordTip, Me.Font, New System.Drawing.SolidBrush(Me.CoordTextClr), rectangle.X, rectangle.Y)
                End If
            End If

            'Draws X-coord 
            If Me.TTCoordView = TTCoordStyle.XCoord Or Me.TTCoordView = TTCoordStyle.XYCoords Then
                ' The horizontal line at the pointer's Y is the "X-coord"; its label shows a
                ' whole-number percentage for that Y.
                e.Graphics.DrawLine(New Pen(Me.CoordClr), 0, DrawY, Me.PictureBoxTT.Width, DrawY)
                If Me.CoordTipsStyle = TTCoordTipsStyle.XCoordTip Or Me.CoordTipsStyle = TTCoordTipsStyle.XYCoordTips Then
                    Me.strXCoordTip = PrepareXCoordTipText(DrawX, DrawY)
                    Dim size As SizeF = e.Graphics.MeasureString(Me.strXCoordTip, Me.Font)
                    Dim rectangle As Rectangle = Me.PrepareXCoordTipRect(size)
                    e.Graphics.FillRectangle(New System.Drawing.SolidBrush(CoordClr), rectangle)
                    e.Graphics.DrawString(Me.strXCoordTip, Me.Font, New System.Drawing.SolidBrush(Me.CoordTextClr), rectangle.X, rectangle.Y)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pins the horizontal line's label to the right edge at the line's height, and moves it above
    ''' the line when it would run past the bottom. With Height 200, label height 14 and DrawY 190,
    ''' 204 &gt; 200, so Y becomes 176.
    ''' </summary>
    Private Function PrepareXCoordTipRect(ByVal size As SizeF) As Rectangle
        Dim X As Integer = CInt((PictureBoxTT.Width - size.Width))
        Dim Y As Integer = DrawY
        If ((DrawY + size.Height) > Me.PictureBoxTT.Height) Then
            Y = CInt((DrawY - size.Height))
        End If
        Dim rectangle As New Rectangle(X, Y, CInt(size.Width), CInt(size.Height))
        Return rectangle
    End Function

    ''' <summary>
    ''' Pins the vertical line's label to the top edge beside the line, and moves it left when it
    ''' would run past the right edge. With Width 400, label width 120 and DrawX 300, 420 &gt; 400,
    ''' so X becomes 180.
    ''' </summary>
    Private Function PrepareYCoordTipRect(ByVal size As SizeF) As Rectangle
        Dim X As Integer = DrawX
        Dim Y As Integer = 0
        If ((DrawX + size.Width) > Me.PictureBoxTT.Width) Then
            X = CInt((DrawX - size.Width))
        End If
        Dim rectangle As New Rectangle(X, Y, CInt(size.Width), CInt(size.Height))
        Return rectangle
    End Function
#End Region 'Coord dawing functions

#End Region 'TT functions

#Region "TT-functions: prepare texts"
#Region "ToolTip text prepare function"
    ''' <summary>
    ''' Turns a position into a fraction ValSum from 0 to 1 along the axis MPosition names, then
    ''' formats it by DDigits and TView. Pointer coordinates stop at Width - 1 or Height - 1, so
    ''' positions within 2 pixels of the right or bottom edge snap to the edge to make the extreme
    ''' value reachable. For example, with MaxTop and Height 200, e.Y 199 becomes 200 and ValSum
    ''' becomes 0.
    ''' </summary>
    Private Function PrepareTipsText(ByVal MPosition As TTMaxPosition, ByVal DDigits As TTDecimalDigits, ByVal TView As TTViewStyle, ByVal eX As Integer, ByVal eY As Integer) As String
        Dim DDigitsMask, OutText As String
        Dim ValSum As Double = 1
        OutText = ""
        DDigitsMask = ""

        Select Case MPosition
            Case TTMaxPosition.MaxLeft 'Top of ToolTip is left
                If Me.PictureBoxTT.Width - eX <= 2 Then
                    eX = Me.PictureBoxTT.Width
                End If
                ValSum = 1 - eX / Me.PictureBoxTT.Width
            Case TTMaxPosition.MaxRight 'Top of ToolTip is right
                If Me.PictureBoxTT.Width - eX <= 2 Then
                    eX = Me.PictureBoxTT.Width
                End If
                ValSum = eX / Me.PictureBoxTT.Width
            Case TTMaxPosition.MaxTop 'Top of ToolTip is top
                If Me.PictureBoxTT.Height - eY <= 2 Then
                    eY = Me.PictureBoxTT.Height
                End If
                ValSum = 1 - eY / Me.PictureBoxTT.Height
            Case TTMaxPosition.MaxBottom 'Top of ToolTip is at bottom
                If Me.PictureBoxTT.Height - eY <= 2 Then
                    eY = Me.PictureBoxTT.Height
                End If
                ValSum = eY / Me.PictureBoxTT.Height
        End Select

        ' Only the 0 before the point forces a digit, so 0.5 prints as 0.50 with TwoDigits, and
        ' the leading # signs add nothing for short numbers.
        Select Case DDigits
            Case TTDecimalDigits.OneDigit
                'Return 1 decimal digit in output text
                DDigitsMask = "#######0.0"
            Case TTDecimalDigits.TwoDigits
                'Return 2 decimal digits in output text
                DDigitsMask = "#######0.00"
            Case Else
                'Return no decimal digits in output text
                DDigitsMask = "#######0"
        End Select

        ' NumValue maps ValSum linearly into the Y range: YMin 0, YMax 100 and ValSum 0.75 give
        ' 75.00 with TwoDigits. The appended % makes the formatter multiply by 100, so Percent
        ' shows 0.75 as 75.00%. None leaves OutText empty.
        Select Case TView
            Case TTViewStyle.NumValue
                'Return number value of CD (top -- up, bottom -- down)

                OutText = Format(((Me.YMaxValue - Me.YMinValue) * ValSum + Me.YMinValue), DDigitsMask)
            Case TTViewStyle.Percent
                'Return as "percent" text
                OutText = Format(ValSum, DDigitsMask & "%")
        End Select

        Return (OutText)
    End Function
#End Region 'ToolTip text prepare function

#Region "Prepare coord text functions"
    ''' <summary>
    ''' Maps the pointer's X fraction onto the time range in ticks; Y is not used. For example,
    ''' Width 400, X 100 and a range of 10:00:00 to 12:00:00 give 10:30:00.
    ''' </summary>
    Private Function PrepareYCoordTipText(ByVal X As Integer, ByVal Y As Integer) As String
        Dim CoordText, TimeFormat As String
        Dim ValSum As Double
        Dim ticks As Long
        CoordText = ""
        TimeFormat = ""

        'Prepare text of Y-coord
        'Prepare Valueue for Y coordinate
        ValSum = X / Me.PictureBoxTT.Width
        'Сохраняем значение в сумме
        'Used long type, cause "Date" type can have
        ticks = CLng((XMaxViewValue.Ticks - (XMinViewValue.Ticks)) * ValSum + XMinViewValue.Ticks)

        'Set output format for value
        Select Case Me.DateViewStyle
            Case TTDateViewStyle.LongDate
                TimeFormat = "yyyy-MM-dd HH:mm:ss"
            Case TTDateViewStyle.ShortDate
                TimeFormat = "HH:mm:ss"
        End Select

        ' FromBinary reads the value as plain ticks with Unspecified kind whenever the top two
        ' bits are zero, which holds for every tick count inside DateTime's range.
        CoordText = Format(Date.FromBinary(ticks), TimeFormat)
        Return (CoordText)
    End Function

    ''' <summary>
    ''' Always a whole-number percentage along the TTMPosition axis, ignoring DecimalDigits and
    ''' ValueViewStyle. For example, MaxTop, Height 200 and Y 50 give "75%".
    ''' </summary>
    Private Function PrepareXCoordTipText(ByVal X As Integer, ByVal Y As Integer) As String
        Return PrepareTipsText(Me.TTMPosition, TTDecimalDigits.None, TTViewStyle.Percent, X, Y)
    End Function
#End Region 'Prepare coord text functions
#End Region 'TT-functions: prepare texts

    ''' <summary>
    ''' Stretching makes the image fill the box, so a pointer's fraction of the box is the same
    ''' fraction of the picture.
    ''' </summary>
    Private Sub ComplexPB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBoxTT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Image = Nothing

    End Sub


    ''' <summary>
    ''' The setter stores a new Bitmap copy, so the caller may dispose or reuse its own image
    ''' afterwards. Nothing is ignored and keeps the current image.
    ''' </summary>
    Public Property Image() As System.Drawing.Image
        Get
            Return Me.PictureBoxTT.Image
        End Get
        Set(ByVal Value As System.Drawing.Image)
            If Value IsNot Nothing Then
                Value = New System.Drawing.Bitmap(Value)
                Me.PictureBoxTT.Image = Value
            End If
        End Set
    End Property
End Class
