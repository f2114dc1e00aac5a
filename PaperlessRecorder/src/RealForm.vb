' Shows a device's channels in two switchable views: a real-time curve chart with a side panel of
' per-channel info cards, and a grid of data cards with one card per channel. Create or UpDatePara
' builds the cards and the curve set from the device. ShowValue then reads each channel's latest
' data into the cards, the main window's status bar and the chart; it runs at once and then on
' ShowValueTimer after EnPlay(True). The chart and side panel show one page of at most eight
' channels, bounded by m_StartNum and m_EndNum. TurnNxtPage, TurnPrePage and the auto-page timer
' move that window, and CHANtoCurvePanel refits the side panel to it.
Imports NS_HisCurve
Imports CentralView_ZALSAREL
Imports Paperless_Recorder.DevLU

Public Class RealForm
    ''' <summary>
    ''' Page size: the chart's shown curves, the side panel's info cards and the status-bar slots
    ''' written per page cover at most this many channels at once.
    ''' </summary>
    Private Const PerPageChannels As Integer = 8
    Private m_Dev As Device
    ''' <summary>
    ''' First and last channel index of the page currently on the chart, both inclusive. Both are -1
    ''' when the device has no channels, and most paging and range methods return early on -1.
    ''' </summary>
    Private m_StartNum As Integer = -1
    Private m_EndNum As Integer = -1
    Private m_AutoTurnPage As Boolean = False
    ''' <summary>
    ''' Number of pages still left after the current one. In auto mode TurnNxtPage ends the page at
    ''' the last channel when this reaches zero.
    ''' </summary>
    Private m_TurnCounter As Integer
    Private m_ShowCurve As Boolean
    ''' <summary>
    ''' Width in seconds of the chart's time window, set from the Zoom selection. The chart spans
    ''' from now minus this value up to now.
    ''' </summary>
    Private m_Interval As Integer
    ''' <summary>
    ''' Cleared right after the absolute-range dialog runs from a real CheckedChanged, so the Click
    ''' raised by the same mouse click does not open the dialog again. When it is True,
    ''' OptAbsCoord_Click reopens the dialog.
    ''' </summary>
    Private PreOptAbsValue As Boolean

    ''' <summary>
    ''' Regions of a control as classified by MousePointPosition: four sides, four corners, the
    ''' inner drag area, and none for points outside.
    ''' </summary>
    Public Enum EnumMousePointPosition
        MouseSizeNone = 0
        MouseSizeRight = 1
        MouseSizeLeft = 2
        MouseSizeBottom = 3
        MouseSizeTop = 4
        MouseSizeTopLeft = 5
        MouseSizeTopRight = 6
        MouseSizeBottomLeft = 7
        MouseSizeBottomRight = 8
        MouseDrag = 9
    End Enum

    ''' <summary>
    ''' Tooltip shown over each curve info card; Language replaces it with the localized text.
    ''' </summary>
    Private m_TipTxt As String = "Right-click to chang the color"


    ''' <summary>
    ''' Titles for the curve view and the data view; BtnVis and Language pick one according to which
    ''' view is visible.
    ''' </summary>
    Private m_strCurve As String = ""
    Private m_strData As String = ""
    ''' <summary>
    ''' Field captions handed to every data card through Set_Language; m_strRang goes to the curve
    ''' info cards instead.
    ''' </summary>
    Private m_strTag As String
    Private m_strBoard As String
    Private m_strSN As String
    Private m_strUnit As String
    Private m_strCtrMode As String
    Private m_strSetValue As String
    Private m_strDens As String
    Private m_strTemp As String
    Private m_strPress As String
    Private m_strFreq As String
    Private m_strRun As String
    Private m_strSeg As String
    Private m_strMin As String
    Private m_strOut As String
    Private m_strRang As String = ""
    ''' <summary>
    ''' Last edge region recorded for the mouse; Obj_MouseLeave resets it to none.
    ''' </summary>
    Private m_MousePointPosition As EnumMousePointPosition
    Dim p As System.Drawing.Point
    Dim p1 As System.Drawing.Point

    Private m_nID As Integer = 0


    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Keeps the device and builds the cards and curves for it. It must run before ShowValue,
    ''' EnPlay or any paging call, since they all read m_Dev.
    ''' </summary>
    Public Sub Create(ByRef Dev As Device)

        m_Dev = Dev
        ShowDev()
    End Sub

    ''' <summary>
    ''' Starts or stops live updates. Starting draws one sample at once instead of waiting for the
    ''' first timer tick. Stopping draws one sample of NaN for every channel at the current time, so
    ''' the chart moves to now with a gap instead of holding the last values. ReadRunTimer is
    ''' switched off in both cases.
    ''' </summary>
    Public Sub EnPlay(ByVal value As Boolean)
        ShowValueTimer.Enabled = value
        If value Then
            ShowValue()
        Else
            Dim nn, i As Integer
            Dim endtime As DateTime
            Dim endtime1 As DateTime
            Dim Values(m_Dev.ChannelLength - 1) As Single


            endtime = Now
            ' The window reaches m_Interval seconds back from now, the same span ShowValue uses;
            ' at the default zoom that is 300 seconds.
            endtime1 = endtime.AddSeconds(-m_Interval)
            nn = 0
            For i = 0 To m_Dev.ChannelLength - 1
                Values(i) = Single.NaN
            Next
            RealCurve1.SetTime(endtime, endtime1)
            RealCurve1.DrawCurve(Values, endtime, False)
        End If
        ReadRunTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads every caption from the resolver under the RealForm section. Each key follows one
    ''' pattern: if the stored value is empty, the built-in default is used, appended as a new node
    ''' and saved at once, so later runs find it. The captions are then pushed to the info and data
    ''' cards that already exist, and the title is set for the visible view. Calling this after the
    ''' cards are built therefore still localizes them.
    ''' </summary>
    Public Sub Language()
        Dim objProRes As NS_ProcResolver.ProcResolver = App_LngRes
        Dim strCaption As String = ""

        strCaption = objProRes.GetNodeValue("RealForm", "TitleCurve")
        If strCaption = "" Then
            strCaption = "实时曲线"
            objProRes.AppendNode("RealForm", "TitleCurve", strCaption)
            objProRes.Save()
        End If
        m_strCurve = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "TitleData")
        If strCaption = "" Then
            strCaption = "实时数据"
            objProRes.AppendNode("RealForm", "TitleData", strCaption)
            objProRes.Save()
        End If
        m_strData = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "BtnCurve")
        If strCaption = "" Then
            strCaption = "曲线"
            objProRes.AppendNode("RealForm", "BtnCurve", strCaption)
            objProRes.Save()
        End If
        BtnCurve.Text = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "BtnData")
        If strCaption = "" Then
            strCaption = "数据"
            objProRes.AppendNode("RealForm", "BtnData", strCaption)
            objProRes.Save()
        End If
        BtnData.Text = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "LblZoom")
        If strCaption = "" Then
            strCaption = "缩放"
            objProRes.AppendNode("RealForm", "LblZoom", strCaption)
            objProRes.Save()
        End If
        LblZoom.Text = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "DispTime")
        If strCaption = "" Then
            strCaption = "时间指示"
            objProRes.AppendNode("RealForm", "DispTime", strCaption)
            objProRes.Save()
        End If
        DispTime.Text = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "DispValue")
        If strCaption = "" Then
            strCaption = "值指示"
            objProRes.AppendNode("RealForm", "DispValue", strCaption)
            objProRes.Save()
        End If
        DispValue.Text = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "OptRelCoord")
        If strCaption = "" Then
            strCaption = "相对坐标"
            objProRes.AppendNode("RealForm", "OptRelCoord", strCaption)
            objProRes.Save()
        End If
        OptRelCoord.Text = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "OptAbsCoord")
        If strCaption = "" Then
            strCaption = "绝对坐标"
            objProRes.AppendNode("RealForm", "OptAbsCoord", strCaption)
            objProRes.Save()
        End If
        OptAbsCoord.Text = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "OptAutoPage")
        If strCaption = "" Then
            strCaption = "自动翻页"
            objProRes.AppendNode("RealForm", "OptAutoPage", strCaption)
            objProRes.Save()
        End If
        OptAutoPage.Text = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "OptManualPage")
        If strCaption = "" Then
            strCaption = "手动翻页"
            objProRes.AppendNode("RealForm", "OptManualPage", strCaption)
            objProRes.Save()
        End If
        OptManualPage.Text = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "BtnPrePage")
        If strCaption = "" Then
            strCaption = "上通道组"
            objProRes.AppendNode("RealForm", "BtnPrePage", strCaption)
            objProRes.Save()
        End If
        BtnPrePage.Text = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "BtnNxtPage")
        If strCaption = "" Then
            strCaption = "下通道组"
            objProRes.AppendNode("RealForm", "BtnNxtPage", strCaption)
            objProRes.Save()
        End If
        BtnNxtPage.Text = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "TipText")
        If strCaption = "" Then
            strCaption = "单击右键,修改颜色"
            objProRes.AppendNode("RealForm", "TipText", strCaption)
            objProRes.Save()
        End If
        m_TipTxt = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "Tag")
        If strCaption = "" Then
            strCaption = "位号"
            objProRes.AppendNode("RealForm", "Tag", strCaption)
            objProRes.Save()
        End If
        m_strTag = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "Board")
        If strCaption = "" Then
            strCaption = "板型"
            objProRes.AppendNode("RealForm", "Board", strCaption)
            objProRes.Save()
        End If
        m_strBoard = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "SetValue")
        If strCaption = "" Then
            strCaption = "设定值"
            objProRes.AppendNode("RealForm", "SetValue", strCaption)
            objProRes.Save()
        End If
        m_strSetValue = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "SN")
        If strCaption = "" Then
            strCaption = "信号类型"
            objProRes.AppendNode("RealForm", "SN", strCaption)
            objProRes.Save()
        End If
        m_strSN = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "Unit")
        If strCaption = "" Then
            strCaption = "单位"
            objProRes.AppendNode("RealForm", "Unit", strCaption)
            objProRes.Save()
        End If
        m_strUnit = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "CtrMode")
        If strCaption = "" Then
            strCaption = "控制方式"
            objProRes.AppendNode("RealForm", "CtrMode", strCaption)
            objProRes.Save()
        End If
        m_strCtrMode = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "Density")
        If strCaption = "" Then
            strCaption = "密度"
            objProRes.AppendNode("RealForm", "Density", strCaption)
            objProRes.Save()
        End If
        m_strDens = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "Temprature")
        If strCaption = "" Then
            strCaption = "温度"
            objProRes.AppendNode("RealForm", "Temprature", strCaption)
            objProRes.Save()
        End If
        m_strTemp = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "Press")
        If strCaption = "" Then
            strCaption = "压力"
            objProRes.AppendNode("RealForm", "Press", strCaption)
            objProRes.Save()
        End If
        m_strPress = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "Frequncy")
        If strCaption = "" Then
            strCaption = "频率"
            objProRes.AppendNode("RealForm", "Frequncy", strCaption)
            objProRes.Save()
        End If
        m_strFreq = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "RunState")
        If strCaption = "" Then
            strCaption = "运行状态"
            objProRes.AppendNode("RealForm", "RunState", strCaption)
            objProRes.Save()
        End If
        m_strRun = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "Seg")
        If strCaption = "" Then
            strCaption = "段"
            objProRes.AppendNode("RealForm", "Seg", strCaption)
            objProRes.Save()
        End If
        m_strSeg = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "Min")
        If strCaption = "" Then
            strCaption = "分"
            objProRes.AppendNode("RealForm", "Min", strCaption)
            objProRes.Save()
        End If
        m_strMin = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "Out")
        If strCaption = "" Then
            strCaption = "输出"
            objProRes.AppendNode("RealForm", "Out", strCaption)
            objProRes.Save()
        End If
        m_strOut = strCaption

        strCaption = objProRes.GetNodeValue("RealForm", "Rang")
        If strCaption = "" Then
            strCaption = "量程"
            objProRes.AppendNode("RealForm", "Rang", strCaption)
            objProRes.Save()
        End If
        m_strRang = strCaption

        ' The direction list is refilled here. The horizontal caption must stay at index 0 and the
        ' vertical one at index 1, because cmbHV_SelectedIndexChanged treats index 1 as vertical.
        cmbHV.Items.Clear()

        strCaption = objProRes.GetNodeValue("RealForm", "Horizontal")
        If strCaption = "" Then
            strCaption = "横向"
            objProRes.AppendNode("RealForm", "Horizontal", strCaption)
            objProRes.Save()
        End If
        cmbHV.Items.Add(strCaption)

        strCaption = objProRes.GetNodeValue("RealForm", "Vertical")
        If strCaption = "" Then
            strCaption = "纵向"
            objProRes.AppendNode("RealForm", "Vertical", strCaption)
            objProRes.Save()
        End If
        cmbHV.Items.Add(strCaption)


        strCaption = objProRes.GetNodeValue("RealForm", "Direction")
        If strCaption = "" Then
            strCaption = "走向"
            objProRes.AppendNode("RealForm", "Direction", strCaption)
            objProRes.Save()
        End If
        LblDir.Text = strCaption

        objProRes = Nothing

        Dim i As Integer
        ' Each child of PanelInfo is cast to CurveInfo and each child of DataPanel to RealValue,
        ' so these panels must hold only those card types.
        For i = 0 To PanelInfo.Controls.Count - 1
            Dim ep As NS_CurveInfo.CurveInfo = PanelInfo.Controls(i)
            ep.Set_Language(m_strRang)
            ep = Nothing
        Next

        Dim y As Integer
        For y = 0 To DataPanel.Controls.Count - 1
            Dim dp As NS_RealValue.RealValue = DataPanel.Controls(y)
            dp.Set_Language(m_strBoard, m_strSN, m_strTag, m_strSetValue, m_strUnit, m_strCtrMode, m_strOut, m_strRun, _
            m_strMin, m_strTemp, m_strPress, m_strFreq, m_strDens, m_strSeg)
            dp = Nothing

        Next

        If DataPanel.Visible Then
            TitleName.Text = m_strData
        Else
            TitleName.Text = m_strCurve
        End If

    End Sub

    ''' <summary>
    ''' Builds the views for m_Dev. Old info cards are disposed, the chart is cleared and the page
    ''' is reset to the first one. For each channel a data card is created and placed in a row, and
    ''' its range, pen color and two-digit name are collected for the chart. Only first-page
    ''' channels also get an info card in PanelInfo. Finally the chart receives all curves and is
    ''' limited to the first page.
    ''' </summary>
    Private Sub ShowDev()
        ' The controls are copied to an array first, because disposing a control removes it from
        ' the collection being looped over.
        For Each card As Control In PanelInfo.Controls.Cast(Of Control).ToArray()
            card.Dispose()
        Next
        PanelInfo.Controls.Clear()
        RealCurve1.ClearCurves()
        ' Page bounds are reset before the channel-count check, so an empty device leaves them at
        ' -1.
        SetTurnPage()
        If m_Dev.ChannelLength = 0 Then
            Return
        End If
        Dim ChanName() As String
        Dim chanRealValue As NS_RealValue.RealValue
        Dim Fcolors() As Pen
        Dim i As Integer
        Dim Ep As NS_CurveInfo.CurveInfo
        Dim UpRangs() As Single
        Dim DownRangs() As Single
        Dim playx As Integer = 2
        Dim playy As Integer = 2
        i = 0
        ReDim UpRangs(m_Dev.ChannelLength - 1)
        ReDim DownRangs(m_Dev.ChannelLength - 1)
        ReDim Fcolors(m_Dev.ChannelLength - 1)
        ReDim ChanName(m_Dev.ChannelLength - 1)
        For i = 0 To m_Dev.ChannelLength - 1
            Dim ch As Device.ChannelType = m_Dev.GetChannel(i)
            chanRealValue = New NS_RealValue.RealValue
            chanRealValue.Font = Me.Font
            ' Channel values are padded to two digits, so 3 becomes CHAN03 on the data card and
            ' CH03 on the info card.
            chanRealValue.CHAN_Name = "CHAN" & ch.ch.ToString.PadLeft(2, "0")
            chanRealValue.SetInformation(ch.Board.ToString, ch.SN, ch.SetValue, ch.Unit, ch.ctrMode, _
                ch.Tag, ch.Out, ch.Seg, ch.Min, ch.Temp, ch.Freq, ch.Press, ch.Density)
            chanRealValue.Set_Language(m_strBoard, m_strSN, m_strTag, m_strSetValue, m_strUnit, m_strCtrMode, m_strOut, m_strRun, _
            m_strMin, m_strTemp, m_strPress, m_strFreq, m_strDens, m_strSeg)
            chanRealValue.Width = 221
            chanRealValue.Height = 231
            UpRangs(i) = ch.UpRang
            DownRangs(i) = ch.LowRang
            Fcolors(i) = New Pen(ch.chColor)
            ChanName(i) = ch.ch.ToString.PadLeft(2, "0")
            ' Cards run left to right with a 2 pixel gap and wrap when the next card would reach
            ' the panel's right edge. Example with a 700 pixel panel: cards land at x 2, 225 and
            ' 448. playx then becomes 671, and 671 + 221 is past 700, so the fourth card starts a
            ' new row at x 2, y 235.
            chanRealValue.Left = playx
            chanRealValue.Top = playy
            playx = playx + chanRealValue.Width + 2
            If playx + chanRealValue.Width >= DataPanel.Width Then
                playx = 2
                playy = playy + chanRealValue.Height + 2

            End If
            chanRealValue.AlarmColor = Color.Red
            chanRealValue.PropertyFColor = Color.LightPink
            chanRealValue.TagColor = Color.DarkOrange
            chanRealValue.ValueColor = Color.LawnGreen
            DataPanel.Controls.Add(chanRealValue)
            ' Only the first page gets info cards here; CHANtoCurvePanel adds or removes cards
            ' when the page changes.
            If i < PerPageChannels Then
                Ep = New NS_CurveInfo.CurveInfo()
                Ep.Font = Me.Font
                Ep.Name = "CH" & ch.ch.ToString.PadLeft(2, "0")
                Ep.Set_InfoCurve("CH" & ch.ch.ToString.PadLeft(2, "0"), ch.UpRang, ch.LowRang, ch.chColor, ch.Unit, ch.Tag)
                Ep.Set_Language(m_strRang)
                AddHandler Ep.MouseMove, AddressOf Ch_MovMouse
                AddHandler Ep.MouseClick, AddressOf Ch_Click
                PanelInfo.Controls.Add(Ep)
            End If

        Next
        ' Each Controls.Add above already restacks the cards through PanelInfo_ControlAdded; this
        ' call settles the final layout.
        SetPanelInfo()
        ' The chart receives every channel's curve, not only the current page; SelShowCurve then
        ' limits the display to m_StartNum through m_EndNum.
        RealCurve1.SetCurve(ChanName, UpRangs, DownRangs, Fcolors, True)
        RealCurve1.SelShowCurve(m_StartNum, m_EndNum)
        UpRangs = Nothing
        DownRangs = Nothing
        Fcolors = Nothing
    End Sub

    ''' <summary>
    ''' Re-flows the data cards in collection order, 2 pixels apart across and 10 pixels between
    ''' rows. Like ShowDev, it wraps when the next card would reach the panel width. It runs when
    ''' DataPanel is resized and after UpDatePara rebuilds the cards.
    ''' </summary>
    Private Sub DataPanelResize()
        Dim ie As Integer
        Dim chanRealValue As NS_RealValue.RealValue = Nothing
        Dim p_x As Integer = 2
        Dim p_y As Integer = 2
        Dim Wid As Integer
        DataPanel.AutoScroll = False
        Wid = DataPanel.Width
        For ie = 0 To DataPanel.Controls.Count - 1
            chanRealValue = DataPanel.Controls(ie)
            chanRealValue.Location = New Point(p_x, p_y)

            p_x = p_x + chanRealValue.Width + 2
            If p_x + chanRealValue.Width >= Wid Then
                p_x = 2
                p_y = p_y + chanRealValue.Height + 10
            End If
        Next
        DataPanel.AutoScroll = True
    End Sub

    ''' <summary>
    ''' Rebuilds everything from the device's current channel settings. It resets the page, disposes
    ''' the cards in both panels, and recreates the data cards, first-page info cards and chart
    ''' curves as ShowDev does. Unlike ShowDev, it lays out the data cards through DataPanelResize
    ''' and passes False as the last SetCurve argument where ShowDev passes True.
    ''' </summary>
    Friend Sub UpDatePara()
        m_StartNum = -1
        m_EndNum = -1
        ' Both panels are copied into one array before disposing, since each Dispose removes the
        ' card from its panel.
        For Each card As Control In PanelInfo.Controls.Cast(Of Control).Concat(DataPanel.Controls.Cast(Of Control)).ToArray()
            card.Dispose()
        Next
        PanelInfo.Controls.Clear()
        DataPanel.Controls.Clear()
        ' With no device or no channels the chart is cleared and the page bounds stay at -1 from
        ' above, so paging and range calls return early.
        If m_Dev Is Nothing Then
            RealCurve1.ClearCurves()
            Return
        End If
        If m_Dev.ChannelLength = 0 Then
            RealCurve1.ClearCurves()
            Return
        End If

        SetTurnPage()
        Dim ChanName() As String
        Dim Fcolors() As Pen
        Dim chanRealValue As NS_RealValue.RealValue
        Dim i As Integer = 0
        Dim Ep As NS_CurveInfo.CurveInfo
        Dim UpRangs() As Single
        Dim DownRangs() As Single
        ReDim UpRangs(m_Dev.ChannelLength - 1)
        ReDim DownRangs(m_Dev.ChannelLength - 1)
        ReDim Fcolors(m_Dev.ChannelLength - 1)
        ReDim ChanName(m_Dev.ChannelLength - 1)
        For i = 0 To m_Dev.ChannelLength - 1
            Dim ch As Device.ChannelType = m_Dev.GetChannel(i)
            chanRealValue = New NS_RealValue.RealValue
            chanRealValue.Font = Me.Font
            chanRealValue.CHAN_Name = "CHAN" & ch.ch.ToString.PadLeft(2, "0")
            chanRealValue.SetInformation(ch.Board.ToString, ch.SN, ch.SetValue, ch.Unit, ch.ctrMode, _
                ch.Tag, ch.Out, ch.Seg, ch.Min, ch.Temp, ch.Freq, ch.Press, ch.Density)
            chanRealValue.Set_Language(m_strBoard, m_strSN, m_strTag, m_strSetValue, m_strUnit, m_strCtrMode, m_strOut, m_strRun, _
            m_strMin, m_strTemp, m_strPress, m_strFreq, m_strDens, m_strSeg)
            chanRealValue.Width = 221
            chanRealValue.Height = 231
            UpRangs(i) = ch.UpRang
            DownRangs(i) = ch.LowRang
            Fcolors(i) = New Pen(ch.chColor)
            ChanName(i) = ch.ch.ToString.PadLeft(2, "0")
            chanRealValue.AlarmColor = Color.Red
            chanRealValue.PropertyFColor = Color.LightPink
            chanRealValue.TagColor = Color.DarkOrange
            chanRealValue.ValueColor = Color.LawnGreen
            DataPanel.Controls.Add(chanRealValue)
            If i < PerPageChannels Then
                Ep = New NS_CurveInfo.CurveInfo()
                Ep.Font = Me.Font
                Ep.Name = "CH" & ch.ch.ToString.PadLeft(2, "0")
                Ep.Set_InfoCurve("CH" & ch.ch.ToString.PadLeft(2, "0"), ch.UpRang, ch.LowRang, ch.chColor, ch.Unit, ch.Tag)
                Ep.Set_Language(m_strRang)
                AddHandler Ep.MouseMove, AddressOf Ch_MovMouse
                AddHandler Ep.MouseClick, AddressOf Ch_Click
                PanelInfo.Controls.Add(Ep)
            End If

        Next
        SetPanelInfo()
        DataPanelResize()
        RealCurve1.SetCurve(ChanName, UpRangs, DownRangs, Fcolors, False)
        RealCurve1.SelShowCurve(m_StartNum, m_EndNum)
        UpRangs = Nothing
        DownRangs = Nothing
        Fcolors = Nothing

    End Sub


    ''' <summary>
    ''' A right-click on an info card opens the color dialog preset to the card's color. The
    ''' dialog's color is then applied to the card, the chart curve and the device channel.
    ''' </summary>
    Private Sub Ch_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = MouseButtons.Right Then
            Dim chan As NS_CurveInfo.CurveInfo = sender
            ColorDialog1.Color = chan.fColor
            ColorDialog1.ShowDialog()
            chan.fColor = ColorDialog1.Color
            ' The card's position in PanelInfo, found by its Name, plus m_StartNum gives the
            ' device channel index. Example: the third card on the page starting at channel 8 is
            ' index 2, so channel 10 is recolored.
            Dim index As Integer = PanelInfo.Controls.IndexOfKey(chan.Name)
            RealCurve1.chColor(m_StartNum + index, chan.fColor)

            ' The changed channel is written back through SetChannel, so the device keeps the new
            ' color for later rebuilds.
            Dim ChanType As Device.ChannelType = m_Dev.GetChannel(m_StartNum + index)
            ChanType.chColor = chan.fColor
            m_Dev.SetChannel(m_StartNum + index, ChanType)
        End If
    End Sub

    ''' <summary>
    ''' Sets the localized tip on whichever card the mouse is over; it is set again on every move.
    ''' </summary>
    Private Sub Ch_MovMouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ToolTip1.SetToolTip(sender, m_TipTxt)
    End Sub

#Region " 窗体改变 缩放窗口 "

    ''' <summary>
    ''' Keeps the device name label at half the title width, using integer division.
    ''' </summary>
    Private Sub Title_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Title.Resize
        DevName.Width = Title.Width \ 2
    End Sub

