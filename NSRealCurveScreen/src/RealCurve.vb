''' <summary>
''' Plots several named channels of time-stamped samples as polylines on Pic, with a value scale
''' drawn on PicStaff and time labels on PicTime. Callers register channels with SetCurve, set the
''' time window with SetTime, then push one sample per channel with DrawCurve. PaintCurve rebuilds
''' the images from the shared lists m_Points (one sample list per channel) and m_Time (one shared
''' timestamp list), both kept newest-first at matching indexes. m_Horizontal selects the layout:
''' when True, time runs down the vertical axis with the newest at the top and values run across.
''' Property changes and resizes only enable ReSizeTimer, whose tick lays out the three boxes and
''' repaints once.
''' </summary>
Public Class RealCurve

#Region "DECLARE"
    ''' <summary>
    ''' Each of the three bitmap and Graphics pairs starts as a 10x10 placeholder; the paint and
    ''' label routines dispose the pair and rebuild it at the current box size before drawing.
    ''' </summary>
    Private m_BitMap As New Bitmap(10, 10)
    Private m_Graphics As Graphics = Graphics.FromImage(m_BitMap)

    Private m_CoordinateBitMap As New Bitmap(10, 10)
    Private m_CoordinateGraphics As Graphics = Graphics.FromImage(m_CoordinateBitMap)

    Private m_TimeBitMap As New Bitmap(10, 10)
    Private m_TimeGraphic As Graphics = Graphics.FromImage(m_TimeBitMap)

    ''' <summary>
    ''' Inclusive range of channel indexes that Curve draws; -1 in either field means no curves are
    ''' drawn.
    ''' </summary>
    Private m_stIndex As Integer = -1
    Private m_edIndex As Integer = -1
    ''' <summary>
    ''' One ArrayList of Single per channel, at the same index as its name in StrNonius; index 0
    ''' holds the newest sample, matching m_Time.
    ''' </summary>
    Private m_Points As New ArrayList
    ''' <summary>
    ''' The dashed-grid colour is read by DashedCoordColor_X and the solid-grid colour by
    ''' RealCoordColor_X; DrawCoordinate uses them for odd and even grid lines.
    ''' </summary>
    Private m_CordBrushColor As Color = Color.FromArgb(224, 224, 224)
    Private m_CordColor As Color = Color.FromArgb(224, 224, 224)
    ''' <summary>
    ''' Channel names, kept index-aligned with m_Points by InSertCHAN; a name is also drawn as the
    ''' label of its marker.
    ''' </summary>
    Private StrNonius As New ArrayList
    ''' <summary>
    ''' Per-channel value ranges used by CountP_Y unless m_IsAbsRang selects the shared range set by
    ''' SetAbsCoord.
    ''' </summary>
    Private m_UpRang() As Single
    Private m_LowRang() As Single
    Private fColorCHAN() As Pen

    Private m_IsAbsRang As Boolean = False
    Private m_AbsUpRang As Single
    Private m_AbsLowRang As Single
    ''' <summary>
    ''' The default start lies far in the past, so TidyTime prunes nothing until SetTime is called.
    ''' </summary>
    Private m_STime As New Date(100, 1, 1)
    Private m_ETime As Date
    ''' <summary>
    ''' Timestamps of the pushed samples, newest at index 0; entry i belongs to entry i of every
    ''' channel's sample list.
    ''' </summary>
    Private m_Time As New ArrayList
    ''' <summary>
    ''' Curve resets this to True before drawing and Nonius sets it back to False for each marker it
    ''' draws, so after a paint that drew at least one marker, later repaints keep drawing curves.
    ''' </summary>
    Private m_BackgroundOnly As Boolean = True
    ''' <summary>
    ''' Eleven scale labels for the staff, index 0 at the low end; SetAbsCoord and SetPercentCoord
    ''' rewrite them.
    ''' </summary>
    Private Lbl_Y() As String = {"0%", "10%", "20%", "30%", "40%", "50%", "60%", "70%", "80%", "90%", "100%"}
    ''' <summary>
    ''' Eleven time labels, index 0 for the window start and index 10 for its end; SetTime rewrites
    ''' them.
    ''' </summary>
    Private Lbl_X() As String = {"12:00:00", "12:00:01", "12:00:02", "12:00:03", "12:00:04", "12:00:05", "12:00:06", "12:00:07", "12:00:08", "12:00:09", "12:00:10"}
    Private m_Horizontal As Boolean = True
#End Region
#Region "Graphic"
    ''' <summary>
    ''' Returns and sets m_Horizontal; True puts the staff across the top and the time column at the
    ''' right, with time mapped to the vertical axis.
    ''' </summary>
    Public Property IsVertical() As Boolean
        Get
            Return m_Horizontal
        End Get
        Set(ByVal Horizontal As Boolean)
            m_Horizontal = Horizontal
            If m_Horizontal Then
                PicStaff.Location = New Point(3, 0)
                PicStaff.Size = New Size(595, 58)

                PicTime.Location = New Point(604, 3)
                PicTime.Size = New Size(85, 563)

                Pic.Location = New System.Drawing.Point(3, 60)
                Me.Pic.Size = New System.Drawing.Size(595, 506)

                Me.Pic.DrawCoordStyle = ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord.No
                Me.Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.View_Vertical
            Else
                PicStaff.Location = New System.Drawing.Point(2, 4)
                PicStaff.Size = New Size(50, 521)

                PicTime.Location = New System.Drawing.Point(2, 526)
                PicTime.Size = New Size(684, 19)

                Pic.Location = New System.Drawing.Point(58, 14)
                Pic.Size = New System.Drawing.Size(595, 506)
            End If
            ' The fixed sizes set above are only a starting point; the timer tick resizes the
            ' boxes to the control and repaints with the new orientation.
            ReSizeTimer.Enabled = True
        End Set
    End Property
    Public Property RealCoordColor_X() As Color
        Get
            Return Me.m_CordColor
        End Get
        Set(ByVal value As Color)
            m_CordColor = value
            ReSizeTimer.Enabled = True
        End Set
    End Property
    Public Property DashedCoordColor_X() As Color
        Get
            Return Me.m_CordBrushColor
        End Get
        Set(ByVal value As Color)
            Me.m_CordBrushColor = value
            ReSizeTimer.Enabled = True
        End Set
    End Property
    Public Property PTimeTextColor() As Color
        Get
            Return Pic.CoordTextColor
        End Get
        Set(ByVal value As Color)
            Pic.CoordTextColor = value
        End Set
    End Property
    Public Property PTimeBackColor() As Color
        Get
            Return Pic.CoordColor
        End Get
        Set(ByVal value As Color)
            Pic.CoordColor = value
        End Set
    End Property
    Public Property PVTextColor() As Color
        Get
            Return Pic.CursorTipTextColor
        End Get
        Set(ByVal value As Color)
            Pic.CursorTipTextColor = value
        End Set
    End Property

    Public Property PVBackColor() As Color
        Get
            Return Pic.CursorTipColor
        End Get
        Set(ByVal value As Color)
            Pic.CursorTipColor = value
        End Set
    End Property

    Public Property ValueViewStyle() As ComplexPB_ZALSAREL.ComplexPB.TTViewStyle
        Get
            Return Pic.ValueViewStyle
        End Get
        Set(ByVal Style As ComplexPB_ZALSAREL.ComplexPB.TTViewStyle)
            ' In the m_Horizontal layout the style is forced to View_Vertical whatever value is
            ' passed.
            If Not m_Horizontal Then
                Pic.ValueViewStyle = Style
            Else
                Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.View_Vertical
            End If
        End Set
    End Property
    Public Property DrawCoordStyle() As ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord
        Get
            Return Pic.DrawCoordStyle
        End Get
        Set(ByVal Style As ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord)
            ' In the m_Horizontal layout coordinate drawing is kept at No whatever value is
            ' passed.
            If Not m_Horizontal Then
                Pic.DrawCoordStyle = Style
            Else
                Pic.DrawCoordStyle = ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord.No
            End If
        End Set
    End Property
    ''' <summary>
    ''' Switches every channel to one shared value range, relabels the scale in ten equal steps and
    ''' repaints; curves appear only if m_BackgroundOnly is already False.
    ''' </summary>
    Public Sub SetAbsCoord(ByVal UpRang As Single, ByVal LowRang As Single)
        Dim cnt As Integer
        Dim ForCnt As Single
        m_IsAbsRang = True
        Me.Pic.YMaxViewValue = UpRang
        Me.Pic.YMinViewValue = LowRang

        m_AbsUpRang = UpRang
        m_AbsLowRang = LowRang
        If Me.Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.View_Vertical Then
        Else
            Me.Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.View
        End If

        ' Step between labels; for 0 to 100 it is 10, so labels read 0, 10 … 100 unformatted,
        ' while a fractional step such as 10.5 sends each label through the "0." format as a
        ' rounded whole number.
        ForCnt = (UpRang - LowRang) / 10
        If ForCnt - CInt(ForCnt) <> 0 Then
            For cnt = 0 To 9
                Lbl_Y(cnt) = Format(LowRang + ForCnt * cnt, "0.")
            Next
            Lbl_Y(10) = Format(UpRang, "0.")
        Else
            For cnt = 0 To 9
                Lbl_Y(cnt) = (LowRang + ForCnt * cnt).ToString
            Next
            Lbl_Y(10) = UpRang.ToString
        End If
        PaintCurve()
    End Sub

    Public Sub SetPercentCoord()
        Dim cnt As Integer
        Me.Pic.YMaxViewValue = 100
        Me.Pic.YMinViewValue = 0
        m_IsAbsRang = False
        If Me.Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.View_Vertical Then
        Else
            Me.Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.View_Percent
        End If

        ' Labels become 0%, 10% … 100%; CountP_Y then uses each channel's own range again because
        ' m_IsAbsRang is now False.
        For cnt = 0 To 10
            Me.Lbl_Y(cnt) = (cnt * 10).ToString & "%"
        Next
        PaintCurve()
    End Sub
#End Region
#Region "Curve"
    ''' <summary>
    ''' Changes one channel's own range; ignored before SetCurve has sized the arrays or when Index
    ''' is outside them. m_LowRang is sized together with m_UpRang in SetCurve, so one bounds check
    ''' covers both.
    ''' </summary>
    Public Sub SetCurveRang(ByVal Index As Integer, ByVal UpRang As Single, ByVal LowRang As Single)
        If m_UpRang Is Nothing Then Exit Sub
        If m_UpRang.Length = 0 Then Exit Sub

        If Index < 0 Or Index > UBound(m_UpRang) Then Exit Sub


        m_UpRang(Index) = UpRang
        m_LowRang(Index) = LowRang
        PaintCurve()
    End Sub

    ''' <summary>
    ''' Chooses the inclusive channel range Curve draws and forces curves on for this repaint; if
    ''' either index is past the last channel the previous range is kept.
    ''' </summary>
    Public Sub SelShowCurve(ByVal startIndex As Integer, ByVal endIndex As Integer)

        If StrNonius Is Nothing Then
            m_stIndex = -1
            m_edIndex = -1
        ElseIf StrNonius.Count = 0 Then
            m_stIndex = -1
            m_edIndex = -1
        ElseIf startIndex <= StrNonius.Count - 1 And endIndex <= StrNonius.Count - 1 Then
            m_stIndex = startIndex
            m_edIndex = endIndex
        End If
        m_BackgroundOnly = False
        PaintCurve()
    End Sub

    ''' <summary>
    ''' Rebuilds the channel set from the names in ch, then copies the ranges and pens; any
    ''' exception ends the method silently with the later steps undone. With NeedClearPoint False,
    ''' existing samples and times are kept and newly added channels start with empty lists.
    ''' </summary>
    Public Sub SetCurve(ByVal ch() As String, ByVal UpRang() As Single, ByVal LowRang() As Single, ByVal CHAN_ForeColor() As Pen, Optional ByVal NeedClearPoint As Boolean = True)
        Try
            Call InSertCHAN(ch)
            If NeedClearPoint Then
                m_Time.Clear()
                Call ClearPoints()
            End If

            ' The arrays are sized by ch, so UpRang, LowRang and CHAN_ForeColor need at least one
            ' entry per name in the order of ch.
            ReDim fColorCHAN(ch.Length - 1)
            ReDim m_UpRang(ch.Length - 1)
            ReDim m_LowRang(ch.Length - 1)

            Array.Copy(UpRang, m_UpRang, UpRang.Length)
            Array.Copy(LowRang, m_LowRang, LowRang.Length)
            ' Array.Copy copies Pen references, so the caller's pens are the objects chColor later
            ' recolours.
            Array.Copy(CHAN_ForeColor, fColorCHAN, fColorCHAN.Length)

            ' After a new channel set only channel 0 is shown until SelShowCurve widens the range.
            If StrNonius IsNot Nothing Then
                If StrNonius.Count = 0 Then
                    m_stIndex = -1
                    m_edIndex = -1
                Else
                    m_stIndex = 0
                    m_edIndex = 0
                End If
            Else
                m_stIndex = -1
                m_edIndex = -1
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Recolours one channel's pen in place and repaints; an index outside the pen array is
    ''' ignored.
    ''' </summary>
    Public Sub chColor(ByVal Index As Integer, ByVal cColor As Color)
        If fColorCHAN Is Nothing Then Exit Sub
        If fColorCHAN.Length = 0 Then Exit Sub

        If Index > UBound(fColorCHAN) Or Index < 0 Then Exit Sub


        fColorCHAN(Index).Color = cColor
        PaintCurve()
    End Sub
    ''' <summary>
    ''' Makes StrNonius and m_Points follow NewCH while keeping each surviving channel's samples
    ''' with its name. A name not present is inserted at its position with an empty sample list; a
    ''' name already present elsewhere is left where it is; names absent from NewCH are removed with
    ''' their lists.
    ''' </summary>
    Private Sub InSertCHAN(ByVal NewCH() As String)
        Dim cnt As Short
        Dim i As Integer
        Dim cnt2 As Short
        Dim str As String = ""
        Dim m_Data_ArrayList As ArrayList

        ' First registration: names and empty lists are appended in the given order.
        If StrNonius.Count = 0 Then
            For cnt = 0 To NewCH.Length - 1
                m_Data_ArrayList = New ArrayList
                Call AddList(cnt, m_Data_ArrayList, m_Points)
                m_Data_ArrayList = Nothing
                str = NewCH(cnt)
                Call AddList(cnt, str, StrNonius)

            Next
        Else
            For cnt = 0 To NewCH.Length - 1
                str = NewCH(cnt)
                If cnt <= StrNonius.Count - 1 Then
                    ' Example: old [A, C], new [A, B, C]; at position 1, C differs and B is
                    ' absent, so B is inserted there with an empty list, giving [A, B, C].
                    If CStr(StrNonius(cnt)) <> str And StrNonius.IndexOf(str) = -1 Then
                        Call AddList(cnt, str, StrNonius)
                        m_Data_ArrayList = New ArrayList
                        Call AddList(cnt, m_Data_ArrayList, m_Points)
                        m_Data_ArrayList = Nothing

                    End If
                Else
                    Call AddList(cnt, str, StrNonius)
                    m_Data_ArrayList = New ArrayList
                    Call AddList(cnt, m_Data_ArrayList, m_Points)
                    m_Data_ArrayList = Nothing

                End If
            Next
            ' Example: old [A, B, C], new [A, C]; B is absent from NewCH, so it and its samples
            ' are removed and cnt steps back so the shifted C is checked.
            For cnt = 0 To StrNonius.Count - 1
                ' The For bound was fixed on entry, so this guard stops the loop once removals
                ' shorten the list.
                If cnt > StrNonius.Count - 1 Then Exit For

                i = Array.IndexOf(NewCH, CStr(StrNonius(cnt)))
                If i = -1 Then
                    StrNonius.RemoveAt(cnt)
                    m_Points.RemoveAt(cnt)
                    cnt = cnt - 1
                End If
            Next
        End If
    End Sub
#End Region
#Region "Time"
    ''' <summary>
    ''' Note the argument order, end time first. Sets the window for CountP_X and Pic, rebuilds the
    ''' time labels and prunes old samples; it does not repaint the curves.
    ''' </summary>
    Public Sub SetTime(ByVal EndTime As Date, ByVal StartTime As Date)
        m_ETime = EndTime
        m_STime = StartTime

        Dim i As Integer
        Dim Sp As TimeSpan = m_ETime.Subtract(m_STime)

        Me.Lbl_X(0) = Format(m_STime.Hour, "00") & ":" & Format(m_STime.Minute, "00") & ":" & Format(m_STime.Second, "00")

        i = 0
        Dim TpForm As Single
        ' Label spacing in seconds; for 12:00:00 to 12:10:00 it is 60, giving labels 12:01:00
        ' through 12:09:00.
        TpForm = CSng(Sp.TotalSeconds / 10)
        For i = 1 To 9
            Dim ER As Date = m_STime.AddSeconds(i * TpForm)
            Me.Lbl_X(i) = Format(ER.Hour, "00") & ":" & Format(ER.Minute, "00") & ":" & Format(ER.Second, "00")
        Next
        ' Only the end label carries month and day.
        Me.Lbl_X(10) = Format(m_ETime.Month, "00") & "-" & Format(m_ETime.Day, "00") & " " & Format(m_ETime.Hour, "00") & ":" & Format(m_ETime.Minute, "00") & ":" & Format(m_ETime.Second, "00")
        Me.Pic.XMaxViewValue = m_ETime
        Me.Pic.XMinViewValue = m_STime

        m_TimeGraphic.Dispose()
        m_TimeBitMap.Dispose()
        m_TimeBitMap = New Bitmap(PicTime.Width, PicTime.Height)
        m_TimeGraphic = Graphics.FromImage(m_TimeBitMap)
        Call SetLblCoordinate(m_TimeGraphic)
        PicTime.Image = m_TimeBitMap

        ' Pruning runs after m_STime is updated so the new start decides which samples are
        ' dropped.
        Call TidyTime()

    End Sub

#End Region
#Region "Curve"
    Public Sub RefreshCurve()
        m_BackgroundOnly = False
        Call PaintCurve()
    End Sub

    ''' <summary>
    ''' Pushes one sample per channel, Data(i) to channel i, plus one timestamp, all at index 0;
    ''' Data must not have more entries than there are channels. NeedDraw False lets a caller push
    ''' several samples before one repaint.
    ''' </summary>
    Public Sub DrawCurve(ByVal Data() As Single, ByVal Time As Date, ByVal NeedDraw As Boolean)
        Dim i As Integer
        For i = 0 To Data.Length - 1
            Call AddData(i, Data(i))
        Next

        Call AddTime(Time)
        If NeedDraw Then
            m_BackgroundOnly = False
            PaintCurve()
        End If
    End Sub

    Private Sub AddData(ByVal IndexNum As Integer, ByRef value As Single)
        Dim items As ArrayList = CType(m_Points(IndexNum), ArrayList)
        items.Insert(0, value)
    End Sub

    Private Sub AddTime(ByVal value As DateTime)
        m_Time.Insert(0, value)
    End Sub
    ''' <summary>
    ''' Drops samples older than the window start, with the matching entry in every channel. The
    ''' first older sample met, walking from newest, is kept so the curve can still reach the
    ''' window's start edge. Example: start 12:00:00 and times 12:00:05, 11:59:59, 11:59:58,
    ''' 11:59:57 leave 12:00:05 and 11:59:59.
    ''' </summary>
    Private Sub TidyTime()
        Dim NewTime As Date
        Dim i As Integer

        Dim Counts As Integer = 0
        Dim IsFirstTime As Boolean = True
        If m_Time Is Nothing Then Exit Sub
        If m_Time.Count = 0 Then Exit Sub
        Counts = m_Time.Count - 1
        Dim sp As TimeSpan
        For i = 0 To Counts - 1
            If i > m_Time.Count - 1 Then Exit For

            NewTime = CDate(m_Time(i))
            sp = m_STime.Subtract(NewTime)
            ' Positive means strictly before the start; a sample exactly at the start is kept.
            If sp.TotalMilliseconds > 0 Then
                If IsFirstTime Then
                    IsFirstTime = False
                Else
                    m_Time.RemoveAt(i)
                    Call TidyData(i)
                    ' Removal shifts the next entry into index i, so i steps back to examine it.
                    i = i - 1
                    Counts = m_Time.Count - 1
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Removes entry Index from each channel's sample list; lists too short to hold it are skipped.
    ''' </summary>
    Private Sub TidyData(ByVal Index As Integer)
        Dim IndexNum As Integer = 0
        If m_Points Is Nothing Then Exit Sub
        If m_Points.Count = 0 Then Exit Sub

        Dim items As ArrayList
        For IndexNum = 0 To m_Points.Count - 1
            items = CType(m_Points(IndexNum), ArrayList)
            If items Is Nothing Then Continue For
            If items.Count = 0 Or Index > items.Count - 1 Then Continue For

            items.RemoveAt(Index)
        Next
    End Sub
#End Region

#Region "Lists"
    ''' <summary>
    ''' Index may equal the list count, in which case the object is appended.
    ''' </summary>
    Private Sub AddList(ByVal Index As Integer, ByVal obj As Object, ByRef List As ArrayList)
        List.Insert(Index, obj)
    End Sub

    Private Sub InsertTime(ByVal Index As Integer, ByRef time As Date, ByRef Data_List As ArrayList)
        Dim NewTime As Date = time
        Data_List.Insert(Index, NewTime)
    End Sub
