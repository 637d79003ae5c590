' A Windows Forms user control that draws a 75-pixel-high gauge in one of eight styles for up to
' two readings, X and Y, each scaled against its own maximum. Values arrive either through the
' XValue and YValue setters or from a System.Threading.Timer that StartThread creates. Its
' callback, CheckForData, moves onto the UI thread, runs the configured MySQL queries, updates the
' sample arrays and maxima, may raise an alarm, and then redraws. Nearly every setter and the
' Paint event call DrawGauge, which paints straight through CreateGraphics. The sample arrays hold
' one current value for most styles but a history, newest at index 0, for Histogram and Graph, so
' their length must follow Type and Mode because drawing indexes them by pixel column.
Imports Microsoft.VisualBasic
Imports System.Runtime.Serialization
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Drawing.Drawing2D

''' <summary>
''' Serializable together with ISerializable means a formatter calls GetObjectData to save and the
''' protected constructor to load, so both must use the same keys and value types.
''' </summary>
<Serializable()> Public Class LTGauge
    Inherits System.Windows.Forms.UserControl
    Implements ISerializable

    ''' <summary>
    ''' The arguments map position by position onto the fields assigned below. The query strings go
    ''' straight into the fields, so the keyword check in the DataXSQL and DataYSQL setters is not
    ''' applied here.
    ''' </summary>
    Public Sub New(ByVal MX As Integer, ByVal MY As Integer, ByVal T As Types, _
                ByVal M As Modes, ByVal ti As String, ByVal ft As String, _
                ByVal xfp As Integer, ByVal xmfp As Integer, yfp As Integer, ymfp As Integer, _
                ByVal a As Integer, ByVal sa As Boolean, ByVal ae As Boolean, ByVal aa As AlertActions, ByVal als As String, _
                ByVal sd As Integer, ByVal si As String, ByVal ui As Integer, _
                ByVal d As Boolean, ByVal dxs As String, ByVal dys As String, aCol As Color, xCol As Color, yCol As Color)
        MyBase.New()
        Call InitializeComponent()
        m_BorderStyle = BorderStyle.Fixed3D
        ''load data
        m_ValuesX(0) = 1
        m_ValuesY(0) = 1

        m_MaxX = MX
        m_MaxY = MY
        m_Type = T
        m_Mode = M
        m_Title = ti
        m_Footer = ft
        m_XFieldPos = xfp
        m_XMaxFieldPos = xmfp
        m_YFieldPos = yfp
        m_YMaxFieldPos = ymfp
        m_Alarm = a
        m_ShowAlarm = sa
        m_AlarmEnabled = ae
        m_AlarmAction = aa
        m_AlarmString = als
        m_ScaleDivisor = sd
        m_ScaleIndicator = si
        m_UpdateInterval = ui
        m_Differental = d

        m_DataYSQL = dys
        m_DataXSQL = dxs
        m_SensorAlarmColor = aCol
        m_SensorXColor = xCol
        m_SensorYColor = yCol

        ' ReDim without Preserve replaces the arrays with zero-filled ones, so the ones written
        ' just above are discarded and a new gauge starts with every sample at zero. For example,
        ' Histogram in Wide mode gets upper bound 170, and Graph in Normal mode gets 75 \ 6 + 1 =
        ' 13.
        If m_Type = Types.Histogram Then
            ReDim m_ValuesX(85 * m_Mode)
            ReDim m_ValuesY(85 * m_Mode)
        ElseIf m_Type = Types.Graph Then
            ReDim m_ValuesX(75 * m_Mode \ 6 + 1)
            ReDim m_ValuesY(75 * m_Mode \ 6 + 1)

        Else
            ReDim m_ValuesX(3)
            ReDim m_ValuesY(3)
        End If
        'Add any initialization after the InitializeComponent() call.
        Call SetSize()
    End Sub


    'Deserialization function.
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' Rebuilds a gauge from the keys written by GetObjectData. The arrays start as the
        ' three-element field initialisers, so index 0 can be filled before they are resized.
        MyBase.New()
        Call InitializeComponent()
        m_BorderStyle = BorderStyle.Fixed3D
        'Get the values from info and assign them to the appropriate properties


        ''load data
        m_ValuesX(0) = info.GetInt32("ValuesX")
        m_ValuesY(0) = info.GetInt32("ValuesY")
        ' Maxima are not persisted, so they restart at 1 until a poll or the MaxX and MaxY setters
        ' supply a real scale.
        m_MaxX = 1
        m_MaxY = 1
        ' Type, Mode and AlarmAction were stored as their Int32 enum values and are converted back
        ' to the enums on assignment.
        m_Type = info.GetInt32("Type")
        m_Mode = info.GetInt32("Mode")
        m_Title = info.GetString("Title")
        m_Footer = info.GetString("Footer")
        m_XFieldPos = info.GetInt32("XFieldPos")
        m_XMaxFieldPos = info.GetInt32("XMaxFieldPos")
        m_YFieldPos = info.GetInt32("YFieldPos")
        m_YMaxFieldPos = info.GetInt32("YMaxFieldPos")
        m_Alarm = info.GetInt32("Alarm")
        m_ShowAlarm = info.GetBoolean("ShowAlarm")
        m_AlarmEnabled = info.GetBoolean("AlarmEnabled")
        m_AlarmAction = info.GetInt32("AlarmAction")
        m_AlarmString = info.GetString("AlarmString")
        m_ScaleDivisor = info.GetInt32("ScaleDivisor")
        m_ScaleIndicator = info.GetString("ScaleIndicator")
        m_UpdateInterval = info.GetInt32("UpdateInterval")
        m_Differental = info.GetBoolean("Differental")

        m_DataYSQL = info.GetString("DataYSQL")
        m_DataXSQL = info.GetString("DataXSQL")
        ' Colours were stored with ToArgb, so FromArgb restores them, alpha included.
        m_SensorAlarmColor = Color.FromArgb(info.GetInt32("SensorAlarmColor"))
        m_SensorXColor = Color.FromArgb(info.GetInt32("SensorXColor"))
        m_SensorYColor = Color.FromArgb(info.GetInt32("SensorYColor"))

        ' Preserve keeps the restored newest sample at index 0 while the arrays grow to the length
        ' the restored type and mode need.
        If m_Type = Types.Histogram Then
            ReDim Preserve m_ValuesX(85 * m_Mode)
            ReDim Preserve m_ValuesY(85 * m_Mode)
        ElseIf m_Type = Types.Graph Then
            ReDim Preserve m_ValuesX(75 * m_Mode \ 6 + 1)
            ReDim Preserve m_ValuesY(75 * m_Mode \ 6 + 1)

        Else
            ReDim Preserve m_ValuesX(3)
            ReDim Preserve m_ValuesY(3)
        End If
        'Add any initialization after the InitializeComponent() call.
        Call SetSize()

    End Sub

    'Serialization function.
    Public Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
        ''save data
        info.AddValue("ValuesX", m_ValuesX(0))
        ' Only the newest sample of each series is written. History, maxima, differential
        ' baselines and timer state are not, so a restored gauge starts with just these settings
        ' and one value per series.
        info.AddValue("ValuesY", m_ValuesY(0))
        info.AddValue("Type", m_Type)
        info.AddValue("Mode", m_Mode)
        info.AddValue("Title", m_Title)
        info.AddValue("Footer", m_Footer)
        info.AddValue("XFieldPos", m_XFieldPos)
        info.AddValue("XMaxFieldPos", m_XMaxFieldPos)
        info.AddValue("YFieldPos", m_YFieldPos)
        info.AddValue("YMaxFieldPos", m_YMaxFieldPos)
        info.AddValue("Alarm", m_Alarm)
        info.AddValue("ShowAlarm", m_ShowAlarm)
        info.AddValue("AlarmEnabled", m_AlarmEnabled)
        info.AddValue("AlarmAction", m_AlarmAction)
        info.AddValue("AlarmString", m_AlarmString)
        info.AddValue("ScaleDivisor", m_ScaleDivisor)
        info.AddValue("ScaleIndicator", m_ScaleIndicator)
        info.AddValue("UpdateInterval", m_UpdateInterval)
        info.AddValue("Differental", m_Differental)
        info.AddValue("DataYSQL", m_DataYSQL)
        info.AddValue("DataXSQL", m_DataXSQL)
        info.AddValue("SensorAlarmColor", m_SensorAlarmColor.ToArgb)
        info.AddValue("SensorXColor", m_SensorXColor.ToArgb)
        info.AddValue("SensorYColor", m_SensorYColor.ToArgb)
    End Sub

    ''' <summary>
    ''' Leaves every field at its initialiser: Bar type, Normal mode, and three-element arrays of 1.
    ''' It does not call SetSize, so the 75-pixel size applies only once Type or Mode is set or a
    ''' Resize occurs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Call InitializeComponent()
        m_BorderStyle = BorderStyle.Fixed3D
    End Sub

#Region "Private Variables"
    ''' <summary>
    ''' These are runtime-only. GetObjectData never writes them, and StartThread recreates the timer
    ''' and its state.
    ''' </summary>
    <NonSerialized()> Private m_TimeState As TimerState
    Private m_TimerStarted As Boolean
    <NonSerialized()> Private m_Timer As System.Threading.Timer

    ''' <summary>
    ''' Index 0 is the current value. For Histogram and Graph, higher indices hold older samples.
    ''' For the other types, CheckForData keeps a running peak at index 1.
    ''' </summary>
    Private m_ValuesX() As Long = {1, 1, 1}
    Private m_ValuesY() As Long = {1, 1, 1}
    ''' <summary>
    ''' Every drawing fraction divides by these, so a zero maximum produces NaN or infinity. The
    ''' drawing code then either substitutes zero or abandons that style's drawing in its Catch.
    ''' </summary>
    Private m_MaxX As Long = 1
    Private m_MaxY As Long = 1
    ''' <summary>
    ''' Previous scaled raw reading used by differential mode. A value of 0 means no baseline yet.
    ''' </summary>
    Private m_LastX As Long = 0
    Private m_LastY As Long = 0
    Private m_Type As Types = Types.Bar
    Private m_Mode As Modes = Modes.Normal
    Private m_Title As String = ""
    Private m_Footer As String = ""
    <NonSerialized()> Private m_XData As MySql.Data.MySqlClient.MySqlCommand
    <NonSerialized()> Private m_YData As MySql.Data.MySqlClient.MySqlCommand

    Private m_XFieldPos As Integer = 0
    Private m_XMaxFieldPos As Integer = 1
    Private m_YFieldPos As Integer = 0
    Private m_YMaxFieldPos As Integer = 1
    ''' <summary>
    ''' Alarm threshold as a percentage (0 to 100) of the current maximum. It places the alarm
    ''' marker and decides when CheckForData fires an alert.
    ''' </summary>
    Private m_Alarm As Integer = 20
    Private m_ShowAlarm As Boolean = True
    Private m_AlarmEnabled As Boolean = True
    Private m_AlarmAction As AlertActions = AlertActions.DoNothing
    Private m_AlarmString As String
    ''' <summary>
    ''' Every incoming raw value is integer-divided by this. Values below 1 are treated as 1 through
    ''' Math.Max.
    ''' </summary>
    Private m_ScaleDivisor As Integer = 1
    Private m_ScaleIndicator As String = ""
    ''' <summary>
    ''' Poll period in milliseconds, passed to the timer, so the default is five minutes.
    ''' </summary>
    Private m_UpdateInterval As Integer = 300000
    ''' <summary>
    ''' Style used for both the inner chart border and the outer control border drawn by DrawBorder.
    ''' The shown code never changes it from Fixed3D.
    ''' </summary>
    Private m_BorderStyle As BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Private m_Differental As Boolean = False

    ''' <summary>
    ''' An empty or Nothing query means that series is never polled. In WideBar and TallBar, an
    ''' empty query also lets the other series use the full bar area.
    ''' </summary>
    Private m_DataYSQL As String
    Private m_DataXSQL As String

    Private m_SensorXColor As Color
    Private m_SensorYColor As Color
    Private m_SensorAlarmColor As Color

#End Region

#Region "Public Vars"
    ''' <summary>
    ''' Selects which Select Case branch DrawGauge takes. Histogram and Graph also change the sample
    ''' array length.
    ''' </summary>
    Public Enum Types As Integer
        Bar = 1
        Analog = 2
        Histogram = 3
        DigitalCounter = 4
        Graph = 5
        Speedometer = 6
        WideBar = 7
        TallBar = 8
    End Enum

    ''' <summary>
    ''' The value doubles as a width multiplier: SetSize makes Normal 75 pixels wide and Wide 150.
    ''' </summary>
    Public Enum Modes As Integer
        Normal = 1
        Wide = 2
    End Enum

    ''' <summary>
    ''' CheckForData acts only on FlashScreen and PlaySound. The other values reach no branch, so no
    ''' alert is raised for them.
    ''' </summary>
    Public Enum AlertActions As Integer
        DoNothing = 0
        PlaySound = 1
        FlashScreen = 2
        SendEmail = 3
    End Enum
