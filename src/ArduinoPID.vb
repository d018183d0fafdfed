''' <summary>
''' Runs a discrete PID controller that the caller drives by writing Time in milliseconds, Input and
''' SetPoint, then calling Compute. Compute updates Output only in automatic mode, and only once
''' more than SampleTime ms have passed since its last update. SetTunings turns per-second gains
''' into per-sample gains using the current SampleTime, and SetSampleTime rescales them when the
''' interval changes. Both output limits start at zero, so SetOutputLimits must be called before
''' automatic use.
''' </summary>
Public Class ArduinoPID

    '#######################################################################################################################################################
    'VARIABLE DEFINITION
#Region "Variable Definition"

    'COMMUNICATION WITH SYSTEM
    Dim lastTime As ULong
    Public Input As Double 'measured/modulated value
    Public Output As Double 'calculated Output of PID
    Public SetPoint As Double 'setpoint
    Dim ITerm As Double, lastInput As Double
    Dim kp As Double 'parameter for p-signal
    Dim ki As Double 'parameter for i-signal
    Dim kd As Double 'parameter for d-signal
    Dim SampleTime As Integer = 1000 'sampletime in ms - 1sec is default
    Dim outMin As Double, outMax As Double 'limitation of output
    Dim inAuto As Boolean = False 'ID if Auto or Manual mode
    Public Time As ULong = 0 ' ms since program start
    Dim ControllerMode As Mode = ArduinoPID.Mode.Manual
    Dim ControllerDirection As Direction = ArduinoPID.Direction.Direct


#End Region

    '#######################################################################################################################################################
    'FUNCTIONS
#Region "Functions"

    Public Sub Compute()
        ' In manual mode Output keeps whatever value the caller last wrote.
        If inAuto = False Then Exit Sub
        'how long since we last calculated
        Dim now As ULong = Time
        Dim timechange As ULong = now - lastTime
        ' The comparison is strict, and lastTime starts at 0: with SampleTime 1000, the first
        ' update needs Time of 1001 or more.
        If timechange > SampleTime Then
            'compute all the working error variables
            Dim setpointDiff As Double = SetPoint - Input
            ' The integral is clamped to the output range, so it cannot wind up beyond what Output
            ' can reach.
            ITerm += (ki * setpointDiff)
            If (ITerm > outMax) Then ITerm = outMax
            If (ITerm < outMin) Then ITerm = outMin
            ' The derivative uses the change in measurement rather than error, so a SetPoint step
            ' causes no spike. Example: kp 2, error 3, ITerm 1, kd 0.5, dInput 0.4 gives 6 + 1 -
            ' 0.2 = 6.8.
            Dim dInput As Double = (Input - lastInput)
            'compute pid output
            Output = kp * setpointDiff + ITerm - kd * dInput
            'limit output range
            If (Output > outMax) Then Output = outMax
            If (Output < outMin) Then Output = outMin
            'remember related values
            lastInput = Input
            lastTime = now
        End If
    End Sub

    Public Sub SetTunings(ByVal Kp As Double, ByVal Ki As Double, ByVal Kd As Double)
        If Kp < 0 Or Ki < 0 Or Kd < 0 Then Throw New System.Exception("Can't accept negative PID parametes")
        ' Example with SampleTime 500: Ki 2 becomes ki 1, and Kd 2 becomes kd 4.
        Dim SampleTimeInSec As Double = SampleTime / 1000
        Me.kp = Kp
        Me.ki = Ki * SampleTimeInSec
        Me.kd = Kd / SampleTimeInSec
        ' Direction is applied only here, so call SetControllerDirection before SetTunings.
        If ControllerDirection = ArduinoPID.Direction.Reverse Then
            Me.kp = -(Me.kp)
            Me.ki = -(Me.ki)
            Me.kd = -(Me.kd)
        End If
    End Sub

    Public Sub SetSampleTime(ByVal NewSampleTime As Integer)
        If NewSampleTime > 0 Then
            ' Example going from 1000 to 500 ms: the ratio is 0.5, so ki halves and kd doubles.
            ' Non-positive values are ignored.
            Dim ratio As Double = NewSampleTime / SampleTime
            ki *= ratio
            kd /= ratio
            SampleTime = NewSampleTime
        End If
    End Sub

    Public Sub SetOutputLimits(ByVal Min As Double, ByVal Max As Double)
        If Min > Max Then Throw New System.Exception("Min > Max")
        outMin = Min
        outMax = Max
        ' Current state is re-clamped at once, so a narrowed range takes effect before the next
        ' Compute.
        If Output > outMax Then Output = outMax
        If Output < outMin Then Output = outMin
        If ITerm > outMax Then ITerm = outMax
        If ITerm < outMin Then ITerm = outMin
    End Sub

    Public Sub SetMode(ByVal Mode As Mode)
        Dim newAuto As Boolean = (Mode = ArduinoPID.Mode.Automatic)
        ' Initialize runs only on an actual switch, such as Manual to Automatic.
        If (newAuto <> inAuto) Then
            'we just switched between Manual and Auto
            Initialize()
        End If
        inAuto = newAuto
    End Sub

    Public Sub Initialize()
        lastInput = Input
        ' The integral is seeded with the current Output, so the first automatic Compute continues
        ' from it without a jump.
        ITerm = Output
        If ITerm > outMax Then ITerm = outMax
        If ITerm < outMin Then ITerm = outMin
    End Sub

    Public Sub SetControllerDirection(ByVal Direction As Direction)
        ' Gains that are already set are left unchanged.
        Me.ControllerDirection = Direction
    End Sub

    ReadOnly Property GetSampleTime As Integer
        Get
            Return (SampleTime)
        End Get
    End Property

#End Region

    '#######################################################################################################################################################
    'ENUM
#Region "Enum"
    Enum Direction
        Direct
        Reverse
    End Enum
    Enum Mode
        Manual
        Automatic
    End Enum
#End Region

End Class