#End Region
#Region "Labels"
    ''' <summary>
    ''' Fills the time bitmap with Pic's back colour and draws the time labels. Spacing comes from
    ''' Pic's plotting area, TT_Height or TT_Wide divided into ten, so labels line up with the grid.
    ''' </summary>
    Private Sub SetLblCoordinate(ByRef e As Graphics)

        Dim NewFont As New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point)
        Dim Pw As Single, Ph As Single
        Dim i As Integer
        Ph = Pic.TT_Height / 10
        Pw = Pic.TT_Wide / 10
        i = 0

        Dim Rect As Rectangle = New Rectangle(0, 0, m_TimeBitMap.Width, m_TimeBitMap.Height)
        Dim RectBrush As SolidBrush = New SolidBrush(Pic.BackColor)
        e.FillRectangle(RectBrush, Rect)

        ' Every second label, top to bottom from end to start: Lbl_X(10) at y 0 and Lbl_X(0) at
        ' ten steps down, matching CountP_X, which puts the newest time at the top.
        If m_Horizontal Then
            For i = 0 To 10 Step 2
                e.DrawString(Lbl_X(10 - i), NewFont, Brushes.Black, 0, Ph * i)
            Next
        Else
            ' Start label at the left edge, labels 8 to 2 shifted 25 pixels left of their grid
            ' line, end label right-aligned to the bitmap width.
            e.DrawString(Lbl_X(0), NewFont, Brushes.Black, 0, 0)
            For i = 8 To 2 Step -2
                e.DrawString(Lbl_X(i), NewFont, Brushes.Black, Pw * i - 25, 0)
            Next
            e.DrawString(Lbl_X(10), NewFont, Brushes.Black, e.VisibleClipBounds.Width - e.MeasureString(Lbl_X(10), NewFont).Width, 0)

        End If
        NewFont.Dispose()
        RectBrush.Dispose()
    End Sub
