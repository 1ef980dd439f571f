' Tests of Form1's jobs, run against the device stand-in of stubs/Device, one at a time.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' The Device.exe process, started by StartDevice for each test that needs a device; Dispose
    ''' ends it if it is still running.
    ''' </summary>
    Private device As Process
    ''' <summary>
    ''' Filled from the device's standard output on a thread other than the test's, so every read
    ''' and write of it is under SyncLock.
    ''' </summary>
    Private ReadOnly deviceOutput As New List(Of String)

    'The program's own default instances, as My.Application joins them
    Private ReadOnly Property Forms As Global.LormeTec.My.MyProject.MyForms
        Get
            ' The same MyForms object the program uses, so Forms.Form1 is the very instance the
            ' program shows, and setting it to Nothing lets the next use build a fresh one.
            Return Global.LormeTec.My.MyProject.Forms
        End Get
    End Property

    Private Sub StartDevice()
        ' The path is quoted so a base directory with spaces still reaches mono as one argument,
        ' and no link argument is passed, so the device links /dev/ttyS_COM1.
        Dim info As New ProcessStartInfo("mono", """" + Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Device.exe") + """")
        info.UseShellExecute = False
        ' Standard input is kept because each line written to it makes the device miss its next
        ' CR, and closing it ends the device.
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        device = Process.Start(info)
        AddHandler device.OutputDataReceived, Sub(sender, e)
                                                  SyncLock deviceOutput
                                                      If e.Data IsNot Nothing Then deviceOutput.Add(e.Data)
                                                  End SyncLock
                                              End Sub
        ' Asynchronous reading starts only after the handler is attached, so no early line is
        ' lost.
        device.BeginOutputReadLine()
        ' The device prints this only after its link exists, so Form1 can find the port from here
        ' on.
        AssertDeviceSaid("Device ready")
    End Sub

    Private Sub EndDevice()
        ' Closing standard input ends the device's reading loop, which removes the link and exits,
        ' and waiting makes sure the link is gone before the next test.
        device.StandardInput.Close()
        device.WaitForExit()
    End Sub

    'Waits until the device has printed text the given number of times
    Private Sub AssertDeviceSaid(ByVal text As String, Optional ByVal times As Integer = 1)
        Pump(Function()
                 SyncLock deviceOutput
                     ' Lines are counted rather than just found, so a second "Will miss the next
                     ' CR" needs times = 2.
                     Return deviceOutput.FindAll(Function(line) line.Contains(text)).Count >= times
                 End SyncLock
             End Function)
    End Sub

    'Lets the form's messages run until done is true
    Private Sub Pump(ByVal done As Func(Of Boolean))
        ' After 30 seconds the loop stops and the assertion below fails the test instead of
        ' hanging it.
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        While Not done() AndAlso DateTime.Now < deadline
            ' The test runs on the form's thread, so queued form messages only run when DoEvents
            ' is called here.
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        ' done is asked once more so that leaving by the deadline fails while success passes.
        Assert.True(done())
    End Sub

    'Shows Form1 and lets its automatic scan and reads finish
    Private Function ShowForm1() As Form1
        Dim form As Form1 = Forms.Form1
        form.Show()
        ' Form1's start ends either with a read of register 40 logged or with the "No Device
        ' found!" box, and either one ends the wait.
        Pump(Function() form.TextBox1.Text.Contains("Read Register 40") OrElse Forms.FormMessageBox.Text = "No Device found!")
        Return form
    End Function

    Private Sub Scroll(ByVal bar As TrackBar, ByVal value As Integer)
        bar.Value = value
        ' Setting Value alone does not raise Scroll, and OnScroll is protected, so reflection
        ' calls it to raise Scroll as a drag would.
        GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, {EventArgs.Empty})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clearing the default instances gives the next test a new FormMessageBox and a new Form1.
        Forms.FormMessageBox = Nothing
        Forms.Form1 = Nothing
        'A new Form1 starts as the program does, with no device found
        Form1.GlobalVariables.FoundDevice = False
        ' Removes the plain file the scan test puts where a port would be, so later scans do not
        ' see it.
        File.Delete("/dev/ttyS_COM0")
        ' device is Nothing when a test runs without one, and has already exited after EndDevice.
        If device IsNot Nothing AndAlso Not device.HasExited Then EndDevice()
    End Sub

    <Fact>
    Public Sub StartShowsTitleAndOfflineThenScansByItself()
        StartDevice()
        Dim app As Object = Global.LormeTec.My.MyProject.Application
        ' Calls OnCreateMainForm as the application's startup does, then reads MainForm back to
        ' check it is Forms.Form1.
        app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim form As Form1 = app.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        Assert.Same(Forms.Form1, form)
        form.Show()
        Assert.Equal("LormeTec v1.0.0", form.Text)
        Assert.Equal("Offline ...", form.Label8.Text)
        Assert.Equal("80000", form.Label1.Text)
        Assert.Equal("0.5", form.Label4.Text)
        Pump(Function() form.TextBox1.Text.Contains("Read Register 40"))
        Assert.Equal("Device detected on /dev/ttyS_COM1", form.Label8.Text)
        ' Channel 1's registers in the device start at 90000, -20 and 5000, and Label7 shows
        ' register 7 divided by 1000, giving "5".
        Assert.Equal(90000, form.TrackBar1.Value)
        Assert.Equal("-20", form.Label3.Text)
        Assert.Equal("5", form.Label7.Text)
    End Sub

    <Fact>
    Public Sub ScanForDeviceFindsDeviceAndReadsIt()
        'A port that cannot be opened, as one that another program holds, is passed over
        File.WriteAllText("/dev/ttyS_COM0", "")
        ' The device is not yet running and /dev/ttyS_COM0 is an ordinary file, so the first scan
        ' logs that it cannot be opened and finds nothing.
        Dim form As Form1 = ShowForm1()
        Assert.Contains("Cannot open port /dev/ttyS_COM0", form.TextBox1.Text)
        Assert.False(form.Button2.Enabled)
        StartDevice()
        form.Button1.PerformClick()
        Assert.Equal("Device detected on /dev/ttyS_COM1", form.Label8.Text)
        Assert.True(form.Button2.Enabled)
        Assert.True(form.Button4.Enabled)
        ' Register 2 of channel 1 starts at 140000 in the device.
        Assert.Equal(140000, form.TrackBar2.Value)
        Assert.Contains("Register reads Success!", form.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub ReadSettingsReadsRegistersAgain()
        StartDevice()
        Dim form As Form1 = ShowForm1()
        form.TrackBar1.Value = 85000
        ' RegisterValues(2, 6) holds register 27, which the device starts at 5000 + 2 × 1000 =
        ' 7000, and register 40 starts at 1.
        Form1.GlobalVariables.RegisterValues(2, 6) = 0
        Form1.GlobalVariables.UseSameChannel = 0
        form.Button2.PerformClick()
        Assert.Equal(90000, form.TrackBar1.Value)
        Assert.Equal(7000, Form1.GlobalVariables.RegisterValues(2, 6))
        Assert.Equal(1, Form1.GlobalVariables.UseSameChannel)
        'A clearing CR that the device misses is sent again, for all registers and for register 40
        form.TextBox1.Text = ""
        device.StandardInput.WriteLine()
        AssertDeviceSaid("Will miss the next CR")
        form.Button2.PerformClick()
        AssertDeviceSaid("CR: missed")
        Assert.Contains("Register reads Success!", form.TextBox1.Text)
        device.StandardInput.WriteLine()
        AssertDeviceSaid("Will miss the next CR", 2)
        Dim mode As Integer = 5
        ' mode starts at 5, so ending at 1 shows it was replaced by register 40's value even
        ' though the clearing CR was missed.
        form.ReadSingleRegister(form, EventArgs.Empty, 40, mode)
        AssertDeviceSaid("CR: missed", 2)
        Assert.Equal(1, mode)
    End Sub

    <Fact>
    Public Sub WriteSettingsWritesAllRegisters()
        StartDevice()
        Dim form As Form1 = ShowForm1()
        Form1.GlobalVariables.RegisterValues(2, 0) = 99000
        Form1.GlobalVariables.UseSameChannel = 0
        form.Button4.PerformClick()
        ' 22 steps are 3 channels of 7 registers plus register 40.
        Assert.Equal(22, form.ProgressBar1.Value)
        AssertDeviceSaid("W21: stored 99000")
        AssertDeviceSaid("W27: stored 7000")
        AssertDeviceSaid("W40: stored 0")
        form.Button2.PerformClick()
        Assert.Equal(99000, Form1.GlobalVariables.RegisterValues(2, 0))
        ' RadioButton11 stands for register 40 at 0, the value just written.
        Assert.True(form.RadioButton11.Checked)
    End Sub

    <Fact>
    Public Sub MovingSliderWritesRegister()
        StartDevice()
        Dim form As Form1 = ShowForm1()
        ' 7500 shows as "7.5" and goes to register 5 with the lowercase w.
        Scroll(form.TrackBar5, 7500)
        Assert.Equal("7.5", form.Label5.Text)
        AssertDeviceSaid("w5: stored 7500")
        Assert.EndsWith("Write Confirmed!", form.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub TimeAndDelayLimitsAreHeldInOrder()
        StartDevice()
        Dim form As Form1 = ShowForm1()
        Scroll(form.TrackBar4, 9000)
        ' 9000 is held down to 4000, the value register 5 has in the device.
        Assert.Equal(4000, form.TrackBar4.Value)
        AssertDeviceSaid("w4: stored 4000")
        Scroll(form.TrackBar7, 500)
        ' 500 is raised to 1000, the value register 6 has, shown as "1".
        Assert.Equal("1", form.Label7.Text)
        AssertDeviceSaid("w7: stored 1000")
    End Sub

    <Fact>
    Public Sub ChannelSelectShowsChannelAndHoldsServoAgain()
        StartDevice()
        Dim form As Form1 = ShowForm1()
        form.RadioButton4.Checked = True
        ' Channel 2 shows registers 11 to 17: 90000 + 5000 = 95000 and 4500 as "4.5". H4 is servo
        ' (4 - 1) \ 3 + 1 = 2, at position (4 - 1) Mod 3 = 0, the low end.
        form.RadioButton2.Checked = True
        Assert.Equal("Channel 2 Controls", form.GroupBox1.Text)
        Assert.Equal(95000, form.TrackBar1.Value)
        Assert.Equal("4.5", form.Label5.Text)
        AssertDeviceSaid("H4: servo 2 held at low end")
        Scroll(form.TrackBar1, 100000)
        AssertDeviceSaid("w11: stored 100000")
    End Sub

    <Fact>
    Public Sub ServoPositionSendsHoldAndNormal()
        StartDevice()
        Dim form As Form1 = ShowForm1()
        form.RadioButton3.Checked = True
        ' With channel 3, H8 gives servo (8 - 1) \ 3 + 1 = 3 and position 7 Mod 3 = 1, the high
        ' end.
        form.RadioButton5.Checked = True
        AssertDeviceSaid("H8: servo 3 held at high end")
        Assert.EndsWith("Command Write Confirmed!", form.TextBox1.Text)
        form.RadioButton6.Checked = True
        AssertDeviceSaid("H9: servo 3 held at neutral")
        form.RadioButton7.Checked = True
        AssertDeviceSaid("G: all servos normal")
    End Sub

    <Fact>
    Public Sub InputControlOptionsWriteRegister40()
        StartDevice()
        Dim form As Form1 = ShowForm1()
        form.RadioButton11.Checked = True
        AssertDeviceSaid("W40: stored 0")
        form.RadioButton10.Checked = True
        AssertDeviceSaid("W40: stored 1")
    End Sub

    <Fact>
    Public Sub NoDeviceShowsMessageBoxCentredOnForm1()
        ' No device is started, so the scan finds nothing and the box is shown.
        Dim form As Form1 = ShowForm1()
        Dim box As FormMessageBox = Forms.FormMessageBox
        Assert.True(box.Visible)
        Assert.Equal("No Device found!", box.Text)
        Assert.Equal("Check connections and try scanning again.", box.Label1.Text)
        ' One pixel either way allows for rounding when halving the size difference.
        Assert.InRange(box.Left - form.Left - (form.Width - box.Width) / 2, -1, 1)
        Assert.InRange(box.Top - form.Top - (form.Height - box.Height) / 2, -1, 1)
        Assert.False(form.Button2.Enabled)
    End Sub

    <Fact>
    Public Sub ClosingWindowClosesPort()
        StartDevice()
        Dim form As Form1 = ShowForm1()
        Dim openWhenClosed As Boolean = True
        ' The flag starts True, so the test also fails if FormClosed never runs.
        AddHandler form.FormClosed, Sub() openWhenClosed = form.SerialPort1.IsOpen
        form.SerialPort1.Open()
        form.Close()
        Assert.False(openWhenClosed)
    End Sub

    <Fact>
    Public Sub DeviceGoneBeforeWriteShowsInternalError()
        StartDevice()
        Dim form As Form1 = ShowForm1()
        ' Once the device ends, its link is removed, so the next write cannot reach it and the
        ' form shows the error box.
        EndDevice()
        Scroll(form.TrackBar1, 100000)
        Assert.Equal("Sorry!", Forms.FormMessageBox.Text)
        Assert.Equal("Internal error (Trackbar 1) occured.  Please restart and try again.", Forms.FormMessageBox.Label1.Text)
    End Sub
End Class
