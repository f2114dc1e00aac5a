' Plots several channels of time-stamped values as line curves, with a value ruler, a time ruler
' and a background grid, each drawn into its own off-screen bitmap and shown in PicStaff, PicTime
' and Pic. Callers set channel names, ranges and pens with SetCurve, the time span with SetTime,
' and the value scale with SetAbsCoord or SetPercentCoord. They then pass data to DCurve and pick
' channels with SelShowCurve. Scale, data, selection and color changes call PaintCurve, which
' rebuilds the bitmaps, draws staff and grid, and lets Curve map each point through CountP_X and
' CountP_Y and place a marker per channel on the value ruler through Nonius. Layout changes go
' through ReSizeTimer, so several changes lead to one relayout and repaint.
Imports System.Drawing.Drawing2D


Public Class HisCurve

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    '曲线的图形对象
    Dim m_BitMap As New System.Drawing.Bitmap(10, 10) '创建曲线图形
    ''' <summary>
    ''' m_Graphics draws into m_BitMap, and the two are always disposed and recreated together. The
    ''' 10 by 10 size only lasts until the first repaint sizes it from Pic.
    ''' </summary>
    Dim m_Graphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(m_BitMap) '创建画布

    Dim m_CoordinateBitMap As New System.Drawing.Bitmap(10, 10) '创建坐标刻度图形
    ''' <summary>
    ''' Ruler bitmap and its canvas, rebuilt as a pair in PaintCurve and ClearCurves; Nonius also
    ''' draws the channel markers onto it.
    ''' </summary>
    Dim m_CoordinateGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(m_CoordinateBitMap) '创建画布

    Dim m_TimeBitMap As New System.Drawing.Bitmap(10, 10) '创建坐标刻度图形
    ''' <summary>
    ''' Time ruler bitmap and its canvas, rebuilt as a pair by SetTime, PaintCurve and the
    ''' BackColorChanged handler.
    ''' </summary>
    Dim m_TimeGraphic As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(m_TimeBitMap) '创建画布

    '定义数据类
    Dim m_stIndex As Integer = -1, m_edIndex As Integer = -1        '被选中曲线的数组下标
    ''' <summary>
    ''' Holds one copied Single array per channel, in channel order, filled by DCurve. Curve reads
    ''' element A for channel A, and NaN entries mark missing values.
    ''' </summary>
    Dim PrePoint As New ArrayList       '预处理数据

    ''' <summary>
    ''' Number of channels loaded by the last DCurve call: the smaller of the data count and the
    ''' channel count.
    ''' </summary>
    Dim m_CurveCounter As Integer ' 曲线数量变量

    ''' <summary>
    ''' Shared value range used in absolute mode by the one-argument CountP_Y; set by SetAbsCoord.
    ''' </summary>
    Dim m_AbsUpRang As Single = 100
    Dim m_AbsLowRang As Single = 0
    Dim m_CordBrushColor As System.Drawing.Color = System.Drawing.Color.FromArgb(224, 224, 224) '画刻度线的坐标笔刷色 default-细灰
    Dim m_CordColor As System.Drawing.Color = System.Drawing.Color.FromArgb(224, 224, 224) '画刻度线的坐标色 default-细灰

    ''' <summary>
    ''' Per-channel names, ranges and pens, all sized to the same length by SetCurve; index A in
    ''' each belongs to channel A.
    ''' </summary>
    Dim StrCH() As String
    Dim m_UpRang(), m_LowRang() As Single
    Dim fColorCHAN() As System.Drawing.Pen
    '曲线属性

    Dim m_STime As New Date(100, 1, 1), m_ETime As Date
    ''' <summary>
    ''' Time stamp for each point index, shared by all channels: point k of every curve is drawn at
    ''' m_Time(k).
    ''' </summary>
    Dim m_Time() As Date
    '属性变量
    Dim m_BackgroundOnly As Boolean = True
    ''' <summary>
    ''' True makes Curve scale every channel by the shared absolute range. False scales each channel
    ''' by its own range and labels the ruler in percent.
    ''' </summary>
    Dim m_IsAbsCoord As Boolean = True
    ''' <summary>
    ''' Eleven value-ruler labels for 0 to 10 tenths of the range, rewritten by SetAbsCoord and
    ''' SetPercentCoord and drawn by DrawStaff.
    ''' </summary>
    Dim Lbl_Y() As String = {"0%", "10%", "20%", "30%", "40%", "50%", "60%", "70%", "80%", "90%", "100%"}

    ''' <summary>
    ''' Eleven time-ruler labels filled by SetTime at tenths of the span, where only the last
    ''' carries month and day; SetLblCoordinate draws only the even-indexed ones.
    ''' </summary>
    Dim Lbl_X() As String = {"12:00:00", "12:00:01", "12:00:02", "12:00:03", "12:00:04", "12:00:05", "12:00:06", "12:00:07", "12:00:08", "12:00:09", "08-12 12:00:10"}

    ''' <summary>
    ''' True puts time down the plot and values across it; False puts time left to right and values
    ''' upward.
    ''' </summary>
    Dim m_Horizontal As Boolean = True '是否水平


#Region "界面属性和公共方法"
    ''' <summary>
    ''' Color of the solid even grid lines drawn by DrawCoordinate. Setting it only enables
    ''' ReSizeTimer, so the grid is redrawn on the next tick.
    ''' </summary>
    Property RealCoordColor_X() As System.Drawing.Color
        '设置画刻度线的坐标色。
        Set(ByVal value As System.Drawing.Color)
            m_CordColor = value
            ReSizeTimer.Enabled = True
        End Set
        Get
            RealCoordColor_X = m_CordColor
        End Get
    End Property

    ''' <summary>
    ''' True selects the horizontal layout stored in m_Horizontal and also forces Pic to the
    ''' X_Decade coordinate style and Percentage view. False selects the vertical layout and leaves
    ''' those two Pic settings as they were. The fixed positions set here are overwritten by
    ''' ReSizeTimer_Tick, which lays the three boxes out from the control's current size.
    ''' </summary>
    Property isVertical() As Boolean
        '设置是水平显示还是垂直显示。-20090316
        '水平显示时时间轴方向向左，标尺数值降序排列。
        '垂值显示时时间轴方向向下，标尺数值升序排列。
        Set(ByVal value As Boolean)
            Me.m_Horizontal = value
            If Me.m_Horizontal Then
                '水平显示
                Me.PicStaff.Location = New Point(3, 0)
                Me.PicStaff.Size = New Size(595, 58)

                Me.PicTime.Location = New Point(604, 3)
                Me.PicTime.Size = New Size(85, 563)

                Me.Pic.Location = New Point(3, 60)
                Me.Pic.Size = New Size(595, 506)
                '设置水平显示时不可用属性------20090306
                Me.Pic.DrawCoordStyle = ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord.X_Decade '绘画的刻度样式-----20090306
                Me.Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.Percentage ' 纵坐标类型-----20090306
            Else
                '垂直显示
                Me.PicStaff.Location = New Point(2, 4)
                Me.PicStaff.Size = New Size(50, 521)

                Me.PicTime.Location = New Point(2, 526)
                Me.PicTime.Size = New Size(684, 19)

                Me.Pic.Location = New Point(58, 14)
                Me.Pic.Size = New Size(595, 506)
            End If
            Me.ReSizeTimer.Enabled = True
        End Set
        Get
            isVertical = Me.m_Horizontal
        End Get
    End Property
    ''' <summary>
    ''' Color of the dashed odd grid lines; like RealCoordColor_X, it repaints through ReSizeTimer.
    ''' </summary>
    Property DashedCoordColor_X() As System.Drawing.Color
        '设置 网格线的坐标笔刷色。
        Set(ByVal value As System.Drawing.Color)
            m_CordBrushColor = value
            ReSizeTimer.Enabled = True
        End Set
        Get
            DashedCoordColor_X = m_CordBrushColor
        End Get
    End Property

    ''' <summary>
    ''' This and the next three properties pass straight through to Pic and do not repaint this
    ''' control's bitmaps.
    ''' </summary>
    Property PTimeTextColor() As System.Drawing.Color
        'Pic控件的时间标尺上的文本的颜色 
        Set(ByVal value As System.Drawing.Color)
            Pic.CoordTextColor = value
        End Set
        Get
            PTimeTextColor = Pic.CoordTextColor
        End Get
    End Property

    Property PTimeBackColor() As System.Drawing.Color
        'Pic控件的时间标尺的背景色
        Set(ByVal value As System.Drawing.Color)
            Pic.CoordColor = value
        End Set
        Get
            PTimeBackColor = Pic.CoordColor
        End Get
    End Property

    Property PVTextColor() As System.Drawing.Color
        'Pic控件的数值光标游标的文本的颜色
        Set(ByVal value As System.Drawing.Color)
            Pic.CursorTipTextColor = value
        End Set
        Get
            PVTextColor = Pic.CursorTipTextColor
        End Get
    End Property

    Property PVBackColor() As System.Drawing.Color
        'Pic控件的数值(时间)光标游标的背景色
        Set(ByVal value As System.Drawing.Color)
            Pic.CursorTipColor = value
        End Set
        Get
            PVBackColor = Pic.CursorTipColor
        End Get
    End Property

    ''' <summary>
    ''' In horizontal mode any value is replaced by Percentage, so the setting only takes effect in
    ''' vertical mode. The getter reads back whatever Pic holds.
    ''' </summary>
    Property ValueViewStyle() As ComplexPB_ZALSAREL.ComplexPB.TTViewStyle
        '数值显示样式(绝对值或百分比)，默认百分比
        Set(ByVal value As ComplexPB_ZALSAREL.ComplexPB.TTViewStyle)
            If Not Me.m_Horizontal Then
                '当处于水平显示时，不能设置此属性;此时其值为ValueViewStyle.Percentage
                Pic.ValueViewStyle = value
            Else
                Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.Percentage
            End If
            
        End Set
        Get
            ValueViewStyle = Pic.ValueViewStyle
        End Get
    End Property

    ''' <summary>
    ''' In horizontal mode any value is replaced by X_Decade; only vertical mode keeps the chosen
    ''' style.
    ''' </summary>
    Property DrawCoordStyle() As ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord
        '水平方向刻度样式。为了达到差不多等间距的效果。
        '5表示按5的倍数画刻度，2表示按2的倍数画刻度,也即为按10的刻度画。默认为5
        'D1_INTERVAL[按间距画:本模式下不设置刻度间隔XInterval;用X_Total设置刻度数]
        '1[精确到秒]、2[精确到分]、3[精确到时]
        Set(ByVal value As ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord)
            If Not Me.m_Horizontal Then
                '处于垂直显示时，可任意设置此属性
                Pic.DrawCoordStyle = value
            Else
                '处于水平显示时，其值为ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord.X_Decade
                Pic.DrawCoordStyle = ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord.X_Decade
            End If
        End Set
        Get
            DrawCoordStyle = Pic.DrawCoordStyle
        End Get
    End Property

    ''' <summary>
    ''' An unset or empty pen array and an out-of-range index are ignored. The pen is changed in
    ''' place, and since SetCurve copied pen references with Array.Copy, the caller's Pen object
    ''' changes too.
    ''' </summary>
    Sub chColor(ByVal Index As Integer, ByVal cColor As System.Drawing.Color)
        '更改某一条曲线的颜色
        If fColorCHAN Is Nothing Then Exit Sub
        If fColorCHAN.Length = 0 Then Exit Sub
        If Index > UBound(fColorCHAN) Or Index < 0 Then Exit Sub
        fColorCHAN(Index).Color = cColor
        Call PaintCurve()
    End Sub

    ''' <summary>
    ''' Switches to absolute mode, in which every channel is scaled by the same UpRang..LowRang and
    ''' the ruler shows eleven evenly spaced values. If Pic is in Percentage view it stays there;
    ''' any other view becomes Absolute.
    ''' </summary>
    Sub SetAbsCoord(ByVal UpRang As Single, ByVal LowRang As Single)
        '设置曲线的坐标,参数为曲线的最高值和最低值
        '设置控件相应的坐标属性
        '通告系统：设置绝对值坐标后所有通道的上下限值相同

        Pic.YMaxViewValue = UpRang
        Pic.YMinViewValue = LowRang
        If Not Me.Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.Percentage Then
            Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.Absolute
        End If

        m_AbsUpRang = UpRang
        m_AbsLowRang = LowRang

        m_IsAbsCoord = True '设置曲线坐标为绝对值
        Dim K, nCoord As Single '声明标示线
        Dim i As Integer
        ' The label step is a tenth of the range. With 100 and 0 the step is 10, a whole number,
        ' so labels read 0, 10 ... 100 through ToString. With 75 and 0 the step is 7.5, which
        ' differs from CInt(7.5), so the labels go through the "0." pattern instead.
        nCoord = (UpRang - LowRang) / 10
        If (nCoord - CInt(nCoord) <> 0) Then
            For i = 0 To 9
                Lbl_Y(i) = Format(LowRang + nCoord * i, "0.")
            Next
            Lbl_Y(10) = Format(UpRang, "0.")
        Else
            For i = 0 To 9
                K = LowRang + nCoord * i
                Lbl_Y(i) = K.ToString '设置绝对值坐标
            Next
            Lbl_Y(10) = UpRang.ToString
        End If
        Call PaintCurve() '重画曲线
    End Sub

    ''' <summary>
    ''' Switches to per-channel scaling: Curve maps each channel's own m_UpRang..m_LowRang onto the
    ''' full plot, so the ruler reads 0% to 100% whatever the units. Pic's view becomes Relative
    ''' unless it is in Percentage.
    ''' </summary>
    Sub SetPercentCoord()
        '设置曲线的坐标为百分比
        '设置控件相应的坐标属性
        Pic.YMaxViewValue = 100
        Pic.YMinViewValue = 0
        If Not Me.Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.Percentage Then
            Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.Relative
        End If

        Dim i As Integer
        For i = 0 To 10
            Lbl_Y(i) = (i * 10).ToString + "%"
        Next

        m_IsAbsCoord = False ' False 表示坐标为百分比
        Call PaintCurve() '重画曲线
    End Sub


    ''' <summary>
    ''' Selects channels startIndex to endIndex, inclusive. With no channels set, the selection
    ''' becomes -1 and Curve draws nothing; if either index is past the last channel, the previous
    ''' selection is kept. A startIndex above endIndex gives an empty loop in Curve. In every case
    ''' the next repaint draws curves, not only the background.
    ''' </summary>
    Sub SelShowCurve(ByVal startIndex As Integer, ByVal endIndex As Integer)
        '选择显示某之间的曲线
        If StrCH Is Nothing Then
            m_stIndex = -1
            m_edIndex = -1
        ElseIf StrCH.Length = 0 Then
            m_stIndex = -1
            m_edIndex = -1
        ElseIf (startIndex <= StrCH.Length - 1) And (endIndex <= StrCH.Length - 1) Then
            m_stIndex = startIndex
            m_edIndex = endIndex
        End If

        m_BackgroundOnly = False
        Call PaintCurve()
    End Sub

    ''' <summary>
    ''' Each array is sized to ch.Length, and the range and pen arrays must have at least that many
    ''' elements or Array.Copy throws. Nothing is repainted here. DCurve reads StrCH.Length, so
    ''' SetCurve must run before the first DCurve.
    ''' </summary>
    Sub SetCurve(ByVal ch() As String, ByVal CHAN_UpRang() As Single, ByVal CHAN_DownRang() As Single, ByVal CHAN_ForeColor() As System.Drawing.Pen)
        '设置曲线属性
        ReDim fColorCHAN(ch.Length - 1)
        ReDim m_UpRang(ch.Length - 1)
        ReDim m_LowRang(ch.Length - 1)
        ReDim StrCH(ch.Length - 1)
        Array.Copy(ch, StrCH, ch.Length)
        Array.Copy(CHAN_UpRang, m_UpRang, m_UpRang.Length)
        Array.Copy(CHAN_DownRang, m_LowRang, m_LowRang.Length)
        Array.Copy(CHAN_ForeColor, fColorCHAN, fColorCHAN.Length)
    End Sub

    ''' <summary>
    ''' The end time comes first. For 10:00:00 to 10:10:00, S is 600 and Lns is 60, so labels 1 to 9
    ''' read 10:01:00 to 10:09:00. Only the time ruler bitmap is rebuilt here; curves take up the
    ''' new span at the next PaintCurve. Errors are shown in a message box.
    ''' </summary>
    Sub SetTime(ByVal EndTime As Date, ByVal StartTime As Date)
        '合并坐标设置和默认日期，其中已经调用重画函数
        Try
            m_ETime = EndTime
            m_STime = StartTime
            Dim W As System.TimeSpan = m_ETime.Subtract(m_STime)
            Dim S As Double = W.TotalSeconds
            Lbl_X(0) = Format(m_STime.Hour, "00") & ":" & _
                Format(m_STime.Minute, "00") & ":" & _
                Format(m_STime.Second, "00")
            Dim i%
            Dim Lns As Single '声明坐标
            Dim K As Date '声明临时日期时间
            i = 0
            Lns = S / 10
            For i = 1 To 9
                K = m_STime.AddSeconds(i * Lns)
                Lbl_X(i) = Format(K.Hour, "00") & ":" & _
                           Format(K.Minute, "00") & ":" & _
                           Format(K.Second, "00")
            Next
            Lbl_X(10) = Format(m_ETime.Month, "00") & "-" & _
                Format(m_ETime.Day, "00") & " " & _
                Format(m_ETime.Hour, "00") & ":" & _
                Format(m_ETime.Minute, "00") & ":" & _
                Format(m_ETime.Second, "00")        '20090306

            Pic.XMaxViewValue = m_ETime
            Pic.XMinViewValue = m_STime

            ' The old time canvas is released and a new one is sized to PicTime's current size, so
            ' a resized PicTime gets a matching bitmap.
            m_TimeGraphic.Dispose()
            m_TimeBitMap.Dispose()
            m_TimeBitMap = New System.Drawing.Bitmap(Me.PicTime.Width, Me.PicTime.Height)
            m_TimeGraphic = System.Drawing.Graphics.FromImage(m_TimeBitMap) '创建画布

            SetLblCoordinate(m_TimeGraphic)
            PicTime.Image = m_TimeBitMap

        Catch E As Exception
            MsgBox(E.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This and the next two functions return the live bitmaps, not copies. The next repaint
    ''' disposes and replaces them, so a caller that keeps an image longer should clone it.
    ''' </summary>
    Public Function Get_Image() As System.Drawing.Bitmap
        Return Me.m_BitMap
    End Function

    Function get_Coordinate() As System.Drawing.Bitmap
        get_Coordinate = m_CoordinateBitMap
    End Function

    Public Function Get_Time() As System.Drawing.Bitmap
        Get_Time = m_TimeBitMap
    End Function

    ''' <summary>
    ''' These two return the span last given to SetTime.
    ''' </summary>
    Public Function get_RealDateET() As Date
        get_RealDateET = m_ETime
    End Function

    Public Function get_RealDataST() As Date
        get_RealDataST = m_STime
    End Function

    ''' <summary>
    ''' Redraws only the ruler and the grid, and sets m_BackgroundOnly so later repaints leave
    ''' curves out until DCurve or SelShowCurve runs again. PrePoint, m_Time and the selection are
    ''' kept, so SelShowCurve can bring the old curves back. The time ruler is not rebuilt here.
    ''' </summary>
    Public Sub ClearCurves()
        '清除所有曲线，恢复初始界面
        m_Graphics.Dispose()
        m_BitMap.Dispose()
        m_CoordinateGraphics.Dispose()
        m_CoordinateBitMap.Dispose()
        m_CoordinateBitMap = New System.Drawing.Bitmap(Me.PicStaff.Width, Me.PicStaff.Height)
        m_CoordinateGraphics = System.Drawing.Graphics.FromImage(m_CoordinateBitMap) '创建画布

        m_BitMap = New System.Drawing.Bitmap(Pic.TT_Wide, Pic.TT_Height)
        m_Graphics = System.Drawing.Graphics.FromImage(m_BitMap) '创建画布
        DrawStaff(m_CoordinateGraphics) '画坐标刻度
        DrawCoordinate(m_Graphics) '画背景坐标
        Pic.Image = m_BitMap '显示到控件
        PicStaff.BackgroundImage = m_CoordinateBitMap
        m_BackgroundOnly = True
    End Sub

    ''' <summary>
    ''' Each element of data must be a Single array, one per channel in order, and element k of each
    ''' array pairs with Time(k), so no array may be longer than Time. With 5 arrays and 3 channels
    ''' m_CurveCounter is 3; with 2 arrays it is 2. Data and times are copied, so later changes to
    ''' the caller's arrays do not show.
    ''' </summary>
    Sub DCurve(ByRef data As System.Collections.ArrayList, ByVal Time() As Date)
        '参数:data为要显示的曲线数组 Time为时间
        'ArrayList容器存放不同数量曲线串，每个曲线串用数组存放
        '增加参数Time()以便适应也可以处理来自FormView的配置数据

        PrePoint.Clear()     '清空曲线数据
        m_Time = Nothing
        ReDim m_Time(Time.Length - 1)       '改变系统记时间的数组大小
        Array.Copy(Time, m_Time, m_Time.Length) '复制数据到现在的曲线记时数组

        Dim A As Integer
        Dim M As Integer
        M = data.Count - StrCH.Length
        If M > 0 Then           '通告系统:取曲线数量，以最小的为限
            m_CurveCounter = StrCH.Length
        ElseIf M <= 0 Then
            m_CurveCounter = data.Count
        End If

        '对系统中每个通道进行循环   
        Dim B() As Single
        For A = 0 To m_CurveCounter - 1

            B = data(A)
            InsertPoint(A, B, PrePoint)  '在每个通道的预处理组内插入数据

        Next A
        m_BackgroundOnly = False
        Call PaintCurve()

    End Sub

    ''' <summary>
    ''' PrePoint was just cleared and indexes arrive as 0, 1, 2..., so Insert at Index appends. An
    ''' Index past the list's count would throw.
    ''' </summary>
    Private Sub InsertPoint(ByVal Index As Integer, ByRef data() As Single, ByRef Data_List As ArrayList)
        '复制数组data(), 然后插入容器Data_List中
        Dim P_Data(data.Length - 1) As Single
        Array.Copy(data, P_Data, P_Data.Length)
        Data_List.Insert(Index, P_Data)     '在A通道的预处理群内插入A通道数据A0=PrePoint(ch0)
    End Sub


    ''' <summary>
    ''' Maps a value to a pixel on the value axis, clamping at either end. Horizontal: with range
    ''' 0..100 and TT_Wide 600, value 25 gives 150; the top clamps to TT_Wide-1 and the bottom to
    ''' 0.001. Vertical: with TT_Height 500, value 25 gives 500-125 = 375; the top clamps to 1 and
    ''' the bottom to TT_Height-1. When both limits are equal, every value hits a clamp branch and
    ''' the division is never reached.
    ''' </summary>
    Private Function CountP_Y(ByVal value As Single, ByVal UpRang As Single, ByVal LowRang As Single) As Single
        '通告系统，计算Y轴上的相对坐标point_y
        '线性回归得到相对坐标-20090307

        If Me.m_Horizontal Then
            If value >= UpRang Then
                CountP_Y = Pic.TT_Wide - 1
            ElseIf value <= LowRang Then
                CountP_Y = 0.001
            Else
                CountP_Y = Single.Parse(((value - LowRang) * (Pic.TT_Wide / (UpRang - LowRang))).ToString) 'Wide
            End If
        Else
            If value >= UpRang Then
                CountP_Y = 1
            ElseIf value <= LowRang Then
                CountP_Y = Pic.TT_Height - 1
            Else
                CountP_Y = Single.Parse((Pic.TT_Height - (value - LowRang) * (Pic.TT_Height / (UpRang - LowRang))).ToString) 'Height
            End If
        End If
    End Function

    ''' <summary>
    ''' Same mapping as the three-argument overload, but using the shared m_AbsUpRang..m_AbsLowRang
    ''' set by SetAbsCoord.
    ''' </summary>
    Private Function CountP_Y(ByVal value As Single) As Single
        '通告系统，计算Y轴上的相对坐标point_y
        '线性回归得到相对坐标-20090307

        If Me.m_Horizontal Then
            If value >= m_AbsUpRang Then
                CountP_Y = Pic.TT_Wide - 1
            ElseIf value <= m_AbsLowRang Then
                CountP_Y = 0.001
            Else
                CountP_Y = Single.Parse(((value - m_AbsLowRang) * (Pic.TT_Wide / (m_AbsUpRang - m_AbsLowRang))).ToString) 'Wide
            End If
        Else
            If value >= m_AbsUpRang Then
                CountP_Y = 1
            ElseIf value <= m_AbsLowRang Then
                CountP_Y = Pic.TT_Height - 1
            Else
                CountP_Y = Single.Parse((Pic.TT_Height - (value - m_AbsLowRang) * (Pic.TT_Height / (m_AbsUpRang - m_AbsLowRang))).ToString) 'Height
            End If
        End If
    End Function

    ''' <summary>
    ''' Maps a time to a pixel on the time axis, with no clamping outside the span. Horizontal: both
    ''' differences are taken from the end time, so the end maps to 0 and the start to TT_Height,
    ''' putting the newest point at the top. For 10:00 to 10:10 with TT_Height 500, 10:05 gives
    ''' -300000/-600000*500 = 250. Vertical: times run left to right from the start over TT_Wide.
    ''' </summary>
    Private Function CountP_X(ByVal DataTime As Date) As Single
        '通告系统: 设定DateTime
        Dim S As Double
        Dim T1 As Double
        Dim T2 As Double
        Dim ET1 As Double

        CountP_X = 0
        If Me.m_Horizontal Then
            '当为水平显示时   
            T1 = m_STime.Subtract(m_ETime).TotalMilliseconds
            S = DataTime.Subtract(m_ETime).TotalMilliseconds
            CountP_X = Single.Parse((S * (Pic.TT_Height / T1)))
        Else
            '当为垂直显示时，采用默认设置
            ET1 = m_ETime.Subtract(m_STime).TotalMilliseconds
            T2 = DataTime.Subtract(m_STime).TotalMilliseconds
            CountP_X = Single.Parse((T2 * (Pic.TT_Wide / ET1)))
        End If
    End Function

    ''' <summary>
    ''' Fills the ruler bitmap with Pic.BackColor, then draws ticks and labels. Horizontal: 51 ticks
    ''' every 2% of Pic.Width, shifted by Pic.Left to line up with the plot. With a 58-pixel height,
    ''' major ticks at multiples of 10 run from 19 and minor ones from 41, both down to 58.
    ''' </summary>
    Private Sub DrawStaff(ByRef e As System.Drawing.Graphics)
        '通告系统:画坐标刻度
        Dim M, N As Single '声明扫描量-20090316
        Dim r As Integer
        Dim Pen As New System.Drawing.Pen(System.Drawing.Color.BlueViolet, 0.2) '设置画刻度的笔
        '数据初始化
        M = 0 : N = 0 : r = 0
        Using bgBrush As New SolidBrush(Pic.BackColor)
            e.FillRectangle(bgBrush, New Rectangle(0, 0, m_CoordinateBitMap.Width, m_CoordinateBitMap.Height))
        End Using

        If Me.m_Horizontal Then
            N = Pic.Width / 100
            M = PicStaff.Height
            For r = 0 To 100 Step 2
                '画曲线的坐标
                N = (r * Pic.Width) / 100 + Pic.Left '-20090309
                '输出坐标文本字符串
                If r Mod 10 <> 0 Then
                    '输出画小刻度的竖线
                    e.DrawLine(Pen, N, CLng(M) \ 2 + 12, N, M)
                Else
                    '输出画大刻度的竖线
                    e.DrawLine(Pen, N, CLng(M) \ 2 - 10, N, M)
                End If
            Next
            '设置要显示的字体
            Dim fnt As New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
            N = Pic.Width / 10
            For r = 0 To 10 '在横轴上画水平数值标尺
                e.DrawString(Lbl_Y(r), fnt, Brushes.Black, N * r - 0, 0)
            Next
            fnt.Dispose()
        Else
            M = PicStaff.Height / 100
            ' Vertical ticks skip both ends. With a 50-pixel width, minor ticks reach x = 3 and
            ' major ticks reach x = 42.
            For r = 2 To 98 Step 2 '-20090316
                '画曲线的坐标
                N = r * M
                '输出坐标文本字符串
                If r Mod 10 <> 0 Then
                    '输出画小刻度的横线
                    e.DrawLine(Pen, 0, N, PicStaff.Width \ 2 - 22, N)
                Else
                    '输出画大刻度的横线
                    e.DrawLine(Pen, 0, N, PicStaff.Width \ 2 + 17, N)
                End If
            Next
            '设置要显示的字体
            Dim fnt As New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
            M = PicStaff.Height / 10
            For r = 0 To 9 '在纵轴上画数值标尺-20090310
                ' Labels are right-aligned to the bitmap width and counted up from the bottom,
                ' each lifted 15 pixels above its tick. Lbl_Y(10) is drawn separately at y = 0
                ' because the same formula would put it at -15.
                e.DrawString(Lbl_Y(r), fnt, Brushes.Black, e.VisibleClipBounds.Width - e.MeasureString(Lbl_Y(r), fnt).Width, M * (10 - r) - 15)
            Next
            e.DrawString(Lbl_Y(10), fnt, Brushes.Black, e.VisibleClipBounds.Width - e.MeasureString(Lbl_Y(10), fnt).Width, 0)
            fnt.Dispose()
        End If
        Pen.Dispose()

    End Sub

    Private Sub Nonius(ByVal e As System.Drawing.Graphics, ByVal Value As Single, ByVal str As String, ByVal ColorPen As System.Drawing.Pen)
        '此过程的目的在于通告系统:输出游标
        '功能:在刻度标尺的指定位置上画数值游标
        '输入: Value是数值游标的坐标，str是数值游标显示的文本，ColorPen是游标所用的笔
        '说明:Value为NaN时不画游标

        Dim Point(4) As Point '声明计算用的点坐标数组
        Dim PicHeight As Integer = PicStaff.Height        '取得PicStaff控件的Height
        Dim PicWidth As Integer = PicStaff.Width          '取得PicStaff控件的Width

        If Single.IsNaN(Value) Then Exit Sub
        Dim font As New System.Drawing.Font("Microsoft Sans Serif", 10, _
                                  System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        ' Curve sets m_BackgroundOnly True before its channel loop, and this line sets it back to
        ' False for each marker drawn. Later repaints therefore keep drawing curves only if at
        ' least one marker was placed.
        m_BackgroundOnly = False '本模块(Sub)不进行背景运算--20090313
        ' Value is the pixel from CountP_Y, not the data value. Passing it through the string
        ' rounds it to one decimal.
        Value = Format(Value, "0.0") '只显示小数点后一位,以保证游标与时间游标重叠显示
        '计算多边形的五个点坐标
        '规则：(0,0)在控件的左上角,point(0)(1)在同一水平线位置,point(2)(3)(4)在同一垂直线位置
        '计算point(0)的坐标－－－－－－－－－－－－－－－－－－
        If Me.m_Horizontal Then
            ' Horizontal marker: a five-point shape 20 pixels wide, running from a third of the
            ' ruler height to its bottom edge. Its tip is at Value + Pic.Left, so it sits over the
            ' matching plot x.
            Point(0).Y = PicHeight \ 3
            Point(0).X = CInt(Value) - 10 + Pic.Left '20090309
            '/计算point(1)的坐标－－－－－－－－－－－－－－－－－－－－－
            Point(1).Y = Point(0).Y
            Point(1).X = CInt(Value) + 10 + Pic.Left '--20090309
            '/计算point(2)(4)的坐标－－－－－－－－－－－－－－－－－－－－－
            Point(2).Y = PicHeight * 0.7
            Point(2).X = Point(1).X
            Point(3).Y = PicHeight
            Point(3).X = CInt(Value) + Pic.Left '--20090309
            Point(4).Y = Point(2).Y
            Point(4).X = Point(0).X
            '向控件中画指示图形－－－－－－－－－－－－－－－－－－－－－
            e.FillPolygon(ColorPen.Brush, Point, FillMode.Alternate)
            e.DrawString(str, font, Brushes.White, Point(0).X, Point(0).Y + 5)
        Else
            '计算point(0)的坐标－－－－－－－－－－－－－－－－－－
            Point(0).X = PicWidth \ 2 - 15
            ' Vertical marker: a 16-pixel-high box on the right half of the ruler whose fifth
            ' point lies at x = 0, y = Value, pointing toward the plot on its left.
            Point(0).Y = CInt(Value) - 8
            '/计算point(1)的坐标－－－－－－－－－－－－－－－－－－－－－
            Point(1).X = PicWidth - 15
            Point(1).Y = Point(0).Y
            '/计算point(2)(4)的坐标－－－－－－－－－－－－－－－－－－－－－
            Point(2).X = Point(1).X
            Point(2).Y = CInt(Value) + 8
            Point(3).X = Point(0).X
            Point(3).Y = Point(2).Y
            Point(4).X = 0    '0
            Point(4).Y = Value '-20090319
            '向控件中画指示图形－－－－－－－－－－－－－－－－－－－－－
            e.FillPolygon(ColorPen.Brush, Point, FillMode.Alternate)
            e.DrawString(str, font, Brushes.White, Point(0).X + 0.2F, Point(0).Y - 0.1F)
        End If
        font.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the plot bitmap with Pic.BackColor and draws nine inner lines each way at tenths of
    ''' TT_Wide and TT_Height. Odd lines use the dash-dot pen with round caps and even lines the
    ''' solid pen. Both layouts draw the same grid.
    ''' </summary>
    Private Sub DrawCoordinate(ByRef e As System.Drawing.Graphics)
        '___________________________________________________________________
        '功能：画曲线的背景网格
        '_______________________________________________________________________
        Dim CoordLine As New System.Drawing.Pen(m_CordColor, 0.2) '设置画坐标的笔
        Dim Big As Single = 0, Small As Single = 0
        Dim i As Integer = 0
        Small = Pic.TT_Wide / 10
        Big = Pic.TT_Height / 100
        '画背景网格的笔，0.2---细，浅色; dashedCoord---坐标笔刷颜色 09.03.23
        Dim dashedCoord As New System.Drawing.Pen(m_CordBrushColor, 0.2)
        Using bgBrush As New SolidBrush(Pic.BackColor)
            e.FillRectangle(bgBrush, New Rectangle(0, 0, m_BitMap.Width, m_BitMap.Height))
        End Using

        dashedCoord.DashCap = DashCap.Round
        dashedCoord.DashPattern = New Single() {8, 3, 0.01, 5}
        If Me.m_Horizontal Then
            '若为水平显示时-20090309
            For i = 1 To 9
                If i = 5 Then Small += 0.5
                If i Mod 2 <> 0 Then '用自己画的点画线
                    '通告系统-----20090316
                    e.DrawLine(dashedCoord, 0, Big * i * 10, Pic.TT_Wide, Big * i * 10)   'Wide
                    e.DrawLine(dashedCoord, Small * i, 0, Small * i, Pic.TT_Height)    'Height
                Else
                    '通告系统-----20090316
                    e.DrawLine(CoordLine, 0, Big * i * 10, Pic.TT_Wide, Big * i * 10)   'Wide
                    e.DrawLine(CoordLine, Small * i, 0, Small * i, Pic.TT_Height)    'Height
                End If
                If i = 5 Then Small -= 0.5
            Next i
        Else
            '若为垂直显示时
            For i = 1 To 9
                If i = 5 Then Small += 0.5
                If i Mod 2 <> 0 Then '用自己画的点画线
                    '通告系统
                    e.DrawLine(dashedCoord, 0, Big * i * 10, Pic.TT_Wide, Big * i * 10)
                    e.DrawLine(dashedCoord, Small * i, 0, Small * i, Pic.TT_Height)
                Else
                    '通告系统
                    e.DrawLine(CoordLine, 0, Big * i * 10, Pic.TT_Wide, Big * i * 10)
                    e.DrawLine(CoordLine, Small * i, 0, Small * i, Pic.TT_Height)
                End If
                If i = 5 Then Small -= 0.5
            Next i
        End If
        CoordLine.Dispose()
        dashedCoord.Dispose()

    End Sub

    ''' <summary>
    ''' Horizontal: six labels down the time bitmap at every second tenth of TT_Height in reverse
    ''' order, so the end label with the date sits at the top, where CountP_X puts the end time.
    ''' Vertical: the start label at the left edge, labels 8, 6, 4 and 2 at their tenths of TT_Wide
    ''' pulled 25 pixels left, and the end label right-aligned.
    ''' </summary>
    Private Sub SetLblCoordinate(ByRef e As System.Drawing.Graphics)
        '设置各个通道的时间坐标标尺
        Dim M, N As Single '-20090316
        Dim r As Integer
        Dim fnt As New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        M = Pic.TT_Height / 10
        N = Pic.TT_Wide / 10
        r = 0

        Using bgBrush As New SolidBrush(Pic.BackColor)
            e.FillRectangle(bgBrush, New Rectangle(0, 0, m_TimeBitMap.Width, m_TimeBitMap.Height))
        End Using
        If Me.m_Horizontal Then
            '水平显示
            For r = 0 To 10 Step 2
                e.DrawString(Lbl_X(10 - r), fnt, Brushes.Black, 0, M * r)
            Next
        Else
            '垂直显示
            e.DrawString(Lbl_X(0), fnt, Brushes.Black, 0, 0) '-20090319
            For r = 8 To 2 Step -2
                e.DrawString(Lbl_X(r), fnt, Brushes.Black, N * r - 25, 0)
            Next
            e.DrawString(Lbl_X(10), fnt, Brushes.Black, e.VisibleClipBounds.Width - e.MeasureString(Lbl_X(10), fnt).Width, 0)
        End If
        fnt.Dispose()

    End Sub