#End Region
#Region "Get Functions"
    ''' <summary>
    ''' The returned bitmap is the live one; the next PaintCurve or ClearCurves disposes it, so
    ''' callers must copy it before keeping it.
    ''' </summary>
    Public Function Get_Image() As Bitmap
        Return m_BitMap
    End Function

    Public Function get_Coordinate() As Bitmap
        Return m_CoordinateBitMap
    End Function

    Public Function Get_Time() As Bitmap
        Return m_TimeBitMap
    End Function

    Public Function get_RealDateET() As Date
        Return m_ETime
    End Function

    Public Function get_RealDataST() As Date
        Return m_STime
    End Function
#End Region
#Region "Clear"
    ''' <summary>
    ''' Redraws an empty grid and scale; sample data stays. m_BackgroundOnly True keeps curves off
    ''' later repaints until RefreshCurve, DrawCurve with NeedDraw, or SelShowCurve.
    ''' </summary>
    Public Sub ClearCurves()
        m_Graphics.Dispose()
        m_BitMap.Dispose()

        m_CoordinateGraphics.Dispose()
        m_CoordinateBitMap.Dispose()

        m_CoordinateBitMap = New Bitmap(PicStaff.Width, PicStaff.Height)
        m_CoordinateGraphics = Graphics.FromImage(m_CoordinateBitMap)

        m_BitMap = New Bitmap(Pic.TT_Wide, Pic.TT_Height)
        m_Graphics = Graphics.FromImage(m_BitMap)

        Call DrawStaff(m_CoordinateGraphics)
        Call DrawCoordinate(m_Graphics)

        Pic.Image = m_BitMap

        PicStaff.Image = m_CoordinateBitMap
        m_BackgroundOnly = True
    End Sub
    ''' <summary>
    ''' Empties each channel's list but keeps the lists, so their indexes stay aligned with
    ''' StrNonius.
    ''' </summary>
    Private Sub ClearPoints()

        Dim i As Integer
        If m_Points Is Nothing Then Exit Sub
        If m_Points.Count = 0 Then Exit Sub

        Dim m_Data_ArrayList As ArrayList
        For i = 0 To m_Points.Count - 1
            m_Data_ArrayList = CType(m_Points(i), ArrayList)
            m_Data_ArrayList.Clear()
        Next
    End Sub
