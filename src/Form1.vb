' A Windows Forms front end that finds a serial device and then reads and writes its numbered
' registers. A device counts as found when it answers a "V" query with a line containing
' "Version". Values for three channels live in GlobalVariables.RegisterValues: reads fill that
' table from the device, UpdateSliders copies the selected channel's row into seven track bars,
' and scrolling a bar writes the value to both the table and the device. Register numbers are
' channel index times 10 plus a 1-based slot, so channel index 1, slot 4 is register 14, and
' register 40 holds the same-channel setting. At startup Load runs first, then Shown starts
' Timer1, whose tick scans and does the first full read.
Imports System
Imports System.IO.Ports
Imports System.Threading


Partial Class Form1
    'Global variables
    Public Class GlobalVariables
        ''' <summary>
        ''' Zero-based channel the sliders currently show; it picks the row of RegisterValues and
        ''' the tens digit of every register number the sliders write.
        ''' </summary>
        Public Shared Channel As Integer = 0
        ''' <summary>
        ''' Default only; ScanForDevice overwrites it with the first listed port and then with the
        ''' port that answered.
        ''' </summary>
        Public Shared CommPortID As String = "COM1"
        ''' <summary>
        ''' Gate for all serial traffic: every read, write and command helper does nothing while
        ''' this is False.
        ''' </summary>
        Public Shared FoundDevice As Boolean = False
        ''' <summary>
        ''' Whole reply line from the successful "V" probe.
        ''' </summary>
        Public Shared VersionString As String
        ''' <summary>
        ''' 1 or 0, set by RadioButton10 or RadioButton11 and mirrored to device register 40.
        ''' </summary>
        Public Shared UseSameChannel As Integer
        Public Shared ImageIndex As Integer = 0
        Public Shared TimerTick As Integer = 0
        ''' <summary>
        ''' VB bounds are upper indices, so this is 4 by 22, but the code uses rows 0 to 2
        ''' (channels) and columns 0 to 6 (slot minus 1).
        ''' </summary>
        Public Shared RegisterValues(3, 21) As Integer
        Public Shared SpeechReady As Boolean = False
        Public Shared Speech
    End Class
    'Create Form
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Bars 1 to 3 show raw values; bars 4 to 7 show value / 1000, so 1500 shows as 1.5. The
        ' scroll handlers and UpdateSliders use the same scaling.
        Label1.Text = TrackBar1.Value
        Label2.Text = TrackBar2.Value
        Label3.Text = TrackBar3.Value
        Label4.Text = TrackBar4.Value / 1000
        Label5.Text = TrackBar5.Value / 1000
        Label6.Text = TrackBar6.Value / 1000
        Label7.Text = TrackBar7.Value / 1000

        Label8.Text = "Offline ..."

        ' Resets shared state so the startup scan begins from known defaults; UseSameChannel
        ' starts at 1.
        GlobalVariables.Channel = 0
        GlobalVariables.CommPortID = "COM1"
        GlobalVariables.FoundDevice = False
        GlobalVariables.UseSameChannel = 1

        ' Appends major.minor.build from the assembly version to the window title.
        Me.Text = (Me.Text + " v" + My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString + "." + My.Application.Info.Version.Build.ToString)

    End Sub
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The scan blocks on serial reads, so it starts from the timer after the form is shown
        ' rather than from Load.
        Timer1.Start()

    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping first makes this a one-shot tick; nothing here restarts it, so the startup scan
        ' and read run once.
        Timer1.Stop()
        Try
            ScanForDevice(sender, e)
            If GlobalVariables.FoundDevice.Equals(True) Then
                ReadRegisterValues(sender, e)
                ' Register 40 is read straight into UseSameChannel by reference. This must come
                ' before UpdateSliders, which sets the radio buttons from that value.
                ReadSingleRegister(sender, e, 40, GlobalVariables.UseSameChannel)
                UpdateSliders()
                ' ProgressBar1 was advanced by the reads; it is cleared only after the whole
                ' sequence.
                ProgressBar1.Value = 0
            End If
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (timer tick) occured.  Please restart and try again.", "Sorry!")
        End Try


    End Sub

    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' On success ScanForDevice leaves the port open, so that is the case closed here.
            If GlobalVariables.FoundDevice.Equals(True) Then
                If SerialPort1.IsOpen.Equals(True) Then
                    SerialPort1.Close()
                End If
            End If
        Catch
            Console.WriteLine(e)
        End Try
    End Sub
    'Send Data
    'Writes a value to device register
    Private Sub SendData(ByVal command As Char, ByVal register As Integer, ByVal data As Integer, ByVal e As System.EventArgs)
        Dim read_value As String
        If (GlobalVariables.FoundDevice.Equals(True)) Then
            If (SerialPort1.IsOpen.Equals(False)) Then
                SerialPort1.Open()
            End If
            'Clear the line
            read_value = SerialPort1.ReadExisting()
            SerialPort1.Write(command.ToString + register.ToString + vbCr + data.ToString + vbCr)

            'Check the input back
            read_value = ""
            ' A longer timeout than the 250 ms used for register reads, since this is a single
            ' confirmation line.
            SerialPort1.ReadTimeout = 1000
            Try
                ' A timeout throws, which is caught here; read_value stays "" and the write is
                ' reported as a failure.
                read_value = SerialPort1.ReadLine()
            Catch
                Console.WriteLine(e)
                TextBox1.Text = TextBox1.Text + vbCrLf + e.ToString
            End Try

            If (read_value.Contains(data.ToString)) Then
                Console.WriteLine("Write Confirmed!")
                TextBox1.Text = TextBox1.Text + vbCrLf + "Write Confirmed!"
            Else
                Console.WriteLine("Write Failure! " + read_value.Length.ToString + " chars received")
                TextBox1.Text = TextBox1.Text + vbCrLf + "Write failure!"
            End If

            ' Restores the timeout that ReadRegisterValues and ReadSingleRegister also set.
            SerialPort1.ReadTimeout = 250

            SerialPort1.Close()

        End If


    End Sub
    'Send Command
    'Takes Command Letter and, optionally a register (-1 if no register)
    Private Sub SendCommand(ByVal command As Char, ByVal register As Integer, ByVal e As System.EventArgs)
        Dim read_value As String
        If (GlobalVariables.FoundDevice.Equals(True)) Then
            If (SerialPort1.IsOpen.Equals(False)) Then
                SerialPort1.Open()
            End If
            'Clear the line
            read_value = SerialPort1.ReadExisting()
            ' Any register of 0 or more is sent, including 0.
            If register > -1 Then
                SerialPort1.Write(command.ToString + register.ToString + vbCr)
            Else
                SerialPort1.Write(command.ToString)
            End If

            'Check the input back
            read_value = ""
            SerialPort1.ReadTimeout = 1000
            Try
                read_value = SerialPort1.ReadLine()
            Catch
                Console.WriteLine(e)
                TextBox1.Text = TextBox1.Text + vbCrLf + e.ToString
            End Try

            'Check return for OK
            If (read_value.Contains("OK")) Then
                TextBox1.Text = TextBox1.Text + vbCrLf + "Command Write Confirmed!"
            Else
                TextBox1.Text = TextBox1.Text + vbCrLf + "Command Write failure!"
            End If

            SerialPort1.ReadTimeout = 250

            SerialPort1.Close()

        End If

    End Sub
    'TrackBar Handlers
    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        Try
            Label1.Text = TrackBar1.Value
            ' The table is updated before the serial write, so it keeps the slider value even if
            ' the device write fails.
            GlobalVariables.RegisterValues(GlobalVariables.Channel, 0) = TrackBar1.Value
            SendData("w", ((GlobalVariables.Channel * 10) + 1), TrackBar1.Value, e)
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (Trackbar 1) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub
    Private Sub TrackBar2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        Try
            Label2.Text = TrackBar2.Value
            GlobalVariables.RegisterValues(GlobalVariables.Channel, 1) = TrackBar2.Value
            SendData("w", ((GlobalVariables.Channel * 10) + 2), TrackBar2.Value, e)
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (Trackbar 2) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub
    Private Sub TrackBar3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar3.Scroll
        Try
            Label3.Text = TrackBar3.Value
            GlobalVariables.RegisterValues(GlobalVariables.Channel, 2) = TrackBar3.Value
            SendData("w", ((GlobalVariables.Channel * 10) + 3), TrackBar3.Value, e)
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (Trackbar 3) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub
    Private Sub TrackBar4_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar4.Scroll
        Try
            ' Keeps TrackBar4 at or below TrackBar5: a drag past it snaps back to TrackBar5's
            ' value and beeps before anything is stored or sent.
            If (TrackBar4.Value > TrackBar5.Value) Then
                TrackBar4.Value = TrackBar5.Value
                Beep()
            End If
            Label4.Text = TrackBar4.Value / 1000
            GlobalVariables.RegisterValues(GlobalVariables.Channel, 3) = TrackBar4.Value
            SendData("w", ((GlobalVariables.Channel * 10) + 4), TrackBar4.Value, e)
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (Trackbar 4) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub
    Private Sub TrackBar5_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar5.Scroll
        Try
            ' Mirror of the TrackBar4 rule: TrackBar5 may not go below TrackBar4.
            If (TrackBar5.Value < TrackBar4.Value) Then
                TrackBar5.Value = TrackBar4.Value
                Beep()
            End If
            Label5.Text = TrackBar5.Value / 1000
            GlobalVariables.RegisterValues(GlobalVariables.Channel, 4) = TrackBar5.Value
            SendData("w", ((GlobalVariables.Channel * 10) + 5), TrackBar5.Value, e)
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (Trackbar 5) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub
    Private Sub TrackBar6_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar6.Scroll
        Try
            ' Same ordering rule for the pair 6 and 7: TrackBar6 stays at or below TrackBar7.
            If (TrackBar6.Value > TrackBar7.Value) Then
                TrackBar6.Value = TrackBar7.Value
                Beep()
            End If
            Label6.Text = TrackBar6.Value / 1000
            GlobalVariables.RegisterValues(GlobalVariables.Channel, 5) = TrackBar6.Value
            SendData("w", ((GlobalVariables.Channel * 10) + 6), TrackBar6.Value, e)
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (Trackbar 6) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub
    Private Sub TrackBar7_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar7.Scroll
        Try
            ' TrackBar7 may not drop below TrackBar6.
            If (TrackBar7.Value < TrackBar6.Value) Then
                TrackBar7.Value = TrackBar6.Value
                Beep()
            End If
            Label7.Text = TrackBar7.Value / 1000
            GlobalVariables.RegisterValues(GlobalVariables.Channel, 6) = TrackBar7.Value
            SendData("w", ((GlobalVariables.Channel * 10) + 7), TrackBar7.Value, e)
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (Trackbar 7) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub
    Private Sub GroupBox8_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox8.Enter

    End Sub
    'Channel Selection Handlers
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Switches the channel and reloads the sliders from the table without reading the device.
        GroupBox1.Text = "Channel 1 Controls"
        GlobalVariables.Channel = 0
        UpdateSliders()
        ' Unchecking and rechecking the selected input button raises its CheckedChanged twice. The
        ' unchecked call sends nothing, and the checked call resends the "H" command with a
        ' register number for the new channel.
        If Me.RadioButton4.Checked.Equals(True) Then
            Me.RadioButton4.Checked = False
            Me.RadioButton4.Checked = True
        End If

        If Me.RadioButton5.Checked.Equals(True) Then
            Me.RadioButton5.Checked = False
            Me.RadioButton5.Checked = True
        End If

        If Me.RadioButton6.Checked.Equals(True) Then
            Me.RadioButton6.Checked = False
            Me.RadioButton6.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same as RadioButton1 but for channel index 1.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        GroupBox1.Text = "Channel 2 Controls"
        GlobalVariables.Channel = 1
        UpdateSliders()
        If Me.RadioButton4.Checked.Equals(True) Then
            Me.RadioButton4.Checked = False
            Me.RadioButton4.Checked = True
        End If

        If Me.RadioButton5.Checked.Equals(True) Then
            Me.RadioButton5.Checked = False
            Me.RadioButton5.Checked = True
        End If

        If Me.RadioButton6.Checked.Equals(True) Then
            Me.RadioButton6.Checked = False
            Me.RadioButton6.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same as RadioButton1 but for channel index 2.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        GroupBox1.Text = "Channel 3 Controls"
        GlobalVariables.Channel = 2
        UpdateSliders()
        If Me.RadioButton4.Checked.Equals(True) Then
            Me.RadioButton4.Checked = False
            Me.RadioButton4.Checked = True
        End If

        If Me.RadioButton5.Checked.Equals(True) Then
            Me.RadioButton5.Checked = False
            Me.RadioButton5.Checked = True
        End If

        If Me.RadioButton6.Checked.Equals(True) Then
            Me.RadioButton6.Checked = False
            Me.RadioButton6.Checked = True
        End If
    End Sub
    'Servo Position Handlers
    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        Try
            ' Sends only on the checked side of the change; "G" goes out with no register.
            If GlobalVariables.FoundDevice.Equals(True) And RadioButton7.Checked Then
                SendCommand("G", -1, e)
            End If
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (RadioButton 7 click) occured.  Please restart and try again.", "Sorry!")
        End Try

    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Console.WriteLine("This is a test")

    End Sub
    ''' <summary>
    ''' Reads 21 registers (channels 0 to 2, slots 1 to 7) into RegisterValues. For each one it
    ''' sends a CR and reads one line to flush, then sends "R" plus the register number and CR, and
    ''' reads two lines. The second line must equal the value Xor the register number. For example,
    ''' register 14 holding 1500 should send 1500 then 1490, since 1500 Xor 14 = 1490. A register
    ''' that fails 11 times keeps its old table value.
    ''' </summary>
    Public Sub ReadRegisterValues(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim channel, register As Integer
        Dim read_value1, read_value2 As String
        Dim xor_value As Integer
        Dim attempts As Integer
        Dim reg1, reg2 As Integer
        Dim successes As Integer = 0

        If (GlobalVariables.FoundDevice.Equals(True)) Then
            If (SerialPort1.IsOpen.Equals(False)) Then
                SerialPort1.Open()
            End If

            ' 250 ms per ReadLine; a silent device costs up to three timeouts per attempt.
            SerialPort1.ReadTimeout = 250

            ProgressBar1.Value = 0

            For channel = 0 To 2
                For register = 1 To 7
                    attempts = 0
                    ' Each register gets at most 11 attempts, counted 0 to 10. A bad XOR
                    ' or a timeout inside the Try only logs and tries again.
                    While (attempts < 11)
                        Try
                            'Clear serial port
                            SerialPort1.Write(vbCr)
                            ' If no line arrives here, ReadLine throws and the whole attempt fails
                            ' in the Catch below.
                            read_value1 = SerialPort1.ReadLine
                            'Request value
                            SerialPort1.Write("R" + ((channel * 10) + register).ToString + vbCr)
                            read_value1 = SerialPort1.ReadLine()
                            read_value2 = SerialPort1.ReadLine()
                            ' Non-numeric text makes Convert.ToInt32 throw, so it is handled like
                            ' a timeout.
                            reg1 = Convert.ToInt32(read_value1)
                            reg2 = Convert.ToInt32(read_value2)
                            xor_value = (reg1 Xor reg2)
                            ' The XOR check ties the reply to the requested register, so a stale
                            ' or shifted line from another register is rejected.
                            If (xor_value.Equals((channel * 10) + register)) Then
                                GlobalVariables.RegisterValues(channel, (register - 1)) = reg1
                                successes = successes + 1
                                ' The bar advances once per successful register, so a full pass
                                ' adds 21.
                                Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
                                TextBox1.Text = TextBox1.Text + vbCrLf + "Read Register " + ((channel * 10) + register).ToString + ": " + GlobalVariables.RegisterValues(channel, (register - 1)).ToString
                                Exit While
                            Else
                                TextBox1.Text = TextBox1.Text + vbCrLf + "XOR failure!" + ((channel * 10) + register).ToString + ": " + reg1.ToString + ":" + reg2.ToString + ":" + (reg1 Xor reg2).ToString
                            End If

                        Catch
                            Console.WriteLine(e)
                            TextBox1.Text = TextBox1.Text + vbCrLf + e.ToString()
                            ' On failure the logged value is the one already in the table, which
                            ' stays unchanged.
                            TextBox1.Text = TextBox1.Text + vbCrLf + "Failed to Read Register " + ((channel * 10) + register).ToString + ": " + GlobalVariables.RegisterValues(channel, (register - 1)).ToString
                        End Try

                        attempts = attempts + 1
                    End While
                Next

            Next
            SerialPort1.Close()

            ' 21 = 3 channels times 7 slots; any register that used up its attempts makes this
            ' report failure.
            If (successes.Equals(21)) Then
                TextBox1.Text = TextBox1.Text + vbCrLf + "Register reads Success!"
            Else
                TextBox1.Text = TextBox1.Text + vbCrLf + "Register reads failure!"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same flush, request and XOR handshake as ReadRegisterValues, for one register. The value
    ''' reaches storage, a ByRef argument, only when the check passes; otherwise the caller's
    ''' variable is left as it was. For register 40 holding 1 the device should send 1 then 41.
    ''' </summary>
    Public Sub ReadSingleRegister(ByVal sender As Object, ByVal e As System.EventArgs, ByVal register As Integer, ByRef storage As Integer)
        Dim read_value1, read_value2 As String
        Dim xor_value As Integer
        Dim attempts As Integer
        Dim reg1, reg2 As Integer

        If (GlobalVariables.FoundDevice.Equals(True)) Then
            If (SerialPort1.IsOpen.Equals(False)) Then
                SerialPort1.Open()
            End If

            SerialPort1.ReadTimeout = 250
            attempts = 0
            ' Up to 11 attempts; Exit While leaves early on the first good reply.
            While (attempts < 11)
                Try
                    SerialPort1.Write(vbCr)
                    read_value1 = SerialPort1.ReadLine
                    'Request value
                    SerialPort1.Write("R" + register.ToString + vbCr)
                    read_value1 = SerialPort1.ReadLine()
                    read_value2 = SerialPort1.ReadLine()
                    reg1 = Convert.ToInt32(read_value1)
                    reg2 = Convert.ToInt32(read_value2)
                    xor_value = (reg1 Xor reg2)
                    If (xor_value.Equals(register)) Then
                        ' Writes through the reference, so passing GlobalVariables.UseSameChannel
                        ' updates that field directly.
                        storage = reg1
                        TextBox1.Text = TextBox1.Text + vbCrLf + "Read Register " + register.ToString + ": " + reg1.ToString
                        Exit While
                    Else
                        TextBox1.Text = TextBox1.Text + vbCrLf + "XOR failure!" + register.ToString + ": " + reg1.ToString
                    End If

                Catch
                    Console.WriteLine(e)
                    TextBox1.Text = TextBox1.Text + vbCrLf + e.ToString()
                    TextBox1.Text = TextBox1.Text + vbCrLf + "Failed to Read Register " + register.ToString
                End Try

                attempts = attempts + 1
            End While

            SerialPort1.Close()
        End If

    End Sub
    ''' <summary>
    ''' Tries each port name containing "COM", sending "V" up to 11 times and accepting the first
    ''' reply line that contains "Version". On success it records the port, sets FoundDevice,
    ''' enables Button2 and Button4, and leaves the port open. Ports that fail are closed before the
    ''' next one is tried.
    ''' </summary>
    Public Sub ScanForDevice(ByVal sender As Object, ByVal e As System.EventArgs)
        ProgressBar1.Value = 0
        Dim i, j, count As Integer
        Dim portNames As Array
        Dim read_value As String

        portNames = System.IO.Ports.SerialPort.GetPortNames()
        ' Cleared and buttons disabled up front, so they are re-enabled only by a successful probe
        ' in this scan.
        GlobalVariables.FoundDevice = False
        Button2.Enabled = False
        Button4.Enabled = False

        count = portNames.Length
        If count > 0 Then
            ' Placeholder port if nothing answers; with no ports at all, CommPortID keeps its old
            ' value.
            GlobalVariables.CommPortID = portNames.GetValue(0)
        End If

        Try
            'loop thru serial ports until a device is found
            TextBox1.Text = TextBox1.Text + vbCrLf + "Scanning COM ports for device..."
            Label8.Text = "Scanning COM ports for device..."
            For i = 0 To (count - 1)
                Label8.Text = "Trying port " + portNames.GetValue(i).ToString()
                TextBox1.Text = TextBox1.Text + vbCrLf + "Trying port " + portNames.GetValue(i).ToString()
                Console.WriteLine(Label8.Text)

                'Test a port
                If (SerialPort1.IsOpen.Equals(True)) Then
                    SerialPort1.Close()
                End If
                ' A short probe timeout: a silent port costs about 11 times 100 ms.
                SerialPort1.ReadTimeout = 100
                If portNames.GetValue(i).ToString().Contains("COM") Then
                    SerialPort1.PortName = portNames.GetValue(i)
                    If (SerialPort1.IsOpen.Equals(False)) Then
                        Try
                            SerialPort1.Open()
                        Catch
                            ' A port that another program holds is passed over.
                            TextBox1.Text = TextBox1.Text + vbCrLf + "Cannot open port " + portNames.GetValue(i).ToString()
                            ' A port that will not open is skipped and scanning continues with the
                            ' next name.
                            Continue For
                        End Try
                    End If

                    ' Flushes buffered bytes before probing.
                    read_value = SerialPort1.ReadExisting()

                    For j = 0 To 10
                        ' Wraps the bar to 0 at its maximum, because setting Value above Maximum
                        ' throws and probes across several ports can exceed it.
                        If ProgressBar1.Value.Equals(ProgressBar1.Maximum) Then
                            ProgressBar1.Value = 0
                        End If
                        Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
                        SerialPort1.Write("V")

                        Try
                            ' After a timeout read_value keeps its previous text, either the
                            ' flushed bytes or an earlier reply, and that text is tested again
                            ' below.
                            read_value = SerialPort1.ReadLine()
                        Catch
                            Console.WriteLine(e)
                            'do nothing, just try again
                        End Try

                        Console.WriteLine(read_value)

                        If read_value.Contains("Version") Then
                            Console.WriteLine("Device detected.  " + j.ToString + " tries " + read_value)
                            'Update global variables
                            TextBox1.Text = TextBox1.Text + vbCrLf + "Device detected.  " + j.ToString + " tries " + read_value
                            GlobalVariables.CommPortID = SerialPort1.PortName
                            Label8.Text = "Device detected on " + GlobalVariables.CommPortID
                            GlobalVariables.FoundDevice = True
                            GlobalVariables.VersionString = read_value


                            Button2.Enabled = True
                            Button4.Enabled = True
                            ' Leaves the probe loop; the check after the loop then leaves the port
                            ' loop with SerialPort1 still open on the matching port.
                            Exit For
                        End If

                    Next

                    If (GlobalVariables.FoundDevice.Equals(True)) Then
                        Exit For
                    Else
                        Label8.Text = "Device not found."
                        SerialPort1.Close()

                    End If
                Else
                    ' Non-COM names are reported in a message box and skipped; the scan goes on.
                    CustomMessageBox(sender, e, "Invalid port name found while scanning.  Found '" + portNames.GetValue(i).ToString + "'", "Scan Device Error")
                End If

            Next

            'if no device is found then show a popup
            If (GlobalVariables.FoundDevice.Equals(False)) Then
                'Create a popup that says sorry - no device found
                CustomMessageBox(sender, e, "Check connections and try scanning again.", "No Device found!")
                ' Names the last port in the list, or "none" when no ports exist.
                TextBox1.Text = TextBox1.Text + vbCrLf + "No device found! Last port checked was " + If(count > 0, portNames.GetValue(count - 1).ToString, "none")
            End If
            ProgressBar1.Value = 0
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current channel's row into the sliders and labels, and does nothing before a
    ''' device is found. Setting Value from code does not raise Scroll, so no device writes happen
    ''' here. A table value outside a bar's Minimum to Maximum range throws, and the exception goes
    ''' to the caller's Catch.
    ''' </summary>
    Private Sub UpdateSliders()
        If GlobalVariables.FoundDevice.Equals(True) Then
            TrackBar1.Value = GlobalVariables.RegisterValues(GlobalVariables.Channel, 0)
            Label1.Text = TrackBar1.Value.ToString
            TrackBar2.Value = GlobalVariables.RegisterValues(GlobalVariables.Channel, 1)
            Label2.Text = TrackBar2.Value.ToString
            TrackBar3.Value = GlobalVariables.RegisterValues(GlobalVariables.Channel, 2)
            Label3.Text = TrackBar3.Value.ToString
            TrackBar4.Value = GlobalVariables.RegisterValues(GlobalVariables.Channel, 3)
            Label4.Text = TrackBar4.Value / 1000
            TrackBar5.Value = GlobalVariables.RegisterValues(GlobalVariables.Channel, 4)
            Label5.Text = TrackBar5.Value / 1000
            TrackBar6.Value = GlobalVariables.RegisterValues(GlobalVariables.Channel, 5)
            Label6.Text = TrackBar6.Value / 1000
            TrackBar7.Value = GlobalVariables.RegisterValues(GlobalVariables.Channel, 6)
            Label7.Text = TrackBar7.Value / 1000

            ' Checking RadioButton10 or RadioButton11 from code raises its CheckedChanged when it
            ' was not already checked, which writes register 40 back to the device.
            If GlobalVariables.UseSameChannel.Equals(1) Then
                RadioButton10.Checked = True
            Else
                RadioButton11.Checked = True
            End If
        End If
    End Sub
    'Scan Button Click
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ScanForDevice(sender, e)
            If GlobalVariables.FoundDevice.Equals(True) Then
                ReadRegisterValues(sender, e)
                ReadSingleRegister(sender, e, 40, GlobalVariables.UseSameChannel)
                UpdateSliders()
                ProgressBar1.Value = 0
            End If
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (Button 1 click) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub
    'Write Parameters Button Click
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim channel, register As Integer
        Try
            If (GlobalVariables.FoundDevice.Equals(True)) Then
                ProgressBar1.Value = 0

                For channel = 1 To 3
                    For register = 1 To 7
                        SendData("W", (((channel - 1) * 10) + register), GlobalVariables.RegisterValues(channel - 1, register - 1), e)
                        Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
                    Next
                Next
                SendData("W", 40, GlobalVariables.UseSameChannel, e)

                Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
            End If
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (Button 4 click) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub
    'Read Parameters Button Click
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            If GlobalVariables.FoundDevice.Equals(True) Then
                ReadRegisterValues(sender, e)
                ReadSingleRegister(sender, e, 40, GlobalVariables.UseSameChannel)
                UpdateSliders()
                ProgressBar1.Value = 0
            End If
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (Button 2 click) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub
    'Set Device Input Configuration
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        Try
            If (GlobalVariables.FoundDevice.Equals(True) And RadioButton4.Checked) Then
                SendCommand("H", ((GlobalVariables.Channel * 3) + 1), e)
            End If
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (RadioButton 4 click) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        Try
            If (GlobalVariables.FoundDevice.Equals(True) And RadioButton5.Checked) Then
                SendCommand("H", ((GlobalVariables.Channel * 3) + 2), e)
            End If
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (RadioButton 5 click) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        Try
            If (GlobalVariables.FoundDevice.Equals(True) And RadioButton6.Checked) Then
                SendCommand("H", ((GlobalVariables.Channel * 3) + 3), e)
            End If
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (RadioButton 6 click) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub
    'Set Channel Control
    Private Sub RadioButton10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        Try
            GlobalVariables.UseSameChannel = 1
            If (GlobalVariables.FoundDevice.Equals(True) And RadioButton10.Checked) Then
                SendData("W", 40, GlobalVariables.UseSameChannel, e)
            End If
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (RadioButton 10 click) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of RadioButton10, writing 0 to register 40.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        Try
            GlobalVariables.UseSameChannel = 0
            If (GlobalVariables.FoundDevice.Equals(True) And RadioButton11.Checked) Then
                SendData("W", 40, GlobalVariables.UseSameChannel, e)
            End If
        Catch
            Console.WriteLine(e)
            CustomMessageBox(sender, e, "Internal error (RadioButton 11 click) occured.  Please restart and try again.", "Sorry!")
        End Try
    End Sub
    'Custom Message Box
    Private Sub CustomMessageBox(ByVal sender As Object, ByVal e As System.EventArgs, ByVal message As String, ByVal title As String)
        Dim xPos, yPos As Integer

        xPos = Me.Left + (((Me.Width - FormMessageBox.Width) / 2))
        yPos = Me.Top + (((Me.Height - FormMessageBox.Height) / 2))

        FormMessageBox.Label1.Text = message
        FormMessageBox.Text = title
        FormMessageBox.Show()
        FormMessageBox.Location = New System.Drawing.Point(xPos, yPos)
    End Sub
End Class
