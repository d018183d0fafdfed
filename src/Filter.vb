''' <summary>
''' Smooths a stream of values with a sliding window that holds as many samples as ResistanceValue.
''' Each LowPass call shifts the window, appends the new value, and returns the sum weighted by
''' BellCurve, divided by BellCurveFactor. The window starts as zeros, so early results start low.
''' </summary>
Public Class Filter

    Dim HeaterHeatResistance As Integer = 60 '=sigma of temp change filter
    Dim BellCurve() As Double = GaussMath.GetGaussCurve(HeaterHeatResistance)
    Dim BellCurveFactor As Double = GaussMath.GetGaussCurveFactor(BellCurve)
    Dim HeatMemory() As Double

    Public Sub New()
        ReDim Preserve HeatMemory(HeaterHeatResistance - 1)
    End Sub

    Public Function LowPass(Joules As Double) As Double
        Dim Result As Double
        ' Index 0 holds the oldest sample and the last index holds the newest.
        For i As Integer = 0 To HeatMemory.Length - 2
            HeatMemory(i) = HeatMemory(i + 1)
        Next
        HeatMemory(HeatMemory.Length - 1) = Joules
        For i As Integer = 0 To HeatMemory.Length - 1
            Result += HeatMemory(i) * BellCurve(i)
        Next
        Result /= BellCurveFactor
        Return Result
    End Function

    Property ResistanceValue As Integer
        Get
            Return (HeaterHeatResistance)
        End Get
        Set(value As Integer)
            HeaterHeatResistance = value
            ' ReDim Preserve keeps the oldest entries. Shrinking the window drops the newest ones,
            ' and growing it adds zeros at the newest end.
            ReDim Preserve HeatMemory(HeaterHeatResistance - 1)
            BellCurve = GaussMath.GetGaussCurve(HeaterHeatResistance)
            BellCurveFactor = GaussMath.GetGaussCurveFactor(BellCurve)
        End Set
    End Property

End Class