#End Region
#Region "Draw Controls"
    ''' <summary>
    ''' Draws the value scale on the staff bitmap over Pic's back colour: a tick every 2 percent,
    ''' with longer ticks every 10 percent, and the eleven Lbl_Y labels.
    ''' </summary>
    Private Sub DrawStaff(ByRef e As Graphics)
        Dim STBar, STBars As Single
        STBars = 0
        Dim i As Integer
        Dim myPen As New Pen(Color.BlueViolet, 0.2)
        Dim Rect As Rectangle = New Rectangle(0, 0, m_CoordinateBitMap.Width, m_CoordinateBitMap.Height)
        Dim RectBrush As SolidBrush = New SolidBrush(Pic.BackColor)
        e.FillRectangle(RectBrush, Rect)
        If m_Horizontal Then
            STBars = Pic.Width / 100
            STBar = PicStaff.Height
            For i = 0 To 100 Step 2
                ' Ticks are offset by Pic.Left because the staff spans the full control width
                ' while the plot starts at Pic.Left, so each tick sits over the matching value
                ' column.
                STBars = ((i * Pic.Width) / 100) + Pic.Left
                If i Mod 10 <> 0 Then
                    e.DrawLine(myPen, STBars, CType(STBar, Long) \ 2 + 12, STBars, STBar)
                Else
                    e.DrawLine(myPen, STBars, CType(STBar, Long) \ 2 - 10, STBars, STBar)
                End If
            Next
            Dim NewFont As New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point)
            STBars = Pic.Width / 10
            For i = 0 To 10
                e.DrawString(Lbl_Y(i), NewFont, Brushes.Black, STBars * i - 0, 0)
            Next
            NewFont.Dispose()

        Else
            STBar = PicStaff.Height / 100
            For i = 2 To 98 Step 2
                STBars = i * STBar
                If i Mod 10 <> 0 Then
                    e.DrawLine(myPen, 0, STBars, PicStaff.Width \ 2 - 22, STBars)
                Else
                    e.DrawLine(myPen, 0, STBars, PicStaff.Width \ 2 + 17, STBars)
                End If
            Next

            Dim NewFont As New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point)
            STBar = PicStaff.Height / 10
            For i = 0 To 9
                ' Labels are right-aligned with index 0 near the bottom: for a height of 500 the
                ' step is 50, so Lbl_Y(0) is drawn at y 485 and Lbl_Y(9) at y 35; Lbl_Y(10) goes
                ' at the top.
                e.DrawString(Lbl_Y(i), NewFont, Brushes.Black, e.VisibleClipBounds.Width - e.MeasureString(Lbl_Y(i), NewFont).Width, STBar * (10 - i) - 15)
            Next
            e.DrawString(Lbl_Y(10), NewFont, Brushes.Black, e.VisibleClipBounds.Width - e.MeasureString(Lbl_Y(10), NewFont).Width, 0)
            NewFont.Dispose()
        End If
        myPen.Dispose()
        RectBrush.Dispose()


    End Sub


    ''' <summary>
    ''' Draws the plot grid, nine inner lines each way at tenths of TT_Wide and TT_Height. Both
    ''' orientations draw the same grid.
    ''' </summary>
    Private Sub DrawCoordinate(ByRef e As Graphics)
        Dim myPen As New Pen(m_CordColor, 0.2)
        Dim STBar, STBars As Single
        Dim i As Integer

        STBars = Pic.TT_Wide / 10
        STBar = Pic.TT_Height / 100
        Dim myPens As New Pen(m_CordBrushColor, 0.2)
        Dim Rect As Rectangle = New Rectangle(0, 0, m_BitMap.Width, m_BitMap.Height)
        Dim RectBrush As SolidBrush = New SolidBrush(Pic.BackColor)
        e.FillRectangle(RectBrush, Rect)

        myPens.DashCap = Drawing2D.DashCap.Round
        ' Pattern of a long dash, gap, near-zero dot drawn with round caps, and gap.
        myPens.DashPattern = New Single() {8, 3, 0.01F, 5}
        If m_Horizontal Then
            For i = 1 To 9
                ' The middle vertical line is moved 2.5 pixels right by widening the step by 0.5
                ' for i = 5 only; the step is restored after the line is drawn.
                If i = 5 Then
                    STBars = STBars + 0.5
                End If

                ' Odd lines use the dashed pen in the DashedCoordColor_X colour, even lines the
                ' solid pen in the RealCoordColor_X colour.
                If i Mod 2 <> 0 Then
                    e.DrawLine(myPens, 0, STBar * i * 10, Pic.TT_Wide, STBar * i * 10)
                    e.DrawLine(myPens, STBars * i, 0, STBars * i, Pic.TT_Height)
                Else
                    e.DrawLine(myPen, 0, STBar * i * 10, Pic.TT_Wide, STBar * i * 10)
                    e.DrawLine(myPen, STBars * i, 0, STBars * i, Pic.TT_Height)
                End If
                If i = 5 Then
                    STBars = STBars - 0.5
                End If
            Next
        Else
            For i = 1 To 9
                If i = 5 Then
                    STBars = STBars + 0.5
                End If

                If i Mod 2 <> 0 Then
                    e.DrawLine(myPens, 0, STBar * i * 10, Pic.TT_Wide, STBar * i * 10)
                    e.DrawLine(myPens, STBars * i, 0, STBars * i, Pic.TT_Height)
                Else
                    e.DrawLine(myPen, 0, STBar * i * 10, Pic.TT_Wide, STBar * i * 10)
                    e.DrawLine(myPen, STBars * i, 0, STBars * i, Pic.TT_Height)
                End If
                If i = 5 Then
                    STBars = STBars - 0.5
                End If
            Next
        End If
        myPen.Dispose()
        myPens.Dispose()
        RectBrush.Dispose()
    End Sub