#End Region

    ''' <summary>
    ''' Colour setters redraw immediately so the change is visible without waiting for a poll.
    ''' </summary>
    Public Property SensorXColor As Color
        Get
            Return m_SensorXColor
        End Get
        Set(ByVal Value As Color)
            m_SensorXColor = Value
            DrawGauge()
        End Set
    End Property
    Public Property SensorYColor As Color
        Get
            Return m_SensorYColor
        End Get
        Set(ByVal Value As Color)
            m_SensorYColor = Value
            DrawGauge()
        End Set
    End Property

    Public Property SensorAlarmColor As Color
        Get
            Return m_SensorAlarmColor
        End Get
        Set(ByVal Value As Color)
            m_SensorAlarmColor = Value
            DrawGauge()
        End Set
    End Property

#Region "Public Properties"
    ''' <summary>
    ''' Resizes the sample arrays before storing the type, then snaps the control size and redraws.
    ''' </summary>
    Public Property Type() As Types
        Get
            Return m_Type
        End Get
        Set(ByVal Value As Types)
            ' These three styles have no wide layout, so choosing one forces Normal mode before
            ' the arrays are sized with m_Mode.
            If Value = Types.TallBar Or Value = Types.Analog Or Value = Types.Speedometer Then
                m_Mode = Modes.Normal
            End If
            ' History arrays are resized only on a real change of type, so assigning the same type
            ' again keeps the stored history. Any other type trims the arrays to indices 0 to 3,
            ' keeping the current value and the peak at index 1.
            If Value = Types.Histogram Then
                If Value <> m_Type Then
                    ReDim Preserve m_ValuesX(85 * m_Mode)
                    ReDim Preserve m_ValuesY(85 * m_Mode)
                End If
            ElseIf Value = Types.Graph Then
                If Value <> m_Type Then
                    ReDim Preserve m_ValuesX(75 * m_Mode \ 6 + 1)
                    ReDim Preserve m_ValuesY(75 * m_Mode \ 6 + 1)
                End If
            Else
                ReDim Preserve m_ValuesX(3)
                ReDim Preserve m_ValuesY(3)
            End If

            m_Type = Value
            Call SetSize()
            Call DrawGauge()
        End Set
    End Property

    ''' <summary>
    ''' Resizes the arrays for the new mode, stores it, snaps the width to 75 times the mode and
    ''' redraws.
    ''' </summary>
    Public Property Mode() As Modes
        Get
            Return m_Mode
        End Get
        Set(ByVal Value As Modes)
            ' Exits before m_Mode is stored, so TallBar, Analog and Speedometer stay in whatever
            ' mode they have, which the Type setter sets to Normal.
            If m_Type = Types.TallBar Or m_Type = Types.Analog Or m_Type = Types.Speedometer Then
                DrawGauge()
                Exit Property
            End If
            ' Uses the incoming Value because m_Mode is still the old mode here. Example: Graph
            ' switching to Wide grows the bound from 13 to 150 \ 6 + 1 = 26, keeping existing
            ' samples.
            If m_Type = Types.Histogram Then
                ReDim Preserve m_ValuesX(85 * Value)
                ReDim Preserve m_ValuesY(85 * Value)
            ElseIf m_Type = Types.Graph Then
                ReDim Preserve m_ValuesX(75 * Value \ 6 + 1)
                ReDim Preserve m_ValuesY(75 * Value \ 6 + 1)
            Else
                ReDim Preserve m_ValuesX(3)
                ReDim Preserve m_ValuesY(3)
            End If

            m_Mode = Value
            Call SetSize()
            Call DrawGauge()

        End Set
    End Property

    Public Property Title() As String
        Get
            Return m_Title
        End Get
        Set(ByVal Value As String)
            m_Title = Value
            Call DrawGauge()
        End Set
    End Property

    Public Property Footer() As String
        Get
            Return m_Footer
        End Get
        Set(ByVal Value As String)
            m_Footer = Value
            Call DrawGauge()
        End Set
    End Property
    ''' <summary>
    ''' The check is case-insensitive and matches anywhere in the text. A value that is Nothing, or
    ''' contains "insert ", "delete " or "update " (even inside a name such as "last_update "), is
    ''' ignored silently and the previous query stays. Nothing is redrawn.
    ''' </summary>
    Public Property DataXSQL() As String
        Get
            Return m_DataXSQL
        End Get
        Set(ByVal Value As String)
            If Not Value Is Nothing Then
                If InStr(Value.ToLower, "insert ") = 0 And InStr(Value.ToLower, "delete ") = 0 And InStr(Value.ToLower, "update ") = 0 Then
                    m_DataXSQL = Value
                End If
            End If
        End Set
    End Property

    Public Property DataYSQL() As String
        Get
            Return m_DataYSQL
        End Get
        Set(ByVal Value As String)
            If Not Value Is Nothing Then
                If InStr(Value.ToLower, "insert ") = 0 And InStr(Value.ToLower, "delete ") = 0 And InStr(Value.ToLower, "update ") = 0 Then
                    m_DataYSQL = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' The field positions are read only when the next poll's data reader is parsed. The redraw
    ''' here shows the existing values.
    ''' </summary>
    Public Property XFieldPos() As Integer
        Get
            Return m_XFieldPos
        End Get
        Set(ByVal Value As Integer)
            m_XFieldPos = Value
            Call DrawGauge()
        End Set
    End Property
    Public Property YFieldPos() As Integer
        Get
            Return m_YFieldPos
        End Get
        Set(ByVal Value As Integer)
            m_YFieldPos = Value
            Call DrawGauge()
        End Set
    End Property

    Public Property XMaxFieldPos() As Integer
        Get
            Return m_XMaxFieldPos
        End Get
        Set(ByVal Value As Integer)
            m_XMaxFieldPos = Value
            Call DrawGauge()
        End Set
    End Property

    Public Property YMaxFieldPos() As Integer
        Get
            Return m_YMaxFieldPos
        End Get
        Set(ByVal Value As Integer)
            m_YMaxFieldPos = Value
            Call DrawGauge()
        End Set
    End Property

    ''' <summary>
    ''' A later poll may overwrite this: in differential mode, when the row has more than one
    ''' column, or when a larger value is read.
    ''' </summary>
    Public Property MaxX() As Long
        Get
            Return m_MaxX
        End Get
        Set(ByVal Value As Long)
            m_MaxX = Value
            Call DrawGauge()
        End Set
    End Property

    Public Property MaxY() As Long
        Get
            Return m_MaxY
        End Get
        Set(ByVal Value As Long)
            m_MaxY = Value
            Call DrawGauge()
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored, already scaled value, not the raw value last assigned.
    ''' </summary>
    Public Property XValue() As Long
        Get
            Return m_ValuesX(0)
        End Get
        Set(ByVal Value As Long)
            ' Shifts history one place toward older indices, dropping the oldest, so index 0 is
            ' free for the new sample.
            If m_Type = Types.Graph Or m_Type = Types.Histogram Then
                For i As Integer = UBound(m_ValuesX) To 1 Step -1
                    m_ValuesX(i) = m_ValuesX(i - 1)
                Next
            End If

            ' Differential mode stores the change since the last reading. Example with
            ' ScaleDivisor 10: raw 1000 only sets the baseline to 100 and leaves the display
            ' unchanged. Raw 1250 then shows 125 - 100 = 25 and moves the baseline to 125.
            If m_Differental Then
                If m_LastX > 0 Then
                    m_ValuesX(0) = Value \ Math.Max(m_ScaleDivisor, 1) - m_LastX
                End If
                m_LastX = Value \ Math.Max(m_ScaleDivisor, 1)
            Else
                m_ValuesX(0) = Value \ Math.Max(m_ScaleDivisor, 1)
            End If

            Call DrawGauge()
        End Set
    End Property

    ''' <summary>
    ''' Works the same way as XValue. Alarms are evaluated only in CheckForData, so setting Y here
    ''' never raises an alert.
    ''' </summary>
    Public Property YValue() As Long
        Get
            Return m_ValuesY(0)
        End Get
        Set(ByVal Value As Long)
            If m_Type = Types.Graph Or m_Type = Types.Histogram Then
                For i As Integer = UBound(m_ValuesY) To 1 Step -1
                    m_ValuesY(i) = m_ValuesY(i - 1)
                Next
            End If

            If m_Differental Then
                If m_LastY > 0 Then
                    m_ValuesY(0) = Value \ Math.Max(m_ScaleDivisor, 1) - m_LastY
                End If
                m_LastY = Value \ Math.Max(m_ScaleDivisor, 1)
            Else
                m_ValuesY(0) = Value \ Math.Max(m_ScaleDivisor, 1)
            End If

            Call DrawGauge()
        End Set
    End Property

    Public Property AlarmString() As String
        Get
            Return m_AlarmString
        End Get
        Set(ByVal Value As String)
            m_AlarmString = Value
            Call DrawGauge()
        End Set
    End Property

    Public Property ScaleIndicator() As String
        Get
            Return m_ScaleIndicator
        End Get
        Set(ByVal Value As String)
            m_ScaleIndicator = Value
            Call DrawGauge()
        End Set
    End Property

    ''' <summary>
    ''' A percentage of the maximum, for example 20 puts the marker one fifth of the way along a bar
    ''' or arc.
    ''' </summary>
    Public Property Alarm() As Integer
        Get
            Return m_Alarm
        End Get
        Set(ByVal Value As Integer)
            m_Alarm = Value
            Call DrawGauge()
        End Set
    End Property

    Public Property AlarmAction() As AlertActions
        Get
            Return m_AlarmAction
        End Get
        Set(ByVal Value As AlertActions)
            m_AlarmAction = Value
            Call DrawGauge()
        End Set
    End Property

    Public Property ShowAlarm() As Boolean
        Get
            Return m_ShowAlarm
        End Get
        Set(ByVal Value As Boolean)
            m_ShowAlarm = Value
            Call DrawGauge()
        End Set
    End Property

    Public Property AlarmEnabled() As Boolean
        Get
            Return m_AlarmEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_AlarmEnabled = Value
            Call DrawGauge()
        End Set
    End Property


    ''' <summary>
    ''' True from StartThread or any poll until StopThread finds no poll running, or until a running
    ''' poll sees the Shutdown request.
    ''' </summary>
    Public ReadOnly Property ISRunning() As Boolean
        Get
            Return m_TimerStarted
        End Get
    End Property


    ''' <summary>
    ''' The stored baselines are not reset, so switching modes reuses whatever m_LastX and m_LastY
    ''' hold.
    ''' </summary>
    Public Property Differental() As Boolean
        Get
            Return m_Differental
        End Get
        Set(ByVal Value As Boolean)
            m_Differental = Value
            Call DrawGauge()
        End Set
    End Property


    ''' <summary>
    ''' Applies only to values set or polled afterwards. Stored samples and maxima are not rescaled.
    ''' </summary>
    Public Property ScaleDivisor() As Integer
        Get
            Return m_ScaleDivisor
        End Get
        Set(ByVal Value As Integer)
            m_ScaleDivisor = Value
            Call DrawGauge()
        End Set
    End Property

    ''' <summary>
    ''' The running timer picks up the new period only when CheckForData reschedules it at the end
    ''' of the next poll.
    ''' </summary>
    Public Property UpdateInterval() As Integer
        Get
            Return m_UpdateInterval
        End Get
        Set(ByVal Value As Integer)
            m_UpdateInterval = Value
            Call DrawGauge()
        End Set
    End Property

#End Region


#Region "Public Functions"
    ''' <summary>
    ''' TimerState is shared between this method, StopThread and the callback. Executing and
    ''' Shutdown let StopThread ask a running poll to finish without rescheduling.
    ''' </summary>
    Public Sub StartThread()
        ' Create the state object.
        m_TimeState = New TimerState()
        m_TimeState.Executing = False
        m_TimeState.Shutdown = False
        ' Create the delegate that invokes methods for the timer.
        Dim timerDelegate As New TimerCallback(AddressOf CheckForData)
        ' Create a timer that invokes CheckForData after one second,
        ' and every update interval thereafter.
        m_Timer = New System.Threading.Timer(timerDelegate, _
            m_TimeState, 1000, m_UpdateInterval)
        ' Save the timer in the state object.
        m_TimeState.tmr = m_Timer
        ' Set before the first tick, so ISRunning reads True during the one-second wait.
        m_TimerStarted = True
    End Sub

    ''' <summary>
    ''' Stops further ticks. If a poll is mid-run, ISRunning stays True until that poll sees
    ''' Shutdown and clears it.
    ''' </summary>
    Public Sub StopThread()
        Try
            If Not m_Timer Is Nothing Then
                ' -1 is Timeout.Infinite for both due time and period, which disables the timer
                ' without disposing it.
                m_Timer.Change(-1, -1)
                If m_TimeState.Executing Then
                    m_TimeState.Shutdown = True
                Else
                    m_TimerStarted = False
                End If
            Else
                m_TimerStarted = False
            End If
        Catch

        End Try

    End Sub

#End Region

#Region "Gauge Creation and Refreshing"

    ''' <summary>
    ''' Paints the whole control through CreateGraphics rather than the Paint event's Graphics, so
    ''' setters can redraw at once. Errors inside the main block are swallowed, and the outer border
    ''' is still drawn whenever a Graphics object was obtained.
    ''' </summary>
    Private Sub DrawGauge()
        Dim g As Graphics
        Try
            g = Me.CreateGraphics

            g.Clear(Me.BackColor)

            Dim drawFormat As New StringFormat
            drawFormat.Alignment = StringAlignment.Center

            Dim drawFont As New Font("Arial", 8)
            Dim drawBrush As Brush = Brushes.Black

            ' The diagonal grey-to-white gradient over the full client area is the backdrop for
            ' every style.
            Dim backBrush As New Drawing2D.LinearGradientBrush(Me.DisplayRectangle, Color.Gray, Color.White, Drawing2D.LinearGradientMode.ForwardDiagonal)
            g.FillRectangle(backBrush, Me.DisplayRectangle)
            backBrush.Dispose()

            Dim drawRect As RectangleF
            drawRect.Width = Me.DisplayRectangle.Width
            drawRect.Height = 20
            drawRect.X = 0
            drawRect.Y = 3
            '' draw gauge title
            g.DrawString(m_Title, drawFont, drawBrush, drawRect, drawFormat)
            ' Histogram and Graph put their chart border at y=16, so the two-tone title underline
            ' at y=16 and y=17 is drawn only for the other styles.
            If m_Type <> Types.Histogram And m_Type <> Types.Graph Then
                ''draw the title border
                g.DrawLine(New Pen(Color.FromArgb(255, 200, 200, 200)), 1, 16, Me.DisplayRectangle.Width - 2, 16)
                g.DrawLine(New Pen(Color.FromArgb(255, 95, 95, 95)), 1, 17, Me.DisplayRectangle.Width - 2, 17)
            End If

            Select Case m_Type
                Case Types.Bar
                    ''draw the border                  
                    DrawBorder(g, New Rectangle(5, 20, Me.DisplayRectangle.Width - 10, 40), m_BorderStyle, True)

                    '' draw the background
                    g.FillRectangle(New SolidBrush(Color.Black), New Rectangle(7, 22, Me.DisplayRectangle.Width - 14, 36))

                    ''draw gauge
                    Dim LastX, LastY As Integer
                    Try
                        ' The clamped fraction of the inner width gives each bar length. Example:
                        ' inner width 61, MaxY 200 and value 50 give 0.25 × 61 = 15.25, so 15
                        ' pixels. A zero maximum gives NaN, CInt raises, and the bar is drawn as
                        ' 0.
                        Try : LastY = CInt((Math.Min(m_ValuesY(0), m_MaxY) / m_MaxY) * (Me.DisplayRectangle.Width - 14)) : Catch : LastY = 0 : End Try
                        Try : LastX = CInt((Math.Min(m_ValuesX(0), m_MaxX) / m_MaxX) * (Me.DisplayRectangle.Width - 14)) : Catch : LastX = 0 : End Try
                        ' The longer bar is filled first so the shorter one, drawn over it, stays
                        ' visible.
                        If LastY < LastX Then
                            g.FillRectangle(New SolidBrush(m_SensorXColor), New Rectangle(7, 22, LastX, 36))
                            g.FillRectangle(New SolidBrush(m_SensorYColor), New Rectangle(7, 22, LastY, 36))
                        Else
                            g.FillRectangle(New SolidBrush(m_SensorYColor), New Rectangle(7, 22, LastY, 36))
                            g.FillRectangle(New SolidBrush(m_SensorXColor), New Rectangle(7, 22, LastX, 36))
                        End If
                        If m_ShowAlarm Then
                            ' Both x expressions reduce to the alarm percentage of the inner
                            ' width. Example: Alarm 20 on 61 pixels gives 7 + CInt(12.2) = 19.
                            g.DrawLine(New Pen(m_SensorAlarmColor, 1), 7 + CInt((m_Alarm / 100) * (Me.DisplayRectangle.Width - 14)), 22, 7 + CInt(((m_Alarm / 100 * m_MaxX) / m_MaxX) * (Me.DisplayRectangle.Width - 14)), 58)
                        End If
                    Catch

                    End Try

                ' A half-disc in the 65-pixel square. The sweep of -180 from angle 0 covers the
                ' upper half, since GDI+ angles run clockwise from the positive x axis.
                Case Types.Analog
                    'define the rectangle we are going to draw
                    Dim TheRectangle As New Rectangle(4, 24, 65, 65)
                    Dim TheStartAngle As Single = 0
                    Dim TheSweepAngle As Single = -180

                    'fill a pie shape (this is the background)
                    g.FillPie(New SolidBrush(Color.Black), TheRectangle, TheStartAngle, TheSweepAngle)
                    Try
                        ' draw the current value
                        If (Math.Min(m_ValuesX(0), m_MaxX) / m_MaxX) < (Math.Min(m_ValuesY(0), m_MaxY) / m_MaxY) Then
                            g.FillPie(New SolidBrush(m_SensorYColor), TheRectangle, 180, Math.Min(m_ValuesY(0), m_MaxY) / m_MaxY * 180)
                            g.FillPie(New SolidBrush(m_SensorXColor), TheRectangle, 180, m_ValuesX(0) / m_MaxX * 180)
                        Else
                            g.FillPie(New SolidBrush(m_SensorXColor), TheRectangle, 180, Math.Min(m_ValuesX(0), m_MaxX) / m_MaxX * 180)
                            g.FillPie(New SolidBrush(m_SensorYColor), TheRectangle, 180, m_ValuesY(0) / m_MaxY * 180)
                        End If
                        If m_ShowAlarm Then
                            ' The sweep -180 × (1 - Alarm/100) marks the alarm position measured
                            ' from the left end. Example: Alarm 20 gives -144, ending 36 degrees
                            ' clockwise from the left.
                            g.DrawPie(New Pen(m_SensorAlarmColor, 1), TheRectangle, TheStartAngle, CSng(TheSweepAngle - (m_Alarm / 100) * TheSweepAngle))
                        End If
                        g.DrawPie(New Pen(Color.FromArgb(255, 100, 100, 100), 2), TheRectangle, TheStartAngle, TheSweepAngle)

                        ' The square spans y 24 to 89, so y=57 is about the centre height, where
                        ' this line forms the half-disc's flat edge.
                        g.DrawLine(New Pen(Color.FromArgb(255, 250, 250, 250)), 4, 57, 69, 57)
                    Catch

                    End Try

                ' Draws one 2-pixel vertical line per pixel column from the X history, newest at
                ' the right edge. Y is not shown in this style.
                Case Types.Histogram
                    ''draw the border                  
                    DrawBorder(g, New Rectangle(5, 16, Me.DisplayRectangle.Width - 10, 45), m_BorderStyle, True)

                    '' draw the background
                    g.FillRectangle(New SolidBrush(Color.Black), New Rectangle(7, 18, Me.DisplayRectangle.Width - 14, 41))
                    ' A grid of single dots every 7 pixels across and 5 rows down.
                    For x As Integer = 1 To (Me.DisplayRectangle.Width - 14) \ 7
                        For y As Integer = 1 To 5
                            g.FillRectangle(New SolidBrush(m_SensorXColor), 6 + (x * 7), 17 + (y * 7), 1, 1)
                        Next
                    Next
                    Try
                        Dim x As Integer
                        ' Column i reads sample i, so the arrays must have at least inner-width
                        ' entries. Example: width 75 gives i from 0 to 60 against an upper bound
                        ' of 85. A full-scale sample rises 41 pixels from y=58.
                        For i As Integer = 0 To Me.DisplayRectangle.Width - 14 - 1
                            x = Me.DisplayRectangle.Width - 7 - i
                            g.DrawLine(New Pen(m_SensorXColor, 2), x, 58 - CInt(Math.Min(m_ValuesX(i), m_MaxX) / m_MaxX * 41), Me.DisplayRectangle.Width - 7 - i, 58)
                        Next
                    Catch

                    End Try

                ' Shows only the X value as right-aligned text in an 11-point font.
                Case Types.DigitalCounter
                    Try
                        DrawBorder(g, New Rectangle(5, 28, Me.DisplayRectangle.Width - 10, 20), m_BorderStyle, True)
                        g.FillRectangle(New SolidBrush(Color.Black), New Rectangle(7, 30, Me.DisplayRectangle.Width - 14, 16))


                        ' drawFormat is reused for the footer afterwards, so in this style the
                        ' footer is right-aligned as well.
                        drawFormat.Alignment = StringAlignment.Far

                        g.DrawString(CStr(m_ValuesX(0)), New Font("Arial", 11), New SolidBrush(m_SensorXColor), New RectangleF(7, 30, Me.DisplayRectangle.Width - 14, 16), drawFormat)
                    Catch

                    End Try


                ' Plots X history as a polyline, newest at the right edge, one point every 6
                ' pixels.
                Case Types.Graph
                    ''draw the border                  
                    DrawBorder(g, New Rectangle(5, 16, Me.DisplayRectangle.Width - 10, 45), m_BorderStyle, True)

                    '' draw the background
                    g.FillRectangle(New SolidBrush(Color.Black), New Rectangle(7, 18, Me.DisplayRectangle.Width - 14, 41))

                    Try
                        ' Point count is inner width \ 6 + 1. Example: width 75 gives 61 \ 6 = 10,
                        ' so points 0 to 10, within the array bound of 13. In Wide mode, 136 \ 6 =
                        ' 22 against 26.
                        Dim Points(0 To (Me.DisplayRectangle.Width - 14) \ 6) As PointF
                        For i As Integer = 0 To (Me.DisplayRectangle.Width - 14) \ 6
                            Points(i) = New PointF(Me.DisplayRectangle.Width - 8 - (i * 6), 58 - CInt(Math.Min(m_ValuesX(i), m_MaxX) / m_MaxX * 41))
                        Next
                        g.DrawLines(New Pen(m_SensorXColor, 2), Points)
                    Catch

                    End Try


                ' Draws X, Y and the alarm as wedge outlines only, with no filled value.
                Case Types.Speedometer
                    ' define the rectangle we are going to draw
                    Dim TheRectangle As New Rectangle(4, 24, 65, 65)
                    ' define the angle we will start drawing at
                    Dim TheStartAngle As Single = 0
                    ' define the angle we will start at (-180)
                    Dim TheSweepAngle As Single = -180
                    ' fill a pie shape
                    g.FillPie(New SolidBrush(Color.Black), TheRectangle, TheStartAngle, TheSweepAngle)
                    ' draw the current value
                    Try
                        ' Sweep is -180 × (1 - fraction), so a reading's edge sits at its clamped
                        ' fraction measured from the left end, in the same way as the Analog alarm
                        ' marker.
                        g.DrawPie(New Pen(m_SensorXColor, 1), TheRectangle, TheStartAngle, CSng(TheSweepAngle - ((Math.Min(m_ValuesX(0), m_MaxX) / m_MaxX) * TheSweepAngle)))
                        g.DrawPie(New Pen(m_SensorYColor, 1), TheRectangle, TheStartAngle, CSng(TheSweepAngle - ((Math.Min(m_ValuesY(0), m_MaxY) / m_MaxY) * TheSweepAngle)))
                        If m_ShowAlarm Then
                            g.DrawPie(New Pen(m_SensorAlarmColor, 1), TheRectangle, TheStartAngle, CSng(TheSweepAngle - (m_Alarm / 100) * TheSweepAngle))
                        End If

                        g.DrawPie(New Pen(Color.FromArgb(255, 100, 100, 100), 2), TheRectangle, TheStartAngle, TheSweepAngle)
                        g.DrawLine(New Pen(Color.FromArgb(255, 250, 250, 250)), 4, 57, 69, 57)

                    Catch

                    End Try


                ' Draws a row of 3-pixel-wide vertical segments every 4 pixels. X uses the upper
                ' half and Y the lower half, unless one query is empty.
                Case Types.WideBar


                    ''draw the border                  
                    DrawBorder(g, New Rectangle(5, 20, Me.DisplayRectangle.Width - 10, 40), m_BorderStyle, True)
                    '' draw the background

                    g.FillRectangle(New SolidBrush(Color.Black), New Rectangle(7, 22, Me.DisplayRectangle.Width - 14, 36))
                    ''draw gauge                       


                    Try
                        Dim vY As Boolean

                        Dim p As Pen
                        Dim ColorHold As Color

                        ' Segment count is inner width \ 4 - 1. Example: width 75 gives 61 \ 4 - 1
                        ' = 14 segments, at x = 11, 15, … 63.
                        For z As Integer = 1 To (Me.DisplayRectangle.Width - 14) \ 4 - 1
                            ' The one segment nearest the alarm percentage takes the alarm colour.
                            ' Example: Alarm 20 of 14 segments gives CInt(2.8) = 3, at x=19.
                            ' Segments strictly below the value's fraction of the count are lit.
                            If CInt(((Me.DisplayRectangle.Width - 14) \ 4 - 1) * (m_Alarm / 100)) = z And m_ShowAlarm Then
                                p = New Pen(m_SensorAlarmColor, 3)
                            ElseIf ((Me.DisplayRectangle.Width - 14) \ 4 - 1) * (Math.Min(m_ValuesX(0), m_MaxX) / m_MaxX) > z Then
                                p = New Pen(m_SensorXColor, 3)
                            Else
                                ColorHold = Color.LightGray
                                ' Unlit segments use the sensor colour's ARGB bitwise-ANDed with
                                ' LightGray's, a dimmed variant of the same colour.
                                p = New Pen(Color.FromArgb(m_SensorXColor.ToArgb And ColorHold.ToArgb), 3)
                            End If

                            ' With no Y query, X fills the full height from 25 to 55, and vY then
                            ' suppresses the Y pass for the rest of the loop.
                            If DataYSQL = "" Then
                                g.DrawLine(p, 7 + z * 4, 25, 7 + z * 4, 55)
                                vY = True
                            Else
                                g.DrawLine(p, 7 + z * 4, 25, 7 + z * 4, 38)
                            End If

                            g.DrawLine(p, 7 + z * 4, 25, 7 + z * 4, 38)

                            If CInt(((Me.DisplayRectangle.Width - 14) \ 4 - 1) * (m_Alarm / 100)) = z And m_ShowAlarm Then
                                p = New Pen(m_SensorAlarmColor, 3)
                            ElseIf ((Me.DisplayRectangle.Width - 14) \ 4 - 1) * (Math.Min(m_ValuesY(0), m_MaxY) / m_MaxY) > z Then
                                p = New Pen(m_SensorYColor, 3)
                            Else
                                ColorHold = Color.LightGray
                                p = New Pen(Color.FromArgb(m_SensorYColor.ToArgb And ColorHold.ToArgb), 3)
                            End If
                            ' Y is drawn only when X did not take the full height. With no X
                            ' query, Y fills the full height.
                            If vY = False Then
                                If DataXSQL = "" Then
                                    g.DrawLine(p, 7 + z * 4, 25, 7 + z * 4, 55)
                                Else
                                    g.DrawLine(p, 7 + z * 4, 40, 7 + z * 4, 55)
                                End If

                            End If


                        Next
                        vY = False
                    Catch
                    End Try

                ' Draws 11 horizontal segments stacked from the bottom. X is on the left half and
                ' Y on the right half, unless one query is empty.
                Case Types.TallBar

                    ''draw the border                  
                    DrawBorder(g, New Rectangle(5, 20, Me.DisplayRectangle.Width - 10, 40), m_BorderStyle, True)
                    '' draw the background
                    g.FillRectangle(New SolidBrush(Color.Black), New Rectangle(7, 22, Me.DisplayRectangle.Width - 14, 36))
                    ''draw gauge                       
                    Try
                        Dim vX As Boolean

                        Dim p As Pen
                        Dim ColorHold As Color

                        ' Segment z sits at y = 58 - 3z, so z=1 is at y=55 and z=11 at y=25.
                        For z As Integer = 1 To 11
                            If CInt(11 * (m_Alarm / 100)) = z And m_ShowAlarm Then
                                p = New Pen(m_SensorAlarmColor, 2)
                            ElseIf CInt(11 * (Math.Min(m_ValuesX(0), m_MaxX) / m_MaxX)) > z Then
                                p = New Pen(m_SensorXColor, 2)
                            Else
                                ColorHold = Color.LightGray
                                p = New Pen(Color.FromArgb(m_SensorXColor.ToArgb And ColorHold.ToArgb), 2)
                            End If

                            ' With no Y query, X spans the full width from 9 to 66 and vX
                            ' suppresses the Y pass. Otherwise X uses 9 to 36 and Y uses 39 to 66.
                            If DataYSQL = "" Then
                                g.DrawLine(p, 9, 58 - z * 3, 66, 58 - z * 3)
                                vX = True
                            Else
                                g.DrawLine(p, 9, 58 - z * 3, 36, 58 - z * 3)
                            End If


                            If CInt(11 * (m_Alarm / 100)) = z And m_ShowAlarm Then
                                p = New Pen(m_SensorAlarmColor, 2)
                            ElseIf CInt(11 * (Math.Min(m_ValuesY(0), m_MaxY) / m_MaxY)) > z Then
                                p = New Pen(m_SensorYColor, 2)
                            Else
                                ColorHold = Color.LightGray
                                p = New Pen(Color.FromArgb(m_SensorYColor.ToArgb And ColorHold.ToArgb), 2)
                            End If

                            If vX = False Then
                                If DataXSQL = "" Then
                                    g.DrawLine(p, 9, 58 - z * 3, 66, 58 - z * 3)
                                Else
                                    g.DrawLine(p, 39, 58 - z * 3, 66, 58 - z * 3)
                                End If
                            End If


                        Next
                        vX = False
                    Catch
                    End Try


            End Select


            ' The footer text replaces the default readout. When it is empty, the current X value
            ' and the scale indicator are shown below the gauge.
            drawRect.Y = 60
            If m_Footer = "" Then
                g.DrawString(CStr(m_ValuesX(0)) & m_ScaleIndicator, drawFont, drawBrush, drawRect, drawFormat)
            Else
                g.DrawString(m_Footer, drawFont, drawBrush, drawRect, drawFormat)
            End If
            drawFont.Dispose()
            drawFormat.Dispose()

        Catch

        Finally

        End Try
        ' This runs outside the Try, so the raised outer border is drawn even when a drawing step
        ' failed, provided CreateGraphics succeeded.
        If Not g Is Nothing Then
            DrawBorder(g, Me.DisplayRectangle, m_BorderStyle, False)
            g.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Draws a one-pixel or two-pixel bevelled frame inside rect. Border styles other than
    ''' FixedSingle and Fixed3D draw nothing.
    ''' </summary>
    Private Sub DrawBorder(ByVal gr As Graphics, ByVal rect As Rectangle, ByVal border_style As System.Windows.Forms.BorderStyle, Optional ByVal sunken As Boolean = True)
        ' Draw the appropriate border.
        Select Case border_style
            Case BorderStyle.FixedSingle
                ' Draw a single line.
                rect.Width -= 1
                rect.Height -= 1
                gr.DrawRectangle(Pens.Black, rect)

            Case BorderStyle.Fixed3D
                ' Define the four shadow colors.
                Dim shadow_colors() As Color
                Dim p As Pen
                ' Sunken uses dark greys for the top and left edges and light greys for the bottom
                ' and right. Raised reverses this.
                If sunken Then
                    shadow_colors = New Color() _
                    {Color.FromArgb(255, 115, 115, 115), _
                    Color.FromArgb(255, 75, 75, 75), _
                    Color.FromArgb(255, 250, 250, 250), _
                    Color.FromArgb(255, 150, 150, 150)}
                Else
                    shadow_colors = New Color() _
                    {Color.FromArgb(255, 150, 150, 150), _
                    Color.FromArgb(255, 250, 250, 250), _
                    Color.FromArgb(255, 55, 55, 55), _
                    Color.FromArgb(255, 95, 95, 95)}
                End If

                ' Draw the sides.
                p = New Pen(shadow_colors(0))
                ' Colours 0 and 1 are the outer and inner left and top edges. Colours 2 and 3 are
                ' the outer and inner bottom and right edges, each inset one pixel more.
                gr.DrawLine(p, rect.X, rect.Y + rect.Height - 1, rect.X, rect.Y)
                gr.DrawLine(p, rect.X, rect.Y, rect.X + rect.Width - 1, rect.Y)

                p = New Pen(shadow_colors(1))
                gr.DrawLine(p, rect.X + 1, rect.Y + rect.Height - 2, rect.X + 1, rect.Y + 1)
                gr.DrawLine(p, rect.X + 1, rect.Y + 1, rect.X + rect.Width - 2, rect.Y + 1)

                p = New Pen(shadow_colors(2))
                gr.DrawLine(p, rect.X, rect.Y + rect.Height - 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 1)
                gr.DrawLine(p, rect.X + rect.Width - 1, rect.Y + rect.Height - 1, rect.X + rect.Width - 1, rect.Y)

                p = New Pen(shadow_colors(3))
                gr.DrawLine(p, rect.X + 1, rect.Y + rect.Height - 2, rect.X + rect.Width - 2, rect.Y + rect.Height - 2)
                gr.DrawLine(p, rect.X + rect.Width - 2, rect.Y + rect.Height - 2, rect.X + rect.Width - 2, rect.Y + 1)

        End Select
    End Sub

    ''' <summary>
    ''' Window repaints go through the same CreateGraphics path as property changes.
    ''' </summary>
    Private Sub HGasGauge_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        DrawGauge()
    End Sub
#End Region


    ''' <summary>
    ''' Height is fixed at 75 and width is 75 times the mode value, which the array sizes and
    ''' drawing coordinates assume.
    ''' </summary>
    Private Sub SetSize()
        Me.Height = 75
        Me.Width = 75 * m_Mode

    End Sub

    ''' <summary>
    ''' Any size set from outside snaps back to the mode's dimensions.
    ''' </summary>
    Private Sub HGasGauge_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call SetSize()
    End Sub

    ''' <summary>
    ''' Timer callback, raised on a thread-pool thread and passed on to the UI thread. It stops the
    ''' timer on entry and restarts it at the end, so a slow query never overlaps the next poll.
    ''' </summary>
    Private Sub CheckForData(ByVal state As Object)
        ' Invoke runs this same method synchronously on the UI thread, so the fields below are
        ' touched only there. If invoking fails, for example when the handle is gone, the
        ' exception is swallowed and this tick is dropped.
        If Me.InvokeRequired Then
            Try
                Me.Invoke(New TimerCallback(AddressOf CheckForData), state)
            Catch
            End Try
            Exit Sub
        End If
        Dim TimeState As TimerState
        TimeState = state

        If TimeState Is Nothing Then Exit Sub

        Try
            ' The timer is paused before the queries run. The Reschedule step at the end restarts
            ' it, unless StopThread has requested Shutdown.
            If Not TimeState.tmr Is Nothing Then TimeState.tmr.Change(-1, -1)
        Catch
            Exit Sub
        End Try

        ' Mark this invocation as executing.
        TimeState.Executing = True

        ' A poll that is running marks the gauge as running even if StopThread cleared the flag
        ' before it.
        m_TimerStarted = True

        ' Runs the X query through a new db instance. Only the first row is used, and any failure
        ' skips the rest of the X update.
        If m_DataXSQL <> "" Then
            Dim d As New db
            Try
                Dim dr As MySql.Data.MySqlClient.MySqlDataReader

                dr = d.ExecuteReader(m_DataXSQL)
                If dr.Read Then
                    ' Shifts history exactly as the XValue setter does, before the new sample is
                    ' stored.
                    If m_Type = Types.Graph Or m_Type = Types.Histogram Then
                        For i As Integer = UBound(m_ValuesX) To 1 Step -1
                            m_ValuesX(i) = m_ValuesX(i - 1)
                        Next
                    End If

                    If m_Differental Then
                        If m_LastX > 0 Then
                            m_ValuesX(0) = dr.GetInt64(m_XFieldPos) \ Math.Max(m_ScaleDivisor, 1) - m_LastX
                            ' In differential mode, the scale becomes the larger of this change
                            ' and the previous one. For non-history types, index 1 is still the
                            ' old peak, so the scale is that peak or this change, whichever is
                            ' larger.
                            m_MaxX = Math.Max(m_ValuesX(0), m_ValuesX(1))
                        End If
                        m_LastX = dr.GetInt64(m_XFieldPos) \ Math.Max(m_ScaleDivisor, 1)

                    Else
                        m_ValuesX(0) = dr.GetInt64(m_XFieldPos) \ Math.Max(m_ScaleDivisor, 1)
                        ' For non-history types, index 1 keeps the largest value seen so far.
                        If m_Type <> Types.Graph And m_Type <> Types.Histogram Then
                            m_ValuesX(1) = Math.Max(m_ValuesX(0), m_ValuesX(1))
                        End If
                        ' A row with a second column supplies the maximum from XMaxFieldPos.
                        ' Otherwise the maximum only grows to the largest value seen. Example:
                        ' maximum 100 and a reading of 130 raise the maximum to 130.
                        If dr.FieldCount > 1 Then
                            m_MaxX = dr.GetInt64(m_XMaxFieldPos) \ Math.Max(m_ScaleDivisor, 1)
                        Else
                            m_MaxX = Math.Max(m_MaxX, m_ValuesX(0))
                        End If
                    End If
                End If
                dr.Close()
            Catch

            End Try
            d.Close()
            d = Nothing
        End If


        If m_DataYSQL <> "" Then
            Dim y As New db
            Try
                Dim dr As MySql.Data.MySqlClient.MySqlDataReader
                dr = y.ExecuteReader(m_DataYSQL)

                If dr.Read Then

                    If m_Type = Types.Graph Or m_Type = Types.Histogram Then
                        For i As Integer = UBound(m_ValuesY) To 1 Step -1
                            m_ValuesY(i) = m_ValuesY(i - 1)
                        Next
                    End If

                    If m_Differental Then
                        If m_LastY > 0 Then
                            m_ValuesY(0) = dr.GetInt64(m_YFieldPos) \ Math.Max(m_ScaleDivisor, 1) - m_LastY
                            m_MaxY = Math.Max(m_ValuesY(0), m_ValuesY(1))
                        End If
                        m_LastY = dr.GetInt64(m_YFieldPos) \ Math.Max(m_ScaleDivisor, 1)
                    Else
                        m_ValuesY(0) = dr.GetInt64(m_YFieldPos) \ Math.Max(m_ScaleDivisor, 1)
                        If m_Type <> Types.Graph And m_Type <> Types.Histogram Then
                            m_ValuesY(1) = Math.Max(m_ValuesY(0), m_ValuesY(1))
                        End If
                        If dr.FieldCount > 1 Then
                            m_MaxY = dr.GetInt64(m_YMaxFieldPos) \ Math.Max(m_ScaleDivisor, 1)
                        Else
                            m_MaxY = Math.Max(m_MaxY, m_ValuesY(0))
                        End If
                    End If

                    ' The alarm check uses only the Y series and fires when Y is below the
                    ' threshold percentage. Example: Alarm 20, Y 15 and MaxY 100 give 15% < 20, so
                    ' the alert runs on every poll while the condition holds.
                    If m_AlarmEnabled Then
                        If m_Alarm > ((m_ValuesY(0) / m_MaxY) * 100) Then
                            Select Case m_AlarmAction
                                Case AlertActions.FlashScreen
                                    ' ParentForm must be non-Nothing here. If it is Nothing, the
                                    ' exception lands in the surrounding Catch, which also skips
                                    ' closing this reader.
                                    Dim i As FlashWInfo = New FlashWInfo()
                                    i.cbSize = Marshal.SizeOf(i)
                                    'Require form handle of window to flash
                                    i.hwnd = Me.ParentForm.Handle
                                    'Can be FLASHW_CAPTION Or FLASHW_TRAY
                                    i.dwFlags = FlashWindowFlags.FLASHW_ALL
                                    'Finite flash
                                    i.uCount = 10
                                    'Default flash rate
                                    i.dwTimeout = 0
                                    LibWrap.FlashWindowEx(i)
                                Case AlertActions.PlaySound
                                    LibWrap.Beep(750, 300)
                            End Select

                        End If
                    End If
                End If
                dr.Close()
            Catch

            End Try
            y.Close()
            y = Nothing
        End If

        Call SetSize()
        Call DrawGauge()

        ' A StopThread call during this poll ends the cycle here, leaving the timer disabled.
        ' Otherwise the timer is restarted with the current interval as both due time and period.
        If TimeState.Shutdown Then
            m_TimerStarted = False
        Else
            ' Reschedule the timer to fire after the update interval.
            TimeState.tmr.Change(m_UpdateInterval, m_UpdateInterval)
        End If

        ' Mark this invocation of the delegate complete.
        TimeState.Executing = False
    End Sub


End Class
