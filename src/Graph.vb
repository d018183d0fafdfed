' Renders the temperature history as a scrolling chart with one pixel column per sample and the
' newest sample at the right edge. Each DrawGraph call clears the image and redraws everything
' from the Physics object's Time history. TempToY maps degrees to rows at ScaleY pixels per
' degree, with zero at the bottom.
Partial Public Class Graph
    Public Img As Image
    Private ImgSize As Size
    Private G As Graphics
    Private TemperatureBrush As New SolidBrush(Color.Black)
    Private TemperaturePen As New Pen(TemperatureBrush, 1)
    Private GraphPaperBrush As New SolidBrush(Color.FromArgb(31, 0, 0, 255))
    Private GraphPaperPen As New Pen(GraphPaperBrush, 1)
    Private ThermometerBrush As New SolidBrush(Color.FromArgb(31, 255, 0, 127))
    Private ThermometerPen As New Pen(ThermometerBrush, 3)
    Private TemperatureGraph As PointF()
    Private Points As PointF()
    Private FontBrush As New SolidBrush(Color.FromArgb(191, 0, 0, 255))
    Private Font As New Font("Consolas", 8)
    Private ZeroFont As New Font("Segoe UI", 8)
    Private FontHeight As Integer = Font.Height
    Private ScaleY As Double = 2

    Sub New(ByRef Image As Image)
        SetupGraphics(Image)
    End Sub
    Public Sub DrawGraph(ByVal ObjPhysics As Physics)
        G.Clear(Color.White)

        ' Horizontal rules are drawn every 10 degrees up to the top of the image; for example, a
        ' 200-pixel-high image at ScaleY 2 gets rules for 10 through 100.
        For GraphPaper As Integer = 10 To ImgSize.Height / ScaleY Step 10
            G.DrawLine(GraphPaperPen, _
                       New Point(0, TempToY(GraphPaper)), _
                       New Point(ImgSize.Width, TempToY(GraphPaper)))
        Next
        ' Offsetting by Counter Mod 60 moves every vertical rule one pixel left per sample, so the
        ' rules scroll along with the trace.
        For GraphPaper As Integer = (ObjPhysics.ObjTime.Counter Mod 60) To ImgSize.Width Step 60
            G.DrawLine(GraphPaperPen, _
                       New Point(ImgSize.Width - GraphPaper, 0), _
                       New Point(ImgSize.Width - GraphPaper, ImgSize.Height))
        Next
        ' This marks the column ThermometerDelay samples back from the newest, which is the sample
        ' the thermometer reading shows.
        G.DrawLine(ThermometerPen, _
                   New Point(ImgSize.Width - ObjPhysics.ThermometerDelay, 0), _
                   New Point(ImgSize.Width - ObjPhysics.ThermometerDelay, ImgSize.Height))
        ' Start and Length select the newest samples that fit the width; for example, Counter 500
        ' on a 400-pixel-wide image takes indices 100 through 499.
        Dim Start As Integer = IIf(ObjPhysics.ObjTime.Counter <= ImgSize.Width, _
                                   0, _
                                   ObjPhysics.ObjTime.Counter - ImgSize.Width)
        Dim Length As Integer = IIf(ObjPhysics.ObjTime.Counter < ImgSize.Width, _
                                    ObjPhysics.ObjTime.Counter, _
                                    ImgSize.Width)
        Dim Temperatures() As Double = ObjPhysics.ObjTime.TemperatureList.GetRange(Start, Length).ToArray
        ' DrawLines needs at least two points, so no trace is drawn until two samples exist.
        If Temperatures.Length > 1 Then
            TemperatureGraph = BuildGraph(Temperatures)
            G.DrawLines(TemperaturePen, TemperatureGraph)
        End If

        G.DrawString("0 C", _
                     ZeroFont, FontBrush, _
                     New PointF(0, ImgSize.Height - FontHeight))

        G.DrawString((ImgSize.Height / ScaleY).ToString("0") & " C", _
                     Font, FontBrush, _
                     New PointF(0, 0))

        If Temperatures.Length > 1 Then
            ' The reading is placed just left of the marker line and one text line above its own
            ' height on the chart.
            G.DrawString(ObjPhysics.GetThermometer().ToString("0.0") & " C", _
                     Me.Font, Me.FontBrush, _
                     New PointF(ImgSize.Width - 30 - ObjPhysics.ThermometerDelay, _
                                TempToY(ObjPhysics.GetThermometer()) - _
                                Me.FontHeight))
        End If
    End Sub
    ''' <summary>
    ''' Row 0 is the top, so 0 degrees maps to the bottom row, Height - 1, and each degree moves
    ''' ScaleY pixels up.
    ''' </summary>
    Public Function TempToY(ByVal Temperature As Double) As Single
        Return ImgSize.Height - 1 - Temperature * ScaleY
    End Function
End Class