#End Region
#Region "Value Cursor"
    ''' <summary>
    ''' Draws a channel's pointer and name on the staff at Value, the value-axis pixel of its newest
    ''' drawn point; NaN means the channel drew no segment, so no marker is drawn.
    ''' </summary>
    Private Sub Nonius(ByVal e As Graphics, ByVal Value As Single, ByVal str As String, ByVal ColorPen As Pen)
        Dim X, Y As Integer
        Y = PicStaff.Height
        X = PicStaff.Width
        Dim FP(4) As Point
        If Single.IsNaN(Value) Then Exit Sub
        ' This re-enables curves for later repaints after Curve reset the flag at its start.
        m_BackgroundOnly = False
        Value = CSng(Format(Value, "0.0"))

        ' Pentagon pointing down at the value column, 20 pixels wide, from a third of the staff
        ' height to its bottom edge, shifted by Pic.Left like the staff ticks.
        If m_Horizontal Then
            FP(0).Y = Y \ 3
            FP(0).X = CInt(Value) - 10 + Pic.Left
            FP(1).Y = FP(0).Y
            FP(1).X = CInt(Value) + 10 + Pic.Left

            FP(2).Y = CInt(Y * 0.7)
            FP(2).X = FP(1).X

            FP(3).Y = Y
            FP(3).X = CInt(Value) + Pic.Left

            FP(4).Y = FP(2).Y
            FP(4).X = FP(0).X
            Dim NewFont As New Font("Microsoft Sans Serif", 10, FontStyle.Regular, GraphicsUnit.Point)

            e.FillPolygon(ColorPen.Brush, FP, Drawing2D.FillMode.Alternate)
            e.DrawString(str, NewFont, Brushes.White, FP(0).X, FP(0).Y + 5)
            NewFont.Dispose()

        Else
            ' Pentagon pointing left with its tip at x 0 and a 16-pixel-high body centred on the
            ' value row.
            FP(0).X = X \ 2 - 15
            FP(0).Y = CInt(Value) - 8

            FP(1).X = X - 15
            FP(1).Y = FP(0).Y

            FP(2).X = FP(1).X
            FP(2).Y = CInt(Value) + 8

            FP(3).X = FP(0).X
            FP(3).Y = FP(2).Y

            FP(4).X = 0
            FP(4).Y = CInt(Value)
            Dim NewFont As New Font("Microsoft Sans Serif", 10, FontStyle.Regular, GraphicsUnit.Point)

            e.FillPolygon(ColorPen.Brush, FP, Drawing2D.FillMode.Alternate)
            e.DrawString(str, NewFont, Brushes.White, FP(0).X + 0.2F, FP(0).Y - 0.1F)
            NewFont.Dispose()
        End If
    End Sub
