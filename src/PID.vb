''' <summary>
''' A discrete PID controller. Parameters sets the gains, sampling interval and setpoint and clears
''' the history. Each GetOutput call then turns a measured value into an output that is clamped to
''' the limits and rounded, and it keeps P and D for inspection.
''' </summary>
Public Class PID
    Public Kp As Double
    Public Ki As Double
    Public Kd As Double
    Public dt As Integer
    Public SP As Double
    Public OutputMinimum As Double = 0
    Public OutputMaximum As Double = 1
    Public OutputDigits As Integer = 0
    Public Output As Double
    Public P As Double
    Public D As Double
    Private PreviousError As Double
    Private I As Double
    Private IClamping As Boolean = True

    Sub New()

    End Sub

    Public Sub Parameters(ByVal Kp As Double, ByVal Ki As Double, ByVal Kd As Double, ByVal SamplingDelay As Integer, ByVal SetPoint As Double)
        Me.Kp = Kp
        Me.Ki = Ki
        Me.Kd = Kd
        dt = SamplingDelay
        SP = SetPoint
        I = 0
        PreviousError = 0
    End Sub

    Public Function GetOutput(ByVal PV As Double) As Double
        Dim Error_ As Double = SP - PV
        P = Kp * Error_
        ' The integral grows by error × dt on every call; with IClamping its share Ki × I is held
        ' within the output limits, as in ArduinoPID, so it cannot wind up.
        I += Error_ * dt
        If IClamping And Ki <> 0 Then I = Math.Min(Math.Max(Ki * I, OutputMinimum), OutputMaximum) / Ki
        ' PreviousError is 0 after Parameters, so the first derivative term reacts to the whole
        ' error.
        D = Kd * (Error_ - PreviousError) / dt
        Dim Out As Double = P + Ki * I + D
        Out = IIf(Out < OutputMinimum, OutputMinimum, Out)
        Out = IIf(Out > OutputMaximum, OutputMaximum, Out)
        ' With the default limits of 0 to 1 and zero digits, the output can only be 0 or 1; for
        ' example, 0.6 rounds to 1.
        Out = Math.Round(Out, OutputDigits)
        PreviousError = Error_

        Output = Out

        Return Out
    End Function
    Public ReadOnly Property GetI() As Double
        Get
            Return Ki * I
        End Get
    End Property
End Class
