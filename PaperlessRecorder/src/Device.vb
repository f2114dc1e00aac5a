' Holds the in-memory description of one recorder device: its model, ID, overall range limits,
' communication-error bookkeeping, a ComDev link and a growable array of ChannelType records.
' Channels are added in blocks with AddChannels, then read and written by index through GetChannel
' and SetChannel, which both check the index against m_TotChannels. ChannelType is a structure, so
' GetChannel returns a copy, and a caller must write an edited record back with SetChannel for the
' change to stick. The error properties are plain stores that nothing here updates.
Imports System.Net.Sockets
Imports System.Data.OleDb
Public Class Device

#Region "Structure"
    Public Structure ChannelType
        Dim ch As Int32
        Dim Board As DevLU.EnumBoard
        Dim Unit As String
        Dim SN As String
        Dim ctrMode As String
        Dim SetValue As String
        Dim Tag As String
        Dim Seg As String
        Dim Min As String
        Dim Out As String
        Dim Temp As String
        Dim Press As String
        Dim Freq As String
        Dim Density As String

        Dim UpRang As Single
        Dim LowRang As Single
        Dim RecordInterval As Byte
        Dim PointPlace As Byte
        Dim Data As Single
        Dim Pile As Single
        Dim Alarm As String
        Dim chColor As System.Drawing.Color
        Dim AM1 As Int32
        Dim AM2 As Int32
        Dim AM3 As Int32
        Dim AM4 As Int32
    End Structure
#End Region
    Private m_Model As DevLU.EnumDev  '30/64/80/100/40/...X
    Private m_ID As Byte
    Private m_Channels() As ChannelType
    Private m_MostUpRang As Single
    Private m_MostLowRang As Single
    Private m_ErrTimes As Integer = 0
    Private m_ErrDate As Date
    Private m_Err As Boolean
    ''' <summary>
    ''' Every method that resizes m_Channels keeps this equal to UBound(m_Channels)+1, and the index
    ''' checks rely on it rather than on the array length.
    ''' </summary>
    Private m_TotChannels As Integer = 0
    Private m_Com As ComDev
    Public m_IP As String = ""
    Public m_Port As Integer = 502
    Public m_Is64CH As Boolean = False
    ''' <summary>
    ''' Leaves m_Com as Nothing until SetCom is called.
    ''' </summary>
    Sub New()
        MyBase.New()
        ' An upper bound of -1 gives an empty array whose UBound is -1, so the first AddChannels
        ' sizes it from zero.
        ReDim m_Channels(-1)
        m_TotChannels = 0
    End Sub
    Sub New(ByRef com As ComDev)
        MyBase.New()
        ReDim m_Channels(-1)
        m_TotChannels = 0
        m_Com = com
    End Sub
    Sub SetCom(ByRef com As ComDev)
        Me.m_Com = com
    End Sub
    Function GetCom() As ComDev
        Return m_Com
    End Function
    Property Model() As DevLU.EnumDev
        Get
            Return m_Model
        End Get
        Set(ByVal Value As DevLU.EnumDev)
            m_Model = Value
        End Set
    End Property
    Property ID() As Byte
        Get
            Return m_ID
        End Get
        Set(ByVal Value As Byte)
            m_ID = Value
        End Set
    End Property

    Property MostUpRang() As Single
        Get
            Return m_MostUpRang
        End Get
        Set(ByVal Value As Single)
            m_MostUpRang = Value
        End Set
    End Property
    Property MostLowRang() As Single
        Get
            Return m_MostLowRang
        End Get
        Set(ByVal Value As Single)
            m_MostLowRang = Value
        End Set
    End Property
    Property CommuErrDate() As Date
        Get
            Return m_ErrDate
        End Get
        Set(ByVal Value As Date)
            m_ErrDate = Value
        End Set
    End Property
    Property CommuErr() As Boolean
        Get
            Return m_Err
        End Get
        Set(ByVal Value As Boolean)
            m_Err = Value
        End Set
    End Property
    Property CommuErrTimes() As Integer
        Get
            Return m_ErrTimes
        End Get
        Set(ByVal Value As Integer)
            m_ErrTimes = Value
        End Set
    End Property
    ''' <summary>
    ''' Only empties the channel list; the model, ID, ranges, error state and m_Com keep their
    ''' values.
    ''' </summary>
    Sub Dispose()
        ReDim m_Channels(-1)
        m_TotChannels = 0
    End Sub

    Sub AddChannels(ByVal AddCounter As Int32)
        ' Example: starting empty, AddChannels(8) sets the upper bound to -1+8=7, giving eight
        ' elements; a later AddChannels(4) raises it to 11 and keeps the first eight records. New
        ' slots hold default values.
        ReDim Preserve m_Channels(UBound(m_Channels) + AddCounter)
        m_TotChannels = m_TotChannels + AddCounter
    End Sub
    ReadOnly Property ChannelLength() As Int32
        Get
            Return m_TotChannels
        End Get
    End Property
    Function GetChannel(ByVal Index As Int32) As ChannelType
        Dim Channel As New ChannelType
        ' An out-of-range index returns an all-default record with zero numbers and Nothing
        ' strings instead of throwing.
        If Index >= m_TotChannels Or Index < 0 Then Return Channel
        Return m_Channels(Index)
    End Function

    Sub SetChannel(ByVal Index As Int32, ByVal Channel As ChannelType)
        ' Out-of-range writes are ignored silently.
        If Index < m_TotChannels And Index >= 0 Then
            m_Channels(Index) = Channel
        End If
    End Sub

End Class