#End Region
#Region "ReSize"
    ''' <summary>
    ''' Lays out the three boxes to fill the control for the current orientation, rebuilds the time
    ''' labels and repaints. Any exception ends the tick silently.
    ''' </summary>
    Private Sub ReSizeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReSizeTimer.Tick
        Try
            ' Disabled first, so a burst of property changes and resizes leads to a single layout
            ' and repaint.
            ReSizeTimer.Enabled = False
            If m_Horizontal Then
                With Pic
                    .Top = PicStaff.Height
                    .Left = 15
                    .Width = Me.Width - PicTime.Width - .Left
                    ' Pic.Left, 15, also serves as the bottom margin here.
                    .Height = Me.Height - PicStaff.Height - .Left
                End With

                With PicStaff
                    .Left = 0
                    .Top = 0
                    .Width = Me.Width
                End With

                With PicTime
                    .Top = PicStaff.Height
                    .Left = Me.Width - .Width + 1
                    .Height = Me.Height - .Top
                End With
            Else
                ' Order matters here: PicStaff's height depends on PicTime.Top, and Pic's size
                ' depends on PicStaff.
                With PicTime
                    .Top = Me.Height - .Height - 1
                    .Width = Me.Width - .Left * 2
                End With

                With PicStaff
                    .Left = Me.Width - .Width - 1
                    .Top = 0
                    .Height = PicTime.Top - 1
                End With

                With Pic
                    .Top = 0
                    .Left = 1
                    .Width = PicStaff.Left - 1
                    .Height = PicStaff.Height
                End With
            End If

            ' The time bitmap is rebuilt at the new PicTime size before labels are drawn into it.
            m_TimeGraphic.Dispose()
            m_TimeBitMap.Dispose()
            m_TimeBitMap = New Bitmap(PicTime.Width, PicTime.Height)
            m_TimeGraphic = Graphics.FromImage(m_TimeBitMap)
            Call SetLblCoordinate(m_TimeGraphic)
            PicTime.Image = m_TimeBitMap
            Call PaintCurve()
        Catch ex As Exception
        End Try

    End Sub
