Partial Public Class Graph
    ''' <summary>
    ''' Draws into the given bitmap from now on; FormMain calls this again with a new bitmap after
    ''' a resize, and the Graphics of the old one is freed.
    ''' </summary>
    Public Sub SetupGraphics(ByVal Image As Image)
        Img = Image
        ImgSize = Image.Size
        G?.Dispose()
        G = Graphics.FromImage(Img)
    End Sub
    ''' <summary>
    ''' One point per sample, one pixel apart, the newest at the right edge: 3 samples in a width
    ''' of 100 sit at x 97, 98 and 99.
    ''' </summary>
    Private Function BuildGraph(ByVal Temperatures As Double()) As PointF()
        ReDim Points(Temperatures.Length - 1)
        For Index As Integer = 0 To Temperatures.Length - 1
            Points(Index) = New PointF(ImgSize.Width - Temperatures.Length + Index, TempToY(Temperatures(Index)))
        Next
        Return Points
    End Function
End Class
