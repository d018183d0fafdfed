''' <summary>
''' Models a heated body as a total store of heat in joules. AddJoules leaks a share of the heat
''' above ambient, adds a low-pass filtered input and records the resulting temperature in ObjTime.
''' GetThermometer reads that history ThermometerDelay samples back.
''' </summary>
Public Class Physics
    Public TotalJoules As Double
    Public AmbientTemperature As Double = 21
    Public Mass As Double = 1000
    Public SpecificHeatCapacity As Double = 4.18
    Public HeatLossPercentage As Double = 0
    Public ThermometerDelay As Double = 60
    Public HR As New Filter
    Public ObjTime As New Time

    Sub New()
        ' The body starts at ambient temperature.
        TotalJoules = AmbientTemperature * SpecificHeatCapacity * Mass
    End Sub
    Public Sub AddJoules(ByVal Joules As Double)
        TotalJoules -= ( _
            (TotalJoules - AmbientTemperature * SpecificHeatCapacity * Mass) _
            * HeatLossPercentage / 100)
        TotalJoules += HR.LowPass(Joules)
        ObjTime.AddTemperature(GetTemperature())
    End Sub
    Public Function GetTemperature()
        Return TotalJoules / SpecificHeatCapacity / Mass
    End Function
    Public Function GetThermometer() As Double
        ' Delay 0, like 1, shows the newest sample.
        Dim Delay As Double = Math.Max(ThermometerDelay, 1)
        ' Until enough samples exist it reports ambient; for example, Delay 60 with Counter 30.
        If Delay > ObjTime.Counter Then Return AmbientTemperature
        Return ObjTime.TemperatureList(ObjTime.Counter - Delay)
    End Function
End Class
