Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading
Imports Basler.ConfigSettings

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts, once for all tests, the device stand-in on COM5 and the program's main window on a UI
''' thread of its own, in a folder of the tests' own that also holds the settings file. Message
''' boxes are closed as they open, and their texts kept in Messages.
''' </summary>
Public Module TestProgram
    Private runFolder As String
    Public ReadOnly Messages As New List(Of String)
    Private window As frm_TerminalWindow
    Private ReadOnly gate As New Object

    Private Sub Start()
        SyncLock gate
            If window IsNot Nothing Then Return
            ' The settings file must not be the user's: the test command sets XDG_CONFIG_HOME.
            If Environment.GetEnvironmentVariable("XDG_CONFIG_HOME") = "" Then Throw New InvalidOperationException("Run the tests with the README's test command.")
            runFolder = Path.Combine(Environment.GetEnvironmentVariable("XDG_CONFIG_HOME"), "run")
            Directory.CreateDirectory(runFolder)
            Environment.CurrentDirectory = runFolder
            Directory.CreateDirectory(Path.GetDirectoryName(UserSettings.FilePath))
            File.WriteAllLines(UserSettings.FilePath, {"Port=5", "Baudrate=19200", "ByteFormat=N,8,2",
                                                       "FunctionKeys.Caption0= F1= Panel", "FunctionKeys.Command0=DISPLAY"})
            StartDevice(5, "")
            Dim closer As New Thread(AddressOf CloseMessageBoxes) With {.IsBackground = True}
            closer.Start()

            Dim ready As New ManualResetEvent(False)
            Dim ui As New Thread(Sub()
                                     Dim main As New frm_TerminalWindow
                                     main.Show()
                                     window = main
                                     ready.Set()
                                     Application.Run()
                                 End Sub) With {.IsBackground = True}
            ui.SetApartmentState(ApartmentState.STA)
            ui.Start()
            ready.WaitOne()
        End SyncLock
    End Sub

    ''' <summary>The folder the program runs in, with its ports and settings.</summary>
    Public ReadOnly Property Folder As String
        Get
            Start()
            Return runFolder
        End Get
    End Property

    ''' <summary>Starts a device stand-in that links COM(port) in the tests' folder.</summary>
    Public Sub StartDevice(ByVal port As Integer, ByVal address As String)
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DeviceStandIn.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & port & " " & address) With {
            .WorkingDirectory = runFolder, .UseShellExecute = False, .RedirectStandardOutput = True}
        Process.Start(info).StandardOutput.ReadLine()
    End Sub

    ''' <summary>Runs the action on the program's UI thread and waits for it.</summary>
    Public Sub Ui(ByVal action As Action)
        Start()
        window.Invoke(action)
    End Sub

    ''' <summary>Starts the action on the UI thread without waiting, for a window shown modally.</summary>
    Public Sub BeginUi(ByVal action As Action)
        Start()
        window.BeginInvoke(action)
    End Sub

    ''' <summary>Opens a window from the main window's menu, once that takes clicks again.</summary>
    Public Sub OpenFromMenu(ByVal item As Func(Of ToolStripMenuItem), ByVal opened As Func(Of Form))
        Assert.True(WaitFor(Function() frmTerminalWindow.Enabled))
        BeginUi(Sub() item().PerformClick())
        Assert.True(WaitFor(Function() opened().Visible), item().Text)
    End Sub

    ''' <summary>Asks the UI thread until the condition holds or the time is up.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Dim result As Boolean
        Do
            Ui(Sub() result = condition())
            If result OrElse Now > deadline Then Return result
            Thread.Sleep(50)
        Loop
    End Function

    Public Function Terminal() As String
        Return frmTerminalWindow.CommunicationTextbox.Text
    End Function

    ''' <summary>Types into the terminal window, as a person does.</summary>
    Public Sub Type(ByVal text As String)
        For Each key As Char In text
            Fire(frmTerminalWindow.CommunicationTextbox, "OnKeyPress", New KeyPressEventArgs(key))
        Next
    End Sub

    ''' <summary>Raises an event of a control or timer through its protected On... method.</summary>
    Public Sub Fire(ByVal target As Object, ByVal method As String, Optional ByVal e As EventArgs = Nothing)
        If e Is Nothing Then e = If(method.StartsWith("OnMouse"), New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0), EventArgs.Empty)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing,
                                   {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Private Sub CloseMessageBoxes()
        Dim closed As New HashSet(Of Form)
        Do
            Thread.Sleep(100)
            Try
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If box.GetType().Name <> "MessageBoxForm" OrElse closed.Contains(box) Then Continue For
                    closed.Add(box)
                    SyncLock Messages
                        Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                    End SyncLock
                    box.BeginInvoke(New Action(AddressOf box.Close))
                Next
            Catch ex As InvalidOperationException
                ' The list of open forms changed while it was read.
            End Try
        Loop
    End Sub
End Module
