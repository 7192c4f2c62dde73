' Stand-in for the protective relay on the serial line; the device itself is not rebuilt.
' It opens a pseudo-terminal, links its slave as COM<port> in the current folder (Mono opens the
' port name "COM<port>" as that path) and answers on it as the Relay module describes.
' Usage: mono DeviceStandIn.exe [port number, 1] [device address, none]
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading

Module Program
    Private Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100, TCSANOW As Integer = 0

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
    <DllImport("libc", SetLastError:=True)> Private Function read(ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function write(ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function tcgetattr(ByVal fd As Integer, ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Sub cfmakeraw(ByVal termios As Byte())
    End Sub
    <DllImport("libc", SetLastError:=True)> Private Function tcsetattr(ByVal fd As Integer, ByVal action As Integer, ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Function getppid() As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function symlink(ByVal target As String, ByVal link As String) As Integer
    End Function

    Private master As Integer
    Private ReadOnly received As New BlockingCollection(Of Byte)

    Function Main(ByVal args As String()) As Integer
        Dim port As String = If(args.Length > 0, args(0), "1")
        Dim address As String = If(args.Length > 1, args(1), "")
        Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture

        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Console.Error.WriteLine("No pseudo-terminal: error " & Marshal.GetLastWin32Error())
            Return 1
        End If
        Dim slavePath As String = Marshal.PtrToStringAnsi(ptsname(master))
        ' Held open, so that the master never reads an end of file while the program has the port
        ' closed, and raw until the program sets its own line settings.
        Dim slave As Integer = open(slavePath, O_RDWR Or O_NOCTTY)
        Dim termios(255) As Byte
        tcgetattr(slave, termios)
        cfmakeraw(termios)
        tcsetattr(slave, TCSANOW, termios)

        Dim link As String = Path.Combine(Directory.GetCurrentDirectory(), "COM" & port)
        File.Delete(link)
        If symlink(slavePath, link) <> 0 Then
            Console.Error.WriteLine("Cannot link " & link & ": error " & Marshal.GetLastWin32Error())
            Return 1
        End If
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() File.Delete(link)
        Console.WriteLine("Device stand-in on {0} ({1}), address {2}", link, slavePath, If(address = "", "none", address))

        Dim reader As New Thread(AddressOf ReadMaster) With {.IsBackground = True}
        reader.Start()
        ' The stand-in ends with the process that started it.
        Dim parent As Integer = getppid()
        Dim watch As New Timer(Sub() If getppid() <> parent Then Environment.Exit(0), Nothing, 1000, 1000)
        Dim relay As New Relay(address)
        Do
            relay.Receive(received.Take())
        Loop
    End Function

    Private Sub ReadMaster()
        Dim buffer(4095) As Byte
        Do
            Dim count As Integer = read(master, buffer, New IntPtr(buffer.Length)).ToInt32()
            If count <= 0 Then
                Thread.Sleep(20)
                Continue Do
            End If
            For i As Integer = 0 To count - 1
                received.Add(buffer(i))
            Next
        Loop
    End Sub

    ''' <summary>The next byte from the program, or -1 when none comes within the time.</summary>
    Function ReadByte(ByVal milliseconds As Integer) As Integer
        Dim value As Byte
        If received.TryTake(value, milliseconds) Then Return value
        Return -1
    End Function

    Sub Send(ByVal data As Byte())
        Dim done As Integer = 0
        While done < data.Length
            Dim rest(data.Length - done - 1) As Byte
            Array.Copy(data, done, rest, 0, rest.Length)
            Dim count As Integer = write(master, rest, New IntPtr(rest.Length)).ToInt32()
            If count <= 0 Then Thread.Sleep(10) Else done += count
        End While
    End Sub

    Sub Send(ByVal text As String)
        Send(System.Text.Encoding.ASCII.GetBytes(text))
    End Sub
End Module