#End Region


    ''' <summary>
    ''' Full repaint. The ruler bitmap must be rebuilt before Curve runs, because Nonius draws the
    ''' markers onto m_CoordinateGraphics over the ticks from DrawStaff. Sizes come from PicStaff,
    ''' PicTime and Pic at call time, which is why ReSizeTimer_Tick lays them out first. An
    ''' exception shows a message box and skips the rest of the repaint.
    ''' </summary>
    Private Sub PaintCurve()
        Try
            '重新画各相通道的曲线标尺，并转入背景色坐标
            m_CoordinateGraphics.Dispose()
            m_CoordinateBitMap.Dispose()
            m_CoordinateBitMap = New System.Drawing.Bitmap(Me.PicStaff.Width, Me.PicStaff.Height)
            m_CoordinateGraphics = System.Drawing.Graphics.FromImage(m_CoordinateBitMap) '创建画布

            m_Graphics.Dispose()
            m_BitMap.Dispose()
            m_BitMap = New System.Drawing.Bitmap(Pic.TT_Wide, Pic.TT_Height)
            m_Graphics = System.Drawing.Graphics.FromImage(m_BitMap) '创建画布
            DrawStaff(m_CoordinateGraphics) '画坐标刻度
            DrawCoordinate(m_Graphics) '画背景坐标
            PicStaff.BackgroundImage = Nothing
            PicStaff.BackgroundImage = m_CoordinateBitMap

            m_TimeGraphic.Dispose()
            m_TimeBitMap.Dispose()
            m_TimeBitMap = New System.Drawing.Bitmap(Me.PicTime.Width, Me.PicTime.Height)
            m_TimeGraphic = System.Drawing.Graphics.FromImage(m_TimeBitMap) '创建画布

            ' Curves are skipped while m_BackgroundOnly is True, for example after ClearCurves.
            If Not m_BackgroundOnly Then Curve(m_Graphics)      '若需要则画曲线

            Pic.Image = m_BitMap '原处不动-20090316
            SetLblCoordinate(m_TimeGraphic)
            PicTime.Image = m_TimeBitMap

        Catch E As Exception
            MsgBox(E.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works as a one-shot: setters and Resize enable the timer and the first tick disables it, so
    ''' several changes in a row cost one layout and repaint. Horizontal: ruler across the top, time
    ''' ruler on the right below it, and the plot from x = 15, whose height also leaves 15 pixels at
    ''' the bottom. Vertical: time ruler along the bottom, value ruler on the right above it, plot
    ''' filling the left.
    ''' </summary>
    Private Sub ReSizeTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReSizeTimer.Tick
        '此过程调整各控件所占的位置，调整完毕后重画曲线
        Me.ReSizeTimer.Enabled = False
        If Me.m_Horizontal Then
            With Me.Pic
                '-------PictureBox曲线控件-------------
                .Top = PicStaff.Height
                .Left = 15
                .Width = Me.Width - PicTime.Width - .Left
                .Height = Me.Height - PicStaff.Height - .Left
            End With
            With Me.PicStaff
                '--------PictureBox刻度控件------------
                .Left = 0
                .Top = 0
                .Width = Me.Width
            End With
            With Me.PicTime
                '--------PictureBox时间控件-----------
                .Top = PicStaff.Height
                .Left = Me.Width - .Width + 1
                .Height = Me.Height - .Top
            End With
        Else
            With Me.PicTime
                '------PictureBox时间控件--------
                .Top = Me.Height - .Height - 1
                .Width = Me.Width - .Left * 2
            End With
            With Me.PicStaff
                '------PictureBox刻度控件--------
                .Left = Me.Width - .Width - 1
                .Top = 0
                .Height = PicTime.Top - 1
            End With
            With Me.Pic
                '-------PictureBox曲线控件------------
                .Top = 0
                .Left = 1
                .Width = PicStaff.Left - 1
                .Height = PicStaff.Height
            End With
        End If
        '重画所有相通道的曲线
        PaintCurve()
    End Sub


    ''' <summary>
    ''' Draws each selected channel as straight segments between consecutive points, skipping a
    ''' segment when either end is NaN, so gaps appear. Horizontal puts the time pixel on y and the
    ''' value pixel on x; vertical swaps the DrawLine arguments so time runs along x. B ends as the
    ''' value pixel of the last segment drawn. It stays NaN when none is drawn, and then Nonius
    ''' draws no marker.
    ''' </summary>
    Private Sub Curve(ByVal e As System.Drawing.Graphics)
        '画曲线
        Dim A As Long = 0I
        Dim B As Single  '声明临时变量
        Dim mX1, mY1, mX2, mY2 As Single    '数值游标Nonius坐标
        Dim PointArray() As Single        '临时数组
        Dim mNum As Integer = 0     '临时数组的下标
        m_BackgroundOnly = True '表示背景有图形

        mX1 = 0 : mY1 = 0 : mX2 = 0 : mY2 = 0 '数值游标的坐标初始化
        ' Nothing is drawn before DCurve has supplied times or while the selection is unset.
        If m_Time Is Nothing Then Exit Sub '如果标尺数组为空则退出子程序
        If UBound(m_Time) = -1 Then Exit Sub  '如果标尺数组上下界为空则退出
        If m_stIndex = -1 Or m_edIndex = -1 Then Exit Sub '指针的值为无效值则退出
        '对所有的选中行进行指针循环
        For A = m_stIndex To m_edIndex
            ' A selection past the loaded channels is cut off here.
            If A > PrePoint.Count - 1 Then Exit For
            PointArray = PrePoint(A)         '取得点集合的坐标，返回值为一个数组，赋值已知点集合
            B = System.Single.NaN           '用NaN表示Y轴不存在的数值

            '画曲线：对所有坐标点进行指针循环"
            For mNum = 0 To UBound(PointArray) - 1
                If System.Single.IsNaN(PointArray(mNum)) Or System.Single.IsNaN(PointArray(mNum + 1)) Then Continue For
                '开始画线
                If Me.m_Horizontal Then
                    ' Absolute mode uses the shared range. Percentage mode uses the channel's own
                    ' range, so channels in different units each span the full width.
                    If Me.m_IsAbsCoord Then
                        '当坐标为绝对坐标时----20090307
                        mY1 = CountP_X(m_Time(mNum))
                        mX1 = CountP_Y(PointArray(mNum))
                        mY2 = CountP_X(m_Time(mNum + 1))
                        mX2 = CountP_Y(PointArray(mNum + 1))
                    Else
                        '当坐标为百分比坐标时----20090307
                        mY1 = CountP_X(m_Time(mNum))
                        mX1 = CountP_Y(PointArray(mNum), m_UpRang(A), m_LowRang(A))
                        mY2 = CountP_X(m_Time(mNum + 1))
                        mX2 = CountP_Y(PointArray(mNum + 1), m_UpRang(A), m_LowRang(A))
                    End If
                    B = mX2
                    e.DrawLine(fColorCHAN(A), mX1, mY1, mX2, mY2)       '通告系统20090304 
                Else
                    If Me.m_IsAbsCoord Then
                        '当坐标为绝对坐标时----20090307
                        mY1 = CountP_X(m_Time(mNum))
                        mX1 = CountP_Y(PointArray(mNum))
                        mY2 = CountP_X(m_Time(mNum + 1))
                        mX2 = CountP_Y(PointArray(mNum + 1))
                    Else
                        '当坐标为百分比坐标时----20090307
                        mY1 = CountP_X(m_Time(mNum))
                        mX1 = CountP_Y(PointArray(mNum), m_UpRang(A), m_LowRang(A))
                        mY2 = CountP_X(m_Time(mNum + 1))
                        mX2 = CountP_Y(PointArray(mNum + 1), m_UpRang(A), m_LowRang(A))
                    End If
                    B = mX2
                    e.DrawLine(fColorCHAN(A), mY1, mX1, mY2, mX2)       '通告系统20090304 
                End If
            Next mNum
            ' The marker is labelled with the channel name and filled with the brush of the
            ' channel's pen.
            Nonius(m_CoordinateGraphics, B, StrCH(A), fColorCHAN(A))
        Next A

    End Sub

    ''' <summary>
    ''' Rebuilds the time ruler and then repaints everything, because all three bitmaps are filled
    ''' with Pic.BackColor. PaintCurve rebuilds the time bitmap again by itself.
    ''' </summary>
    Private Sub HisCurve_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
        '更改控件的背景色
        Try
            m_TimeGraphic.Dispose()
            m_TimeBitMap.Dispose()
            m_TimeBitMap = New System.Drawing.Bitmap(Me.PicTime.Width, Me.PicTime.Height)
            m_TimeGraphic = System.Drawing.Graphics.FromImage(m_TimeBitMap) '创建画布
            SetLblCoordinate(m_TimeGraphic)
            PaintCurve()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A zero width or height is ignored, since a Bitmap cannot be created with a zero size.
    ''' Otherwise the layout waits for the next timer tick.
    ''' </summary>
    Private Sub DrawCurve_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '当控件大小改变时，启动调整定时器
        If Me.Width > 0 And Me.Height > 0 Then ReSizeTimer.Enabled = True
    End Sub

End Class
