' The rules of the two controllers: ArduinoPID, which FormMain runs, and PID.vb's simpler one.
Public Class ArduinoPIDTests
    Private Shared Function Controller(ByVal Kp As Double, ByVal Ki As Double, ByVal Kd As Double) As ArduinoPID
        Dim APID As New ArduinoPID
        APID.SetOutputLimits(0, 1)
        APID.SetTunings(Kp, Ki, Kd)
        APID.SetPoint = 50
        APID.SetMode(ArduinoPID.Mode.Automatic)
        Return APID
    End Function

    <Fact>
    Public Sub OutputStaysWithinTheLimits()
        Dim APID As New ArduinoPID
        APID.SetTunings(1, 0, 0)
        APID.SetPoint = 50
        APID.SetMode(ArduinoPID.Mode.Automatic)
        APID.Time = 2000
        APID.Compute()
        Assert.Equal(0.0, APID.Output) ' the limits start at 0 and 0
        APID.SetOutputLimits(0, 1)
        APID.Time = 4000
        APID.Compute()
        ' With limits 0 and 1, the proportional term 1 × (50 - 0) = 50 is clamped to 1.
        Assert.Equal(1.0, APID.Output)
        APID.Input = 100
        APID.Time = 6000
        APID.Compute()
        ' Input 100 gives the error 50 - 100 = -50, so the term is -50, which is clamped up to the
        ' minimum 0.
        Assert.Equal(0.0, APID.Output)
        ' A minimum above the maximum is refused with an exception.
        Assert.ThrowsAny(Of Exception)(Sub() APID.SetOutputLimits(1, 0))
    End Sub

    <Fact>
    Public Sub ManualModeHoldsTheOutputAndAutomaticStartsFromIt()
        ' With all gains zero, the output after switching to automatic can only come from the
        ' integral that the switch seeds.
        Dim APID As ArduinoPID = Controller(0, 0, 0)
        APID.SetMode(ArduinoPID.Mode.Manual)
        APID.Output = 0.7
        APID.Time = 2000
        APID.Compute()
        Assert.Equal(0.7, APID.Output)
        ' Switching back seeds the integral with the manual output, so nothing jumps.
        APID.SetMode(ArduinoPID.Mode.Automatic)
        APID.Time = 4000
        APID.Compute()
        ' Zero gains add nothing, so the output stays at the seeded 0.7, compared to 9 digits.
        Assert.Equal(0.7, APID.Output, 9)
    End Sub

    <Fact>
    Public Sub ComputeWaitsLongerThanTheSampleTimeWhichRescalesTheIntegral()
        ' Only the integral gain is set, so each output is the running integral, scaled by the
        ' seconds of one sample time.
        Dim APID As ArduinoPID = Controller(0, 0.01, 0)
        APID.Time = 1000
        APID.Compute()
        Assert.Equal(0.0, APID.Output) ' exactly one sample time is not enough
        APID.Time = 1001
        APID.Compute()
        Assert.Equal(0.5, APID.Output, 9) ' 0.01 × 1 s × error 50
        APID.SetSampleTime(500)
        APID.SetSampleTime(0) ' ignored
        Assert.Equal(500, APID.GetSampleTime)
        ' 1502 is 501 after the last Compute at 1001, just past the new 500 sample time.
        APID.Time = 1502
        APID.Compute()
        Assert.Equal(0.75, APID.Output, 9) ' 0.01 × 0.5 s × error 50 more
    End Sub

    <Fact>
    Public Sub NegativeGainsAreRefusedAndReverseDirectionFlipsTheSign()
        ' Controller calls SetTunings with Kp -1, which throws.
        Assert.ThrowsAny(Of Exception)(Sub() Controller(-1, 0, 0))
        Dim APID As New ArduinoPID
        APID.SetOutputLimits(0, 1)
        APID.SetControllerDirection(ArduinoPID.Direction.Reverse)
        APID.SetTunings(0.1, 0, 0)
        APID.SetPoint = 50
        APID.Input = 55
        APID.SetMode(ArduinoPID.Mode.Automatic)
        APID.Time = 2000
        APID.Compute()
        ' The error 50 - 55 = -5 times Kp 0.1 gives -0.5, and Reverse turns it into 0.5.
        Assert.Equal(0.5, APID.Output, 9) ' too hot gives output when reversed
    End Sub
End Class

Public Class PIDTests
    <Fact>
    Public Sub ParametersThenGetOutputGivesTheClampedRoundedOutput()
        Dim Controller As New PID
        ' Input 40 against 50 gives an error of 10, so P = 0.1 × 10, D = 0.5 × 10 and I = 0.01 ×
        ' 10; their sum of 6.1 is clamped to 1.
        Controller.Parameters(0.1, 0.01, 0.5, 1, 50)
        Assert.Equal(1.0, Controller.GetOutput(40))
        Assert.Equal(1.0, Controller.P, 9)
        Assert.Equal(5.0, Controller.D, 9)
        Assert.Equal(0.1, Controller.GetI, 9)
        ' Input 80 gives an error of -30, which drives the sum far below the minimum.
        Assert.Equal(0.0, Controller.GetOutput(80)) ' clamped at the minimum
    End Sub

    <Fact>
    Public Sub OutputRoundsToItsDigitsWithHalvesToEven()
        Dim Controller As New PID
        ' Raising the maximum to 10 lets 0.5 through unclamped, so only the rounding acts on it.
        Controller.OutputMaximum = 10
        Controller.Parameters(0.05, 0, 0, 1, 50)
        ' The error 10 × 0.05 = 0.5 lies exactly halfway, and with no digits it rounds to the even
        ' 0.
        Assert.Equal(0.0, Controller.GetOutput(40)) ' 0.5 rounds to 0
        Controller.OutputDigits = 1
        ' The error 8.8 × 0.05 gives 0.44, which rounds to 0.4 at one digit.
        Assert.Equal(0.4, Controller.GetOutput(41.2)) ' 0.44
    End Sub
End Class
