''' <summary>
''' Keeps the temperature history in the order it was added. Counter counts AddTemperature calls, so
''' it matches the list's length as long as only that method adds to it.
''' </summary>
Public Class Time
    Private _TemperatureList As New Collections.Generic.List(Of Double)
    Public ReadOnly Property TemperatureList As Collections.Generic.List(Of Double)
        Get
            Return _TemperatureList
        End Get
    End Property
    Public Counter As Integer = 0

    Sub New()
    End Sub
    Public Sub AddTemperature(ByVal Temp As Double)
        _TemperatureList.Add(Temp)
        Counter += 1
    End Sub
End Class
