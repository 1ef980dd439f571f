' Device stand-in: a simulated three-channel servo controller on a pseudo-terminal, so that
' LormeTec can be run and tested on Linux under Mono where no device is attached. It is not
' part of the program; on Windows the program talks to the real device on its COM port.
' Usage: mono Device.exe [link path, default /dev/ttyS_COM1]. Ctrl+C, or closing its standard
' input, ends it. Each line on its standard input makes it miss its next CR, as a noisy line would.

Module Device
    <DllImport("libc", SetLastError:=True)> Private Function posix_openpt(ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function grantpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function unlockpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function ptsname(ByVal fd As Integer) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function open(ByVal path As String, ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function tcgetattr(ByVal fd As Integer, ByVal termios() As Byte) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Sub cfmakeraw(ByVal termios() As Byte)
    End Sub
    <DllImport("libc", SetLastError:=True)> Private Function tcsetattr(ByVal fd As Integer, ByVal actions As Integer, ByVal termios() As Byte) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function read(ByVal fd As Integer, ByVal buffer() As Byte, ByVal count As Long) As Long
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function write(ByVal fd As Integer, ByVal buffer() As Byte, ByVal count As Long) As Long
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function symlink(ByVal target As String, ByVal link As String) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function unlink(ByVal path As String) As Integer
    End Function

    Const O_RDWR As Integer = 2
    Const O_NOCTTY As Integer = &H100
    Const TCSANOW As Integer = 0
    ReadOnly PositionNames() As String = {"low end", "high end", "neutral"}

    Dim master As Integer
    Dim link As String = "/dev/ttyS_COM1"
    'Registers 1-7, 11-17, 21-27 and 40, by address
    Dim registers(40) As Integer
    'Servo positions, "normal" unless held by H
    Dim positions() As String = {"normal", "normal", "normal"}
    'CRs still to be missed, one for each line read on standard input
    Dim missedCRs As Integer

    Sub Main(ByVal args() As String)
        Dim slave As Integer
        Dim slaveName, pending As String
        Dim termios(255), buffer(255) As Byte
        Dim count As Long

        If args.Length > 0 Then link = args(0)
        For channel = 0 To 2
            registers(channel * 10 + 1) = 90000 + channel * 5000
            registers(channel * 10 + 2) = 140000 + channel * 5000
            registers(channel * 10 + 3) = channel * 20 - 20
            registers(channel * 10 + 4) = 1000 + channel * 500
            registers(channel * 10 + 5) = 4000 + channel * 500
            registers(channel * 10 + 6) = 1000 + channel * 1000
            registers(channel * 10 + 7) = 5000 + channel * 1000
        Next
        registers(40) = 1

        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Console.WriteLine("Cannot open a pseudo-terminal (errno " + Marshal.GetLastWin32Error().ToString + ")")
            Environment.Exit(1)
        End If
        slaveName = Marshal.PtrToStringAnsi(ptsname(master))
        'The slave end stays open here, raw, so that what Form1 leaves in the line survives its closing the port
        slave = open(slaveName, O_RDWR Or O_NOCTTY)
        tcgetattr(slave, termios)
        cfmakeraw(termios)
        tcsetattr(slave, TCSANOW, termios)
        'One CR always waits in the line, since Mono's ReadExisting throws when nothing waits
        Send(Chr(13).ToString)

        unlink(link)
        If symlink(slaveName, link) <> 0 Then
            Console.WriteLine("Cannot link " + link + " to " + slaveName + " (errno " + Marshal.GetLastWin32Error().ToString + ")")
            Environment.Exit(1)
        End If
        'Ctrl+C in a terminal, or the end of its standard input, ends it
        AddHandler Console.CancelKeyPress, AddressOf Quit
        Dim watcher As New System.Threading.Thread(Sub()
                                                       Do While Console.In.ReadLine() IsNot Nothing
                                                           missedCRs += 1
                                                           Console.WriteLine("Will miss the next CR")
                                                       Loop
                                                       Quit(Nothing, Nothing)
                                                   End Sub)
        watcher.IsBackground = True
        watcher.Start()
        Console.WriteLine("Device ready on " + link + " (" + slaveName + ")")

        pending = ""
        Do
            count = read(master, buffer, buffer.Length)
            If count > 0 Then
                pending = Answer(pending + Encoding.ASCII.GetString(buffer, 0, CInt(count)))
            End If
        Loop
    End Sub

    Private Sub Quit(ByVal sender As Object, ByVal e As ConsoleCancelEventArgs)
        unlink(link)
        Console.WriteLine("Device ended, " + link + " removed")
        Environment.Exit(0)
    End Sub

    Private Sub Send(ByVal text As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(text)
        write(master, bytes, bytes.Length)
    End Sub

    'Sends one line, ended by LF CR, so that a CR is left waiting after every reply
    Private Sub Reply(ByVal text As String)
        Send(text + Chr(10).ToString + Chr(13).ToString)
    End Sub

    'Answers every whole command in pending and returns what is left of an unfinished one
    Private Function Answer(ByVal pending As String) As String
        Dim command As Char
        Dim used, first, second, address, value, servo As Integer

        Do While pending.Length > 0
            command = pending(0)
            used = 1
            'R and H end with a CR after the address, w and W with one more after the value
            If "RHwW".Contains(command) Then
                first = pending.IndexOf(Chr(13))
                If first < 0 Then Exit Do
                Integer.TryParse(pending.Substring(1, first - 1), address)
                used = first + 1
            End If
            If "wW".Contains(command) Then
                second = pending.IndexOf(Chr(13), used)
                If second < 0 Then Exit Do
                Integer.TryParse(pending.Substring(used, second - used), value)
                used = second + 1
            End If
            pending = pending.Substring(used)

            Select Case command
                Case "V"c
                    Reply("Version 1.0")
                    Console.WriteLine("V: sent the version")
                Case "G"c
                    positions = New String() {"normal", "normal", "normal"}
                    Reply("OK")
                    Console.WriteLine("G: all servos normal")
                Case Chr(13)
                    If missedCRs > 0 Then
                        missedCRs -= 1
                        Console.WriteLine("CR: missed, sent nothing")
                    Else
                        Reply("")
                        Console.WriteLine("CR: sent an empty line")
                    End If
                Case "R"c
                    value = registers(address)
                    Reply(value.ToString)
                    Reply((value Xor address).ToString)
                    Console.WriteLine("R" + address.ToString + ": sent " + value.ToString + " and " + (value Xor address).ToString)
                Case "w"c, "W"c
                    registers(address) = value
                    Reply(value.ToString)
                    Console.WriteLine(command + address.ToString + ": stored " + value.ToString)
                Case "H"c
                    servo = (address - 1) \ 3
                    positions(servo) = PositionNames((address - 1) Mod 3)
                    Reply("OK")
                    Console.WriteLine("H" + address.ToString + ": servo " + (servo + 1).ToString + " held at " + positions(servo))
                Case Else
                    Console.WriteLine("Ignored byte " + AscW(command).ToString)
            End Select
        Loop
        Return pending
    End Function
End Module
