''' <summary>
''' Builds a bell curve sampled at each index, with its peak of 1 at the centre, and sums the values
''' of any curve; the two functions share no state.
''' </summary>
Module GaussMath
    Public Function GetGaussCurve(ByVal CurveArrayLength As Integer) As Double()
        Dim GaussArray(CurveArrayLength - 1) As Double
        Dim Height As Double = 1
        ' Mu puts the peak midway between the end indices. For example, length 5 gives Mu 2 and
        ' Sigma 2/3, so both ends sit three sigmas from the peak.
        Dim Mu As Double = (CurveArrayLength / 2) - 0.5
        Dim Sigma As Double = Mu / 3
        For Index As Integer = 0 To GaussArray.Length - 1
            GaussArray(Index) = (Height * Math.E) ^ (-((Index - Mu) ^ 2 / (2 * Sigma ^ 2)))
        Next
        Return GaussArray
    End Function
    Public Function GetGaussCurveFactor(ByVal curve As Double()) As Double
        Dim Factor As Double
        For Index As Integer = 0 To curve.Length - 1
            Factor += curve(Index)
        Next
        Return Factor
    End Function
End Module