#End Region

#Region " 鼠标位置 "

    ''' <summary>
    ''' Clears the recorded edge region and restores the default cursor when the mouse leaves.
    ''' </summary>
    Private Sub Obj_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        m_MousePointPosition = EnumMousePointPosition.MouseSizeNone
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Classifies a mouse point against a 5 pixel band along each edge of a control of the given
    ''' size. Points count from -5 up to the width and height, and corners are checked before sides.
    ''' Example for 100 by 50: (3, 20) is Left, (98, 48) is BottomRight, (50, 25) is Drag, and (-10,
    ''' 10) is None.
    ''' </summary>
    Private Function MousePointPosition(ByVal Size As Size, ByVal e As System.Windows.Forms.MouseEventArgs) As EnumMousePointPosition
        If e.X >= -5 And e.X <= Size.Width And e.Y >= -5 And e.Y <= Size.Height Then
            If e.X < 5 Then

                If e.Y < 5 Then
                    Return EnumMousePointPosition.MouseSizeTopLeft
                ElseIf e.Y > Size.Height - 5 Then
                    Return EnumMousePointPosition.MouseSizeBottomLeft
                Else
                    Return EnumMousePointPosition.MouseSizeLeft
                End If

            ElseIf e.X > Size.Width - 5 Then

                If e.Y < 5 Then
                    Return EnumMousePointPosition.MouseSizeTopRight
                ElseIf e.Y > Size.Height - 5 Then
                    Return EnumMousePointPosition.MouseSizeBottomRight
                Else
                    Return EnumMousePointPosition.MouseSizeRight
                End If

            Else

                If e.Y < 5 Then
                    Return EnumMousePointPosition.MouseSizeTop
                ElseIf e.Y > Size.Height - 5 Then
                    Return EnumMousePointPosition.MouseSizeBottom
                Else
                    Return EnumMousePointPosition.MouseDrag
                End If

            End If
        Else
            Return EnumMousePointPosition.MouseSizeNone
        End If
    End Function


#End Region


    ''' <summary>
    ''' Switches to the curve view and, when the device has channels, redraws the chart at once
    ''' instead of waiting for the next tick.
    ''' </summary>
    Private Sub BtnCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCurve.Click
        BtnVis(True)
        If m_Dev.ChannelLength = 0 Then
            Return
        End If
        RealCurve1.RefreshCurve()
    End Sub

    ''' <summary>
    ''' True shows the curve view and its controls, False shows the data panel; exactly one of the
    ''' two is visible, and the title follows.
    ''' </summary>
    Private Sub BtnVis(ByVal value As Boolean)
        CurvePanel.Visible = value
        Panel4.Visible = value
        Zoom.Visible = value
        LblZoom.Visible = value
        LblDir.Visible = value
        cmbHV.Visible = value
        GrupBx1.Visible = value
        GrupBx2.Visible = value
        DataPanel.Visible = Not value
        If value Then
            TitleName.Text = m_strCurve
        Else
            TitleName.Text = m_strData
        End If

    End Sub

    ''' <summary>
    ''' Switches to the data view and fills every data card with its channel's current data, pile
    ''' and alarm at once. The loop indexes DataPanel.Controls by channel, so it needs one card per
    ''' channel in channel order, as ShowDev and UpDatePara create them.
    ''' </summary>
    Private Sub BtnData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnData.Click
        BtnVis(False)
        If m_Dev.ChannelLength = 0 Then
            Return
        End If
        Dim ie As Integer
        Dim dp As NS_RealValue.RealValue
        ie = 0
        For ie = 0 To m_Dev.ChannelLength - 1
            dp = DataPanel.Controls(ie)
            dp.Set_Value(m_Dev.GetChannel(ie).Data)
            dp.Set_Pile(m_Dev.GetChannel(ie).Pile)
            dp.Set_AlarmInfo(m_Dev.GetChannel(ie).Alarm)
        Next
    End Sub

    ''' <summary>
    ''' Any card added to or removed from PanelInfo, and any resize of it, restacks the info cards.
    ''' </summary>
    Private Sub PanelInfo_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles PanelInfo.ControlAdded
        SetPanelInfo()
    End Sub
    Private Sub PanelInfo_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles PanelInfo.ControlRemoved
        SetPanelInfo()
    End Sub
    Private Sub PanelInfo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelInfo.Resize
        SetPanelInfo()
    End Sub

    ''' <summary>
    ''' Stacks the info cards top to bottom at x 2, with a 5 pixel gap above each, assuming all
    ''' cards share one height. Example with 40 pixel cards: the tops are 5, 50 and 95.
    ''' </summary>
    Private Sub SetPanelInfo()
        Dim i As Integer = 0
        If PanelInfo.Controls.Count > 0 Then
            Dim Ep As NS_CurveInfo.CurveInfo = PanelInfo.Controls(0)
            i = 0

            ' Scrolling is reset to the top first. Top values on a scrolled panel are relative to
            ' the visible area, so without this reset the stack would shift.
            PanelInfo.AutoScrollPosition = New Point(0, 0)


            For i = 0 To PanelInfo.Controls.Count - 1
                Ep = PanelInfo.Controls(i)
                Ep.Top = i * Ep.Height + (i + 1) * 5
                Ep.Left = 2
            Next
        End If
    End Sub

    ''' <summary>
    ''' Resets to the first page and sets the remaining-page counter from the device's channel
    ''' count.
    ''' </summary>
    Private Sub SetTurnPage()

        Dim ChanLen As Integer = m_Dev.ChannelLength

        If ChanLen = 0 Then
            m_StartNum = -1
            m_EndNum = -1
            Return
        End If

        ' m_TurnCounter counts the pages still after the current one. Example: 20 channels give
        ' pages 0-7, 8-15 and 16-19, so the counter starts at 20 \ 8 = 2. 16 channels give
        ' 16 \ 8 - 1 = 1.
        If ChanLen Mod PerPageChannels = 0 Then
            m_TurnCounter = ChanLen \ PerPageChannels - 1
        Else
            m_TurnCounter = ChanLen \ PerPageChannels
        End If
        m_StartNum = 0
        ' The first page ends at the last channel when the device has eight channels or fewer,
        ' otherwise at index 7.
        If ChanLen <= PerPageChannels Then
            m_EndNum = ChanLen - 1
        End If
        If ChanLen > PerPageChannels Then
            m_EndNum = PerPageChannels - 1
        End If

    End Sub

    ''' <summary>
    ''' Refits the info cards to the current page. dValue is the number of cards minus the number of
    ''' channels on the page. At zero each card is refreshed in place; when it is positive the first
    ''' cards are refreshed and the rest removed; when it is negative all cards are refreshed and
    ''' AddCurveInfo creates the missing ones. While the form is visible, each channel with a
    ''' non-empty alarm also updates its status-bar slot.
    ''' </summary>
    Private Sub CHANtoCurvePanel()
        Dim i As Integer = 0
        If m_EndNum = -1 Or m_StartNum = -1 Then
            Return
        End If

        ' Example: moving from channels 8-15 to 16-19 with 8 cards gives 8 - 4 = 4, so four cards
        ' go. Moving back to 0-7 with 4 cards gives 4 - 8 = -4, so four are added.
        Dim dValue As Integer = PanelInfo.Controls.Count - (m_EndNum - m_StartNum + 1)

        If dValue = 0 Then
            i = 0
            Dim CpStart As Integer = m_StartNum
            Dim Ep As NS_CurveInfo.CurveInfo
            ' Old alarm entries in the main window are cleared before this page's channels fill
            ' them again.
            MainWindow.ClearAlarmInfo()
            While CpStart <= m_EndNum
                Ep = PanelInfo.Controls(i)
                Dim ch As Device.ChannelType = m_Dev.GetChannel(CpStart)
                Ep.Set_InfoCurve("CH" & ch.ch.ToString.PadLeft(2, "0"), ch.UpRang, ch.LowRang, ch.chColor, ch.Unit, ch.Tag)

                Ep.Set_Value(ch.Data)
                Ep.Set_Language(m_strRang)
                Ep.Alarm = ch.Alarm
                i += 1
                CpStart += 1

                If ch.Alarm <> "" And Me.Visible Then
                    ' Status-bar items are keyed CH01, CH02 and so on by position on the page, not
                    ' by channel. i has already been incremented, so it holds the 1-based
                    ' position. The text joins the padded channel value with the alarm string. The
                    ' image depends on whether the alarm is No, OffLine or any other value.
                    MainWindow.StautBar.Items("CH" & i.ToString.PadLeft(2, "0")).Text = "ch" & ch.ch.ToString.PadLeft(2, "0") & ch.Alarm
                    Select Case ch.Alarm
                        Case "No"
                            MainWindow.StautBar.Items("CH" & i.ToString.PadLeft(2, "0")).Image = My.Resources.safe
                        Case "OffLine"
                            MainWindow.StautBar.Items("CH" & i.ToString.PadLeft(2, "0")).Image = My.Resources.Del
                        Case Else
                            MainWindow.StautBar.Items("CH" & i.ToString.PadLeft(2, "0")).Image = My.Resources.Alm
                    End Select
                End If
            End While
        ElseIf dValue > 0 Then
            i = 0
            Dim CpStart As Integer = m_StartNum
            Dim Ep As NS_CurveInfo.CurveInfo
            MainWindow.ClearAlarmInfo()
            ' The loop bound is read again on each pass. Removing a card shrinks the count while i
            ' stays put, so the next card moves into position i and is removed in turn.
            While i <= PanelInfo.Controls.Count - 1
                If i <= m_EndNum - m_StartNum Then
                    Ep = PanelInfo.Controls(i)
                    Dim ch As Device.ChannelType = m_Dev.GetChannel(CpStart)
                    Ep.Set_InfoCurve("CH" & ch.ch.ToString.PadLeft(2, "0"), ch.UpRang, ch.LowRang, ch.chColor, ch.Unit, ch.Tag)
                    Ep.Alarm = ch.Alarm
                    Ep.Set_Value(ch.Data)
                    Ep.Set_Language(m_strRang)
                    i += 1
                    CpStart += 1

                    If ch.Alarm <> "" And Me.Visible Then
                        MainWindow.StautBar.Items("CH" & i.ToString.PadLeft(2, "0")).Text = "ch" & ch.ch.ToString.PadLeft(2, "0") & ch.Alarm
                        Select Case ch.Alarm
                            Case "No"
                                MainWindow.StautBar.Items("CH" & i.ToString.PadLeft(2, "0")).Image = My.Resources.safe
                            Case "OffLine"
                                MainWindow.StautBar.Items("CH" & i.ToString.PadLeft(2, "0")).Image = My.Resources.Del
                            Case Else
                                MainWindow.StautBar.Items("CH" & i.ToString.PadLeft(2, "0")).Image = My.Resources.Alm
                        End Select
                    End If
                Else
                    ' Cards past the end of the page are removed and disposed one by one.
                    Dim removed As Control = PanelInfo.Controls(i)
                    PanelInfo.Controls.RemoveAt(i)
                    removed.Dispose()
                End If
            End While
        ElseIf dValue < 0 Then
            i = 0
            Dim CpStart As Integer = m_StartNum
            Dim Ep As NS_CurveInfo.CurveInfo
            MainWindow.ClearAlarmInfo()
            While i <= PanelInfo.Controls.Count - 1
                Ep = PanelInfo.Controls(i)
                Dim ch As Device.ChannelType = m_Dev.GetChannel(CpStart)
                Ep.Set_InfoCurve("CH" & ch.ch.ToString.PadLeft(2, "0"), ch.UpRang, ch.LowRang, ch.chColor, ch.Unit, ch.Tag)
                Ep.Set_Value(ch.Data)
                Ep.Alarm = ch.Alarm
                Ep.Set_Language(m_strRang)
                CpStart += 1
                i += 1
                If ch.Alarm <> "" And Me.Visible Then
                    MainWindow.StautBar.Items("CH" & i.ToString.PadLeft(2, "0")).Text = "ch" & ch.ch.ToString.PadLeft(2, "0") & ch.Alarm
                    Select Case ch.Alarm
                        Case "No"
                            MainWindow.StautBar.Items("CH" & i.ToString.PadLeft(2, "0")).Image = My.Resources.safe
                        Case "OffLine"
                            MainWindow.StautBar.Items("CH" & i.ToString.PadLeft(2, "0")).Image = My.Resources.Del
                        Case Else
                            MainWindow.StautBar.Items("CH" & i.ToString.PadLeft(2, "0")).Image = My.Resources.Alm
                    End Select
                End If
            End While

            ' i continues from where the refresh loop stopped, so only positions beyond the
            ' existing cards get new ones. Here i is 0-based, hence the i + 1 in the status keys.
            For i = i To m_EndNum - m_StartNum
                Dim ch As Device.ChannelType = m_Dev.GetChannel(CpStart)
                AddCurveInfo("CH" & ch.ch.ToString.PadLeft(2, "0"), ch.UpRang, ch.LowRang, ch.chColor, ch.Unit, ch.Tag, ch.Data, ch.Alarm)
                If ch.Alarm <> "" And Me.Visible Then
                    MainWindow.StautBar.Items("CH" & (i + 1).ToString.PadLeft(2, "0")).Text = "ch" & ch.ch.ToString.PadLeft(2, "0") & ch.Alarm
                    Select Case ch.Alarm
                        Case "No"
                            MainWindow.StautBar.Items("CH" & (i + 1).ToString.PadLeft(2, "0")).Image = My.Resources.safe
                        Case "OffLine"
                            MainWindow.StautBar.Items("CH" & (i + 1).ToString.PadLeft(2, "0")).Image = My.Resources.Del
                        Case Else
                            MainWindow.StautBar.Items("CH" & (i + 1).ToString.PadLeft(2, "0")).Image = My.Resources.Alm
                    End Select
                End If
                CpStart += 1
            Next
        End If
        ' Restacks the cards and applies absolute or per-channel ranges, now that the card count
        ' matches the page.
        SetPanelInfo()
        SetCoordToInfo()

    End Sub
    ''' <summary>
    ''' Creates an info card with a transparent background and fills in its range, color, unit, tag,
    ''' current value and alarm. It hooks the tooltip and color-picker handlers, then adds the card
    ''' to PanelInfo, which restacks it through ControlAdded. Ch_Click later finds the card's
    ''' position by the Name set here.
    ''' </summary>
    Private Sub AddCurveInfo(ByVal NameCHAN As String, ByVal UpRang As Single, ByVal DownRang As Single, _
    ByVal Fcolor As Color, ByVal Unit As String, ByVal Tagstr As String, ByVal Value As Single, ByVal Alarm As String)

        Dim ep As NS_CurveInfo.CurveInfo = New NS_CurveInfo.CurveInfo()
        Dim a As Integer = 1
        ep.Font = Me.Font
        ep.Name = NameCHAN
        ep.BackColor = Color.Transparent
        ep.Set_InfoCurve(NameCHAN, UpRang, DownRang, Fcolor, Unit, Tagstr)
        ep.Set_Value(Value)
        ep.Set_Language(m_strRang)
        ep.Alarm = Alarm
        AddHandler ep.MouseMove, AddressOf Ch_MovMouse
        AddHandler ep.MouseClick, AddressOf Ch_Click
        PanelInfo.Controls.Add(ep)
    End Sub

    ''' <summary>
    ''' Moves the page back by eight channels; it does nothing on the first page or when there are
    ''' no channels. The new end is the old start minus one, and the new start is seven below that.
    ''' Example: from 16-19 the page becomes 8-15.
    ''' </summary>
    Public Sub TurnPrePage()
        If m_StartNum = -1 Or m_EndNum = -1 Then
            Return
        End If
        If m_StartNum = 0 Then
            Return
        End If
        m_EndNum = m_StartNum - 1
        m_StartNum = m_EndNum - PerPageChannels + 1

        RealCurve1.SelShowCurve(m_StartNum, m_EndNum)

        CHANtoCurvePanel()

        ' Going back leaves one more page ahead, so the counter grows by one.
        m_TurnCounter = m_TurnCounter + 1
    End Sub

    ''' <summary>
    ''' Moves the page forward. In auto mode the counter decides: at zero the page ends at the last
    ''' channel, otherwise it spans the next eight. In manual mode it stops on the last page and
    ''' clamps a short final page. Example with 20 channels: 0-7, then 8-15, then 16-19 in either
    ''' mode.
    ''' </summary>
    Public Sub TurnNxtPage()
        If m_StartNum = -1 Or m_EndNum = -1 Then
            Return
        End If
        If m_AutoTurnPage Then
            m_TurnCounter = m_TurnCounter - 1
            m_StartNum = m_EndNum + 1
            If m_TurnCounter = 0 Then
                m_EndNum = m_Dev.ChannelLength - 1
            Else
                m_EndNum = PerPageChannels + m_EndNum

            End If

        Else
            If m_EndNum = m_Dev.ChannelLength - 1 Then
                Return
            End If
            ' Example: with 20 channels on page 8-15, 15 + 8 = 23 is past 19, so the next page is
            ' 16-19.
            If m_EndNum + PerPageChannels > m_Dev.ChannelLength - 1 Then
                m_StartNum = m_EndNum + 1
                m_EndNum = m_Dev.ChannelLength - 1
            Else
                m_StartNum = m_EndNum + 1
                m_EndNum = PerPageChannels + m_EndNum
            End If
            m_TurnCounter = m_TurnCounter - 1
        End If
        ' The chart is narrowed first, then the info cards are refitted to the same bounds.
        RealCurve1.SelShowCurve(m_StartNum, m_EndNum)

        CHANtoCurvePanel()

    End Sub

    ''' <summary>
    ''' Auto paging switches TurnPageTimer on and makes TurnNxtPage follow the counter.
    ''' </summary>
    Private Sub OptAutoPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptAutoPage.CheckedChanged
        m_AutoTurnPage = OptAutoPage.Checked
        TurnPageTimer.Enabled = OptAutoPage.Checked
    End Sub

    ''' <summary>
    ''' Each tick moves forward one page. From the last page it wraps to the first and resets the
    ''' counter by the same rule SetTurnPage uses. Math.Min keeps the first page short when there
    ''' are fewer than eight channels.
    ''' </summary>
    Private Sub TurnPageTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TurnPageTimer.Tick
        If m_StartNum = -1 Or m_EndNum = -1 Then
            Return
        End If
        If m_EndNum = m_Dev.ChannelLength - 1 Then
            If m_Dev.ChannelLength Mod PerPageChannels = 0 Then
                m_TurnCounter = m_Dev.ChannelLength \ PerPageChannels - 1
            Else
                m_TurnCounter = m_Dev.ChannelLength \ PerPageChannels
            End If
            m_StartNum = 0
            m_EndNum = Math.Min(PerPageChannels - 1, m_Dev.ChannelLength - 1)

            RealCurve1.SelShowCurve(m_StartNum, m_EndNum)

            CHANtoCurvePanel()
        Else
            TurnNxtPage()
        End If
    End Sub

    ''' <summary>
    ''' The page buttons are enabled only in manual mode.
    ''' </summary>
    Private Sub OptManualPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptManualPage.CheckedChanged
        BtnPrePage.Enabled = OptManualPage.Checked
        BtnNxtPage.Enabled = OptManualPage.Checked
    End Sub


    Private Sub BtnPrePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrePage.Click
        TurnPrePage()
    End Sub

    Private Sub BtnNxtPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNxtPage.Click
        TurnNxtPage()
    End Sub

    ''' <summary>
    ''' Pushes one sample for every channel. Each channel's data goes into the array passed to the
    ''' chart. While the data view is visible, each card also gets value, pile, alarm and captions.
    ''' While the form is visible, channels on the current page update their info card and
    ''' status-bar slot. Status slots past the page are blanked, then the chart's time window is set
    ''' and the sample is drawn.
    ''' </summary>
    Public Sub ShowValue()
        If m_Dev.ChannelLength = 0 Then
            Return
        End If
        Dim dp As NS_RealValue.RealValue = Nothing
        Dim nowtime, lsttime As DateTime
        Dim CH As Integer = 0
        Dim Ep As NS_CurveInfo.CurveInfo
        nowtime = Now()
        lsttime = nowtime.AddSeconds(-m_Interval)
        CH = 0
        Dim Value(m_Dev.ChannelLength - 1) As Single
        For CH = 0 To m_Dev.ChannelLength - 1

            Value(CH) = m_Dev.GetChannel(CH).Data
            If DataPanel.Visible Then
                dp = DataPanel.Controls(CH)
                dp.Set_Value(Value(CH))
                dp.Set_Pile(m_Dev.GetChannel(CH).Pile)
                dp.Set_AlarmInfo(m_Dev.GetChannel(CH).Alarm)

                dp.Set_Language(m_strBoard, m_strSN, m_strTag, m_strSetValue, m_strUnit, m_strCtrMode, m_strOut, m_strRun, _
                m_strMin, m_strTemp, m_strPress, m_strFreq, m_strDens, m_strSeg)
                Dim chan As Device.ChannelType = m_Dev.GetChannel(CH)
                ' LU960 boards refresh only minute, segment and output values, and LU50 boards
                ' refresh the card's whole information. Cards of other board types keep what was
                ' set when they were built.
                If chan.Board = EnumBoard.LU960 Then
                    dp.Set_MinAndSegValue(chan.Min, chan.Seg, chan.Out)
                ElseIf chan.Board = EnumBoard.LU50 Then
                    dp.SetInformation(chan.Board.ToString, chan.SN, chan.SetValue, chan.Unit, chan.ctrMode, chan.Tag, chan.Out, chan.Seg, chan.Min, chan.Temp, chan.Freq, chan.Press, chan.Density)
                End If
            End If

            If CH >= m_StartNum And CH <= m_EndNum And Me.Visible Then
                ' Info cards hold only the current page, so channel CH maps to card CH -
                ' m_StartNum. Example: on page 8-15, channel 10 updates card 2 and status item
                ' CH03.
                Ep = PanelInfo.Controls(CH - m_StartNum)
                Ep.Set_Value(Value(CH))
                Ep.Alarm = m_Dev.GetChannel(CH).Alarm
                If Ep.Alarm <> "" Then
                    MainWindow.StautBar.Items("CH" & (CH - m_StartNum + 1).ToString.PadLeft(2, "0")).Text = "ch" & m_Dev.GetChannel(CH).ch.ToString.PadLeft(2, "0") & m_Dev.GetChannel(CH).Alarm
                    Select Case Ep.Alarm
                        Case "No"
                            MainWindow.StautBar.Items("CH" & (CH - m_StartNum + 1).ToString.PadLeft(2, "0")).Image = My.Resources.safe
                        Case "OffLine"
                            MainWindow.StautBar.Items("CH" & (CH - m_StartNum + 1).ToString.PadLeft(2, "0")).Image = My.Resources.Del
                        Case Else
                            MainWindow.StautBar.Items("CH" & (CH - m_StartNum + 1).ToString.PadLeft(2, "0")).Image = My.Resources.Alm
                    End Select
                End If
            End If
        Next

        ' When the page has fewer channels than the status bar has items minus one, the extra
        ' items are blanked by index, starting at page size plus 2. Example: a 4-channel page with
        ' 10 items blanks items 6 to 9.
        If (m_EndNum - m_StartNum + 1) < (MainWindow.StautBar.Items.Count - 1) And Me.Visible Then
            For CH = (m_EndNum - m_StartNum + 2) To MainWindow.StautBar.Items.Count - 1
                MainWindow.StautBar.Items(CH).Text = "               "
                MainWindow.StautBar.Items(CH).Image = Nothing
            Next
        End If

        RealCurve1.SetTime(nowtime, lsttime)

        ' The chart receives the sample in both views; whether the curve panel is visible is
        ' passed with it.
        RealCurve1.DrawCurve(Value, nowtime, CurvePanel.Visible)

    End Sub


    ''' <summary>
    ''' Ticks only while EnPlay has enabled the timer.
    ''' </summary>
    Private Sub ShowValueTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowValueTimer.Tick
        ShowValue()
    End Sub


    ''' <summary>
    ''' Order matters here. Language fills cmbHV's items before its SelectedIndex is set. Setting
    ''' Zoom's index fires Zoom_SelectedValueChanged, which sets m_Interval to 300 seconds. Checking
    ''' the relative option switches the chart to percent coordinates. The form opens on the curve
    ''' view.
    ''' </summary>
    Private Sub RealForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language()
        Zoom.SelectedIndex = 0
        cmbHV.SelectedIndex = 0
        DataPanel.Visible = False
        OptRelCoord.Checked = True
    End Sub

    Private Sub Zoom_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom.SelectedValueChanged

        ' Each zoom step adds five minutes: index 0 gives 300 seconds and index 2 gives 900.
        m_Interval = (Zoom.SelectedIndex + 1) * 60 * 5
    End Sub


    ''' <summary>
    ''' When the absolute option becomes checked, a dialog asks for one low and high range for the
    ''' whole device. On OK the values are stored on the device and applied to the chart and the
    ''' info cards. Otherwise the relative option is checked again, which unchecks this one. e is
    ''' Nothing only when OptAbsCoord_Click calls this directly.
    ''' </summary>
    Private Sub OptAbsCoord_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptAbsCoord.CheckedChanged

        If OptAbsCoord.Checked Then
            Dim Form As AbsForm = New AbsForm()
            Form.Create(m_Dev)
            Form.ShowDialog()
            If Form.IsOk Then

                m_Dev.MostLowRang = Form.TxtLow.Value
                m_Dev.MostUpRang = Form.TxtUp.Value
                RealCurve1.SetAbsCoord(m_Dev.MostUpRang, m_Dev.MostLowRang)
                SetCoordToInfo()
            Else
                OptRelCoord.Checked = True
            End If

            Form.Close()
            ' After a real CheckedChanged the next Click must be skipped, so the flag is cleared.
            ' After a direct call from Click it is set again for the next click.
            If e IsNot Nothing Then
                PreOptAbsValue = False
            Else
                PreOptAbsValue = True
            End If

        Else
            ' Leaving absolute mode sets the flag. A later click on the option fires
            ' CheckedChanged first, which clears the flag again.
            PreOptAbsValue = True
        End If
    End Sub

    ''' <summary>
    ''' A radio button raises CheckedChanged before Click when it becomes checked, but only Click
    ''' when it is already checked. So a click on the already checked option finds the flag True and
    ''' reopens the range dialog. The Click that follows a fresh check finds it False and only sets
    ''' it again.
    ''' </summary>
    Private Sub OptAbsCoord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptAbsCoord.Click
        If PreOptAbsValue Then
            OptAbsCoord_CheckedChanged(Nothing, Nothing)
        Else
            PreOptAbsValue = True
        End If
    End Sub

    ''' <summary>
    ''' Gives each page card its range: the device-wide low and high in absolute mode, otherwise the
    ''' channel's own. The card index is the channel minus m_StartNum, so PanelInfo must already
    ''' hold a card for every channel on the page.
    ''' </summary>
    Private Sub SetCoordToInfo()
        Dim i As Integer = 0
        If m_StartNum = -1 Or m_EndNum = -1 Then
            Return
        End If
        Dim ep As NS_CurveInfo.CurveInfo
        If OptAbsCoord.Checked Then
            For i = m_StartNum To m_EndNum
                ep = PanelInfo.Controls(i - m_StartNum)
                ep.Set_Rang(m_Dev.MostUpRang, m_Dev.MostLowRang)
            Next
        Else
            For i = m_StartNum To m_EndNum
                ep = PanelInfo.Controls(i - m_StartNum)
                ep.Set_Rang(m_Dev.GetChannel(i).UpRang, m_Dev.GetChannel(i).LowRang)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Choosing relative switches the chart to percent coordinates and restores per-channel ranges
    ''' on the cards.
    ''' </summary>
    Private Sub OptRelCoord_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptRelCoord.CheckedChanged
        If OptRelCoord.Checked Then

            RealCurve1.SetPercentCoord()
            SetCoordToInfo()
        End If
    End Sub


    ''' <summary>
    ''' Checked sets the chart's coordinate style to TTNone, unchecked to TTAuto.
    ''' </summary>
    Private Sub DispTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DispTime.CheckedChanged
        If DispTime.Checked Then
            RealCurve1.DrawCoordStyle = ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord.TTNone
        Else
            RealCurve1.DrawCoordStyle = ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord.TTAuto
        End If
    End Sub

    ''' <summary>
    ''' When checked, the value view style is TTValid in relative mode and TTNone in absolute mode;
    ''' unchecked sets TTInValid. The coordinate mode is read only when this box changes.
    ''' </summary>
    Private Sub DispValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DispValue.CheckedChanged

        If DispValue.Checked Then
            If OptRelCoord.Checked Then
                RealCurve1.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.TTValid
            Else
                RealCurve1.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.TTNone
            End If

        Else
            RealCurve1.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.TTInValid
        End If
    End Sub


    ''' <summary>
    ''' Re-flows the data cards whenever the panel size changes.
    ''' </summary>
    Private Sub DataPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataPanel.Resize
        DataPanelResize()
    End Sub

    Private Sub ReadRunTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadRunTimer.Tick
    End Sub

    Public Sub ReadRunTimeState()
    End Sub

    ''' <summary>
    ''' Index 1 is the vertical entry that Language adds second; any other index, including -1 after
    ''' the list is refilled, means horizontal.
    ''' </summary>
    Private Sub cmbHV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHV.SelectedIndexChanged
        If cmbHV.SelectedIndex = 1 Then
            RealCurve1.IsVertical = True
        Else
            RealCurve1.IsVertical = False
        End If
    End Sub

    ''' <summary>
    ''' Opens HisReadTestFrm modally, so this form waits until it closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim hf As New HisReadTestFrm()
        hf.ShowDialog()
    End Sub
End Class
