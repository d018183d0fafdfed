' The rules of the simulated water: Physics with its heater Filter, and the Graph drawn of it.
Public Class PhysicsTests
    <Fact>
    Public Sub HeatLossRemovesItsShareOfTheHeatAboveAmbient()
        Dim Water As New Physics
        ' A new Physics starts at the 21 C ambient.
        Assert.Equal(21.0, CDbl(Water.GetTemperature()), 9)
        ' 41800 J at 4180 J per degree raises the water by 10 degrees.
        Water.TotalJoules += 10 * 4.18 * 1000 ' 31 C
        Water.HeatLossPercentage = 50
        ' A step with no heat applies only the loss: half of the 10 degrees above ambient leaves
        ' 26 C.
        Water.AddJoules(0)
        Assert.Equal(26.0, CDbl(Water.GetTemperature()), 9)
    End Sub

    <Fact>
    Public Sub ThermometerShowsAmbientThenTheSampleDelayedSamplesAgo()
        Dim Water As New Physics
        Water.ThermometerDelay = 3
        For Temperature As Integer = 30 To 33
            Water.ObjTime.AddTemperature(Temperature)
            ' Before three samples exist, the thermometer shows the 21 C ambient.
            If Water.ObjTime.Counter < 3 Then Assert.Equal(21.0, Water.GetThermometer())
        Next
        ' From the samples 30, 31, 32 and 33, a delay of 3 reads 31, the third counting back from
        ' the newest.
        Assert.Equal(31.0, Water.GetThermometer())
        Water.ThermometerDelay = 0 ' no lag: the newest sample, and ambient before any
        Assert.Equal(33.0, Water.GetThermometer())
        Assert.Equal(21.0, New Physics With {.ThermometerDelay = 0}.GetThermometer())
    End Sub
End Class

Public Class FilterTests
    ''' <summary>
    ''' Feeds one 1000 J pulse followed by zeros and returns the heat that the filter lets out at
    ''' each step.
    ''' </summary>
    Private Shared Function Spread(ByVal HeaterFilter As Filter, ByVal Steps As Integer) As Double()
        Dim Out(Steps - 1) As Double
        For i As Integer = 0 To Steps - 1
            Out(i) = HeaterFilter.LowPass(IIf(i = 0, 1000, 0))
        Next
        Return Out
    End Function

    <Fact>
    Public Sub LowPassSpreadsHeatOverItsResistanceWithoutLosingAny()
        Dim Out() As Double = Spread(New Filter, 61)
        ' The first 60 steps give back the whole 1000 J to 6 digits.
        Assert.Equal(1000, Out.Take(60).Sum(), 6)
        ' The output starts small and is larger by the middle of the spread.
        Assert.True(Out(0) < 1 And Out(30) > 30)
        ' Nothing is left at step 61, so the default spread is 60 steps.
        Assert.Equal(0.0, Out(60))
        Dim Narrow As New Filter With {.ResistanceValue = 10}
        ' A resistance of 10 spreads the same 1000 J over 10 steps.
        Assert.Equal(1000, Spread(Narrow, 10).Sum(), 6)
    End Sub
End Class

Public Class GraphTests
    Private Shared Function Draw(ByVal Temperatures() As Double) As Bitmap
        Dim Img As New Bitmap(100, 400)
        Dim Water As New Physics
        For Each Temperature As Double In Temperatures
            Water.ObjTime.AddTemperature(Temperature)
        Next
        ' Call is needed to invoke a method straight on a New expression.
        Call New Graph(Img).DrawGraph(Water)
        Return Img
    End Function

    Private Shared Function IsCurve(ByVal Img As Bitmap, ByVal X As Integer, ByVal Temperature As Double) As Boolean
        ' At 2 pixels per degree in a height of 400, T sits at y = 399 - 2T, so 21 C lies at 357.
        Return Img.GetPixel(X, 399 - Temperature * 2).ToArgb = Color.Black.ToArgb
    End Function

    <Fact>
    Public Sub CurveEndsAtTheRightEdgeWithTheNewestSample()
        Dim Few As Bitmap = Draw({21, 21, 21})
        ' Three samples sit at x 97, 98 and 99, so 98 lies on the curve.
        Assert.True(IsCurve(Few, 98, 21))
        ' x 90 is left of the oldest sample, so nothing is drawn there.
        Assert.False(IsCurve(Few, 90, 21))
        ' Once there are more samples than pixels, the oldest scroll out and the newest stays.
        Dim Many As Bitmap = Draw(Enumerable.Repeat(21.0, 150).Concat({100.0}).ToArray)
        ' With 151 samples the first 51 scroll out, and x 0 still shows 21 C.
        Assert.True(IsCurve(Many, 0, 21))
        ' The jump from 21 C at x 98 to 100 C at x 99 crosses 60 C at y 279 in one of those two
        ' columns.
        Assert.True(IsCurve(Many, 98, 60) Or IsCurve(Many, 99, 60))
    End Sub
End Class