#End Region
#Region "BackColorChanged"
    ''' <summary>
    ''' Rebuilds the time labels and repaints; both fill with Pic's back colour.
    ''' </summary>
    Private Sub RealCurve_BackColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.BackColorChanged
        m_TimeGraphic.Dispose()
        m_TimeBitMap.Dispose()
        m_TimeBitMap = New Bitmap(PicTime.Width, PicTime.Height)
        m_TimeGraphic = Graphics.FromImage(m_TimeBitMap)
        Call SetLblCoordinate(m_TimeGraphic)
        PicTime.Image = m_TimeBitMap
        Call PaintCurve()
    End Sub
#End Region
#Region "Resize"
    Private Sub DrawCurve_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A zero width or height is skipped, since bitmaps cannot be built at that size.
        If Me.Width > 0 And Me.Height > 0 Then

            ReSizeTimer.Enabled = True
        End If

    End Sub
#End Region
#Region "Draw Lines"
    ''' <summary>
    ''' Rebuilds both bitmaps at the current sizes on every call. The grid and scale are always
    ''' drawn; curves and markers only when m_BackgroundOnly is False. The plot bitmap is TT_Wide by
    ''' TT_Height, the sizes CountP_X and CountP_Y scale to.
    ''' </summary>
    Private Sub PaintCurve()
        m_CoordinateGraphics.Dispose()
        m_CoordinateBitMap.Dispose()

        m_CoordinateBitMap = New Bitmap(PicStaff.Width, PicStaff.Height)
        m_CoordinateGraphics = Graphics.FromImage(m_CoordinateBitMap)

        m_Graphics.Dispose()
        m_BitMap.Dispose()

        m_BitMap = New Bitmap(Pic.TT_Wide, Pic.TT_Height)
        m_Graphics = Graphics.FromImage(m_BitMap)

        ' The staff is redrawn before Curve because Nonius draws the channel markers onto
        ' m_CoordinateGraphics, on top of the ticks.
        DrawStaff(m_CoordinateGraphics)
        DrawCoordinate(m_Graphics)

        If Not m_BackgroundOnly Then Curve(m_Graphics)

        Pic.Image = m_BitMap
        PicStaff.Image = m_CoordinateBitMap
    End Sub

    ''' <summary>
    ''' Draws each selected channel as line segments between consecutive samples, then its marker on
    ''' the staff. Absolute range mode overrides the channel's own range. Pairs containing NaN are
    ''' skipped, leaving a gap in the line.
    ''' </summary>
    Private Sub Curve(ByVal e As Graphics)
        ' Reset so curves stop on later repaints unless Nonius draws a marker below.
        m_BackgroundOnly = True

        Dim ChannelNumber As Long = 0
        Dim i As Integer
        Dim P_TUD As Single = 0
        Dim P_TLR As Single = 0
        Dim P_NUD As Single = 0
        Dim P_NLR As Single = 0
        Dim myDataValue As Single

        Dim DatasArr As ArrayList
        If m_stIndex = -1 Or m_edIndex = -1 Then Exit Sub
        If m_Time Is Nothing Then Exit Sub
        ' At least two timestamps are needed to form a segment.
        If m_Time.Count <= 1 Then Exit Sub
        For ChannelNumber = m_stIndex To m_edIndex
            DatasArr = CType(m_Points(ChannelNumber), ArrayList)
            myDataValue = Single.NaN
            For i = 0 To DatasArr.Count - 2
                ' Stops where the samples outrun the timestamps, since sample lists can be longer
                ' than m_Time.
                If i > m_Time.Count - 2 Then Exit For
                If Single.IsNaN(CSng(DatasArr(i))) Or Single.IsNaN(CSng(DatasArr(i + 1))) Then Continue For
                ' Here time gives y (P_TUD) and value gives x (P_TLR); in the other orientation
                ' the roles swap, so the DrawLine call below serves both.
                If m_Horizontal Then
                    P_TUD = CountP_X(CDate(m_Time(i)))
                    If m_IsAbsRang Then
                        P_TLR = CountP_Y(CSng(DatasArr(i)), m_AbsUpRang, m_AbsLowRang)
                    Else
                        P_TLR = CountP_Y(CSng(DatasArr(i)), m_UpRang(ChannelNumber), m_LowRang(ChannelNumber))
                    End If

                    P_NUD = CountP_X(CDate(m_Time(i + 1)))
                    If m_IsAbsRang Then
                        P_NLR = CountP_Y(CSng(DatasArr(i + 1)), m_AbsUpRang, m_AbsLowRang)
                    Else
                        P_NLR = CountP_Y(CSng(DatasArr(i + 1)), m_UpRang(ChannelNumber), m_LowRang(ChannelNumber))
                    End If
                    ' Kept from the first drawable pair, the newest sample, as the marker
                    ' position.
                    If Single.IsNaN(myDataValue) Then
                        myDataValue = P_TLR
                    End If
                Else
                    P_TLR = CountP_X(CDate(m_Time(i)))

                    If m_IsAbsRang Then
                        P_TUD = CountP_Y(CSng(DatasArr(i)), m_AbsUpRang, m_AbsLowRang)
                    Else
                        P_TUD = CountP_Y(CSng(DatasArr(i)), m_UpRang(ChannelNumber), m_LowRang(ChannelNumber))
                    End If

                    P_NLR = CountP_X(CDate(m_Time(i + 1)))

                    If m_IsAbsRang Then
                        P_NUD = CountP_Y(CSng(DatasArr(i + 1)), m_AbsUpRang, m_AbsLowRang)
                    Else
                        P_NUD = CountP_Y(CSng(DatasArr(i + 1)), m_UpRang(ChannelNumber), m_LowRang(ChannelNumber))

                    End If
                    If Single.IsNaN(myDataValue) Then
                        myDataValue = P_TUD
                    End If
                End If

                e.DrawLine(fColorCHAN(ChannelNumber), P_TLR, P_TUD, P_NLR, P_NUD)

            Next

            Nonius(m_CoordinateGraphics, myDataValue, CStr(StrNonius(ChannelNumber)), fColorCHAN(ChannelNumber))
        Next

    End Sub

    ''' <summary>
    ''' Maps a time to its pixel along the time axis. With m_Horizontal the end time maps to 0 and
    ''' the start to TT_Height: for 12:00:00 to 12:10:00 and a height of 500, 12:05:00 gives -300000
    ''' / -600000 * 500 = 250. Times outside the window fall outside the plot.
    ''' </summary>
    Private Function CountP_X(ByVal DataTime As Date) As Single
        Dim Tp As Double
        Dim Sp As Double
        Dim Value As Single = 0.0

        If m_Horizontal Then
            Sp = m_STime.Subtract(m_ETime).TotalMilliseconds
            Tp = DataTime.Subtract(m_ETime).TotalMilliseconds
            Value = Single.Parse(CStr(Tp * (Pic.TT_Height / Sp)))
        Else
            ' Otherwise the start time maps to 0 and the end to TT_Wide, left to right.
            Sp = m_ETime.Subtract(m_STime).TotalMilliseconds
            Tp = DataTime.Subtract(m_STime).TotalMilliseconds
            Value = Single.Parse(CStr(Tp * (Pic.TT_Wide / Sp)))
        End If
        Return Value
    End Function

    ''' <summary>
    ''' Maps a value to its pixel along the value axis, clamped into the plot; values at or beyond a
    ''' bound never reach the division, so an equal UpRang and LowRang does not divide by zero.
    ''' </summary>
    Private Function CountP_Y(ByVal value As Single, ByVal UpRang As Single, ByVal LowRang As Single) As Single

        If m_Horizontal Then
            If value >= UpRang Then
                Return Pic.TT_Wide - 1
            ElseIf value <= LowRang Then
                Return 0.001
            Else
                ' Example: range 0 to 100 with TT_Wide 595 maps 40 to 238.
                Return Single.Parse(((value - LowRang) * (Pic.TT_Wide / (UpRang - LowRang))).ToString)
            End If

        Else
            ' The vertical axis is inverted so UpRang is at the top: range 0 to 100 with TT_Height
            ' 506 maps 25 to 506 - 126.5 = 379.5.
            If value >= UpRang Then
                Return 1
            ElseIf value <= LowRang Then
                Return Pic.TT_Height - 1
            Else
                Return Single.Parse((Pic.TT_Height - (value - LowRang) * (Pic.TT_Height / (UpRang - LowRang))).ToString)
            End If
        End If
    End Function

#End Region

End Class
