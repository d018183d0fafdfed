' The window's jobs, through FormMain as My.Application starts it: Show runs Load, which starts the
' simulation thread, and Application.DoEvents lets the graph timer tick.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FormMainTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own window, and its own
    ''' simulation thread running from the constructor on.
    ''' </summary>
    Private ReadOnly Form As New FormMain

    Public Sub New()
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' CloseEndsTheSimulationThread has already closed the form, so closing is skipped once it
        ' is disposed.
        If Not Form.IsDisposed Then Form.Close()
    End Sub

    ''' <summary>
    ''' Polls for up to 20 seconds, pumping window messages so timer ticks and handlers run on this
    ''' thread. On timeout it returns False, so Assert.True fails instead of hanging.
    ''' </summary>
    Private Shared Function WaitFor(ByVal Condition As Func(Of Boolean)) As Boolean
        Dim Deadline As DateTime = Now.AddSeconds(20)
        Do Until Condition()
            If Now > Deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Return True
    End Function

    Private Function Water() As Physics
        ' ObjPhysics is a private field of FormMain, so it is read through reflection. Each call
        ' reads it again.
        Return GetType(FormMain).GetField("ObjPhysics", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form)
    End Function

    Private Function StepsLater(ByVal Steps As Integer) As Boolean
        ' The target is relative to the counter's value now, so the wait lasts this many more
        ' samples whatever has already run.
        Dim Target As Integer = Water().ObjTime.Counter + Steps
        Return WaitFor(Function() Water().ObjTime.Counter >= Target)
    End Function

    ''' <summary>
    ''' Scans the area column by column and stops at the first pixel that passes the test.
    ''' </summary>
    Private Shared Function AnyPixel(ByVal Img As Bitmap, ByVal Area As Rectangle, ByVal Test As Func(Of Color, Boolean)) As Boolean
        For X As Integer = Area.Left To Area.Right - 1
            For Y As Integer = Area.Top To Area.Bottom - 1
                If Test(Img.GetPixel(X, Y)) Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>The curve at 21 C at the right edge, where y = height - 1 - 21 × 2.</summary>
    Private Shared Function CurveAt21(ByVal Img As Bitmap) As Boolean
        ' For a height of 400, 21 C lies at y 357; the box covers rows 356 to 360 of the three
        ' rightmost columns, which leaves room for line width.
        Return AnyPixel(Img, New Rectangle(Img.Width - 3, Img.Height - 44, 3, 5), Function(C) C.ToArgb = Color.Black.ToArgb)
    End Function

    <Fact>
    Public Sub StartStepsTheSimulationAndDrawsTheWaterAt21C()
        Assert.StartsWith("PID Simulator 2 For Temperature Control", Form.Text)
        ' The label first has to climb past 7; only then is the rate checked against the range 7
        ' to 13.
        Assert.True(WaitFor(Function() Val(Form.LabelUpdatesPerSecond.Text) > 7))
        Assert.InRange(Val(Form.LabelUpdatesPerSecond.Text), 7, 13)
        Dim Img As Bitmap = Form.PictureBoxGraph.Image
        Assert.True(CurveAt21(Img))
        ' The grid line at 100 C, the thermometer line 60 pixels from the right and "0 C".
        Assert.True(AnyPixel(Img, New Rectangle(100, Img.Height - 201, 1, 1), Function(C) C.B > C.R))
        ' The test looks for a reddish pixel in the three columns around width - 60, on row 100.
        Assert.True(AnyPixel(Img, New Rectangle(Img.Width - 61, 100, 3, 1), Function(C) C.R > C.G))
        ' The bottom-left 20 × 14 area must hold a darker text pixel, one whose red is under 160.
        Assert.True(AnyPixel(Img, New Rectangle(0, Img.Height - 14, 20, 14), Function(C) C.R < 160))
    End Sub

    <Fact>
    Public Sub SpeedAndHeatLossChangeTheRunningSimulation()
        Form.NumericUpDownSimulationSpeedFactor.Value = 1000
        Assert.True(WaitFor(Function() Val(Form.LabelUpdatesPerSecond.Text) > 100))
        Form.NumericUpDownJoulesPerStep.Value = 10000
        Assert.True(WaitFor(Function() Water().GetTemperature() > 30))
        Form.NumericUpDownJoulesPerStep.Value = 0
        Form.NumericUpDownHeatLoss.Value = 100
        ' With no heat going in, the heat loss brings the water back to within 0.001 of the 21 C
        ' ambient.
        Assert.True(WaitFor(Function() Water().GetTemperature() < 21.001))
        ' Text being typed into the box stays as typed: the simulation thread does not read it.
        Form.NumericUpDownHeatLoss.Controls.OfType(Of TextBox).First.Text = "0.5"
        ' Twenty steps give the simulation thread time to overwrite the typed text if it touched
        ' the box.
        Assert.True(StepsLater(20))
        Assert.Equal("0.5", Form.NumericUpDownHeatLoss.Text)
    End Sub

    <Fact>
    Public Sub JoulesTypedWithPidOffHeatTheWater()
        Form.NumericUpDownSimulationSpeedFactor.Value = 1000
        Form.NumericUpDownJoulesPerStep.Value = 500
        Assert.True(WaitFor(Function() Water().GetTemperature() > 25))
        Form.NumericUpDownJoulesPerStep.Value = 0
        ' The heater filter spreads the last heat over 60 steps; then heat loss cools the water.
        Assert.True(StepsLater(70))
        Dim Warm As Double = Water().GetTemperature()
        Assert.True(StepsLater(50))
        ' The water must still be above ambient and at least 0.001 below Warm, which shows it is
        ' cooling but not yet cold.
        Assert.InRange(CDbl(Water().GetTemperature()), 21.0001, Warm - 0.001)
    End Sub

    <Fact>
    Public Sub PidSwitchesTheHeaterAroundTheSetpointUntilSwitchedOff()
        Dim Orange As Boolean = False
        Dim Heating As Boolean = False
        ' The flag is ORed, so one orange moment stays recorded even after the colour changes
        ' back.
        AddHandler Form.LabelSampleInterval.BackColorChanged, Sub() Orange = Orange Or Form.LabelSampleInterval.BackColor = Color.Orange
        Form.NumericUpDownSimulationSpeedFactor.Value = 1000
        Form.CheckBoxOn.Checked = True
        Assert.True(WaitFor(Function()
                                ' Heating latches once the PID has written 1000 into the box, and
                                ' the wait then lasts until the output drops to 0, so the heater
                                ' has been seen both on and off.
                                Heating = Heating Or Form.NumericUpDownJoulesPerStep.Value = 1000
                                Return Heating AndAlso Form.OutputPower = 0
                            End Function))
        Assert.True(Orange)
        Assert.InRange(Water().GetThermometer(), 50, 90)
        ' A setpoint of 200 lies far above the water, so the PID stays at full heat.
        Form.NumericUpDownSetPoint.Value = 200
        Assert.True(StepsLater(10))
        Assert.Equal(1000.0, Form.OutputPower)
        ' Off, the heater keeps what is typed even far past the setpoint.
        Form.CheckBoxOn.Checked = False
        Form.NumericUpDownJoulesPerStep.Value = 10000
        Form.NumericUpDownSetPoint.Value = 1
        Assert.True(StepsLater(20))
        Assert.Equal(10000.0, Form.OutputPower)
    End Sub

    <Fact>
    Public Sub ResizeRedrawsTheGraphAtTheNewSize()
        Dim OldWidth As Integer = Form.PictureBoxGraph.Image.Width
        ' The resize runs at once on this thread and swaps in a new bitmap, which is fetched after
        ' it.
        Form.Width += 200
        Dim Img As Bitmap = Form.PictureBoxGraph.Image
        Assert.Equal(OldWidth + 200, Img.Width)
        Assert.Equal(Form.PictureBoxGraph.Size, Img.Size)
        ' The new bitmap starts out empty, so the wait lasts until a timer tick draws the curve
        ' into it.
        Assert.True(WaitFor(Function() CurveAt21(Img)))
    End Sub

    <Fact>
    Public Sub CloseEndsTheSimulationThread()
        Form.Close()
        ' Ended by its stop flag, and already ended when Close returns, so no step touches the
        ' closed window.
        Assert.True(Form.tStop)
        Assert.False(Form.t.IsAlive)
    End Sub

    <Fact>
    Public Sub EmailLinkReachesTheMailHandlerStandIn()
        ' As ./start does: Mono runs "mailto:author@maker.example" from the working folder.
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(Folder)
        ' The handler program is copied under the link's mailto name into the temporary folder
        ' that becomes the working folder.
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MailHandler.exe"), IO.Path.Combine(Folder, "mailto:author@maker.example"))
        Dim Log As String = IO.Path.Combine(Folder, "mail.log")
        Environment.SetEnvironmentVariable("MAIL_HANDLER_LOG", Log)
        Dim Before As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = Folder
        Try
            ' OnLinkClicked is protected on LinkLabel, so it is invoked through reflection with
            ' the form's first link, just as a click would.
            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(Form.LinkLabelSendEmail, {New LinkLabelLinkClickedEventArgs(Form.LinkLabelSendEmail.Links(0))})
            Assert.True(WaitFor(Function() IO.File.Exists(Log) AndAlso IO.File.ReadAllText(Log).Contains("author@maker.example")))
            ' The simulation thread must still be running after the link has been handled.
            Assert.True(Form.t.IsAlive)
        Finally
            ' The working folder is restored even when an assertion fails, so later tests run from
            ' the original folder.
            Environment.CurrentDirectory = Before
        End Try
    End Sub
End Class
