''' <summary>
''' Runs a heating simulation on a background thread and steers it with a PID controller whose
''' settings come from the numeric controls. The thread calls SimulationStep in a loop, sleeping
''' between steps, and each step adds OutputPower to the Physics object. On the controller's sample
''' steps it also reads the thermometer into APID and recomputes OutputPower. A window timer reports
''' the step rate, copies the controller's power into the joules control while it is on, and redraws
''' the graph into a bitmap sized to the picture box. Load must create that bitmap and the graph
''' before starting the thread, and closing sets tStop and then waits for the thread to finish.
''' </summary>
Public Class FormMain
    Dim ObjGraph As Graph
    Dim ObjPhysics As New Physics
    Dim APID As New ArduinoPID
    Public OutputPower As Double
    Public SpeedFactor As Integer
    Dim Image As Image
    ''' <summary>
    ''' The thread is built with the form but only started at the end of Load, so the first step
    ''' finds the graph and controller limits already set.
    ''' </summary>
    Public t As New System.Threading.Thread(AddressOf SimulationThread)
    Public tStop As Boolean = False
    Dim UpdatesFilter As New Filter
    Dim LastTime As DateTime = Now
    Dim StepCounter As ULong = 0
    Dim LastStepCounter As ULong = 0
    Dim originalColor As Color = System.Drawing.Color.White

    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ResizeImage()

        ObjGraph = New Graph(Image)
        ' With limits of 0 and 1, rounding in SimulationStep turns an output of 0.6 into 1000
        ' joules and 0.4 into 0.
        APID.SetOutputLimits(0, 1)
        
        'setup a thread that updates the physics object
        t.Start()
    End Sub
    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The simulation loop checks this flag after each sleep and then ends; waiting for it keeps
        ' a step still running off the controls that closing disposes.
        tStop = True
        t.Join()
    End Sub

    Private Sub FormMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Size changes that arrive before Load has created the graph are ignored; Load sizes the
        ' bitmap itself.
        If ObjGraph Is Nothing Then Exit Sub

        ResizeImage()
        ' The graph is pointed at the new bitmap because ResizeImage has disposed the one it drew
        ' on.
        ObjGraph.SetupGraphics(Image)
        DrawGraph()
    End Sub

    Private Sub LinkLabelSendEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelSendEmail.LinkClicked
        System.Diagnostics.Process.Start("mailto:author@maker.example")
    End Sub

    Private Sub NumericUpDownJoulesPerStep_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownJoulesPerStep.ValueChanged
        OutputPower = Convert.ToDouble(NumericUpDownJoulesPerStep.Value)
    End Sub

    Private Sub NumericUpDownSimulationSpeedFactor_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownSimulationSpeedFactor.ValueChanged
        SpeedFactor = Convert.ToInt32(NumericUpDownSimulationSpeedFactor.Value)
    End Sub

    Private Sub NumericUpDownHeatLoss_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownHeatLoss.ValueChanged
        ObjPhysics.HeatLossPercentage = NumericUpDownHeatLoss.Value
    End Sub

    Private Sub CheckBoxOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOn.CheckedChanged
        APID.SetMode(IIf(CheckBoxOn.Checked, ArduinoPID.Mode.Automatic, ArduinoPID.Mode.Manual))
    End Sub

    Private Sub NumericUpDownSetPoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownSetPoint.ValueChanged
        APID.SetPoint = Convert.ToDouble(NumericUpDownSetPoint.Value)
    End Sub

    Private Sub NumericUpDownP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownP.ValueChanged

        APID.SetTunings(Convert.ToDouble(NumericUpDownP.Value), Convert.ToDouble(NumericUpDownI.Value), Convert.ToDouble(NumericUpDownD.Value))
    End Sub
    Private Sub NumericUpDownI_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownI.ValueChanged

        APID.SetTunings(Convert.ToDouble(NumericUpDownP.Value), Convert.ToDouble(NumericUpDownI.Value), Convert.ToDouble(NumericUpDownD.Value))
    End Sub
    Private Sub NumericUpDownD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownD.ValueChanged

        APID.SetTunings(Convert.ToDouble(NumericUpDownP.Value), Convert.ToDouble(NumericUpDownI.Value), Convert.ToDouble(NumericUpDownD.Value))
    End Sub
    Private Sub NumericUpDownPIDSampleInterval_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownPIDSampleInterval.ValueChanged
        APID.SetSampleTime(Convert.ToInt32(NumericUpDownPIDSampleInterval.Value))
    End Sub
    Private Sub TimerUpdateGraph_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerUpdateGraph.Tick
        Dim TimeDifference As TimeSpan = DateAndTime.Now - LastTime
        LastTime = DateAndTime.Now

        ' The rate is steps since the last tick divided by the elapsed milliseconds, times 1000:
        ' 50 steps in 500 ms gives 100 before the low-pass smoothing.
        LabelUpdatesPerSecond.Text = UpdatesFilter.LowPass((StepCounter - LastStepCounter) / TimeDifference.TotalMilliseconds * 1000).ToString("0.0") + " x"
        LastStepCounter = StepCounter

        If CheckBoxOn.Checked Then
            ' Setting the control fires its ValueChanged handler, which stores the same number
            ' back into OutputPower, so the field and the display agree.
            NumericUpDownJoulesPerStep.Value = OutputPower
        End If

        If ObjGraph IsNot Nothing Then
            DrawGraph()
        End If
    End Sub
    Public Sub SimulationThread()
        Do
            SimulationStep(StepCounter)
            StepCounter = StepCounter + 1

            ' A speed factor of 4 gives 1000 / 4 = 250 ms between steps.
            System.Threading.Thread.Sleep(1000 / SpeedFactor)
        Loop While tStop = False
    End Sub
    Public Sub SimulationStep(ByVal StepCounter As Integer)
        ' Reset each step so the orange mark shows only on steps where the controller ran.
        ' The label belongs to the window's thread, so both colours are handed to it.
        LabelSampleInterval.BeginInvoke(Sub() LabelSampleInterval.BackColor = originalColor)

        If CheckBoxOn.Checked Then
            ' The controller's clock moves 1000 per step whatever the real sleep was, so its
            ' timing follows steps rather than wall time.
            APID.Time += 1000

            ' The controller runs only on steps that are multiples of the sample time: with 5, on
            ' steps 0, 5, 10 and so on.
            If StepCounter Mod APID.GetSampleTime = 0 Then
                LabelSampleInterval.BeginInvoke(Sub() LabelSampleInterval.BackColor = Color.Orange)  ' let you see if the controller is updated or not

                APID.Input = ObjPhysics.GetThermometer()
                APID.Compute()
                OutputPower = Math.Round(APID.Output, 0) * 1000
            End If
        End If

        ' Heat is added on every step; when the controller is off, OutputPower is whatever the
        ' joules control last set.
        ObjPhysics.AddJoules(OutputPower)
    End Sub
    Public Sub ResizeImage()
        ' The bitmap replaced here is freed once the picture box shows the new one.
        Dim OldImage As Image = Image
        Image = New System.Drawing.Bitmap(PictureBoxGraph.Width, PictureBoxGraph.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        PictureBoxGraph.Image = Image
        OldImage?.Dispose()
    End Sub
    Public Sub DrawGraph()
        ObjGraph.DrawGraph(ObjPhysics)
        ' Invalidate alone would wait for a later paint, and Update makes the new bitmap show at
        ' once.
        PictureBoxGraph.Invalidate()
        PictureBoxGraph.Update()
    End Sub

End Class
