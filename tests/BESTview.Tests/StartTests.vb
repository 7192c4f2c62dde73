Imports System.IO.Ports
Imports Basler.ConfigSettings

''' <summary>
''' Checks the state the program reaches from the settings file that TestProgram writes before
''' starting, and the saving and reading of that file.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartFillsTheTablesReadsTheSettingsAndOpensThePort()
        Ui(Sub()
               ' The baud rate table in index order: index 2 is "1200" and index 6 is "19200".
               Assert.Equal({"300", "600", "1200", "2400", "4800", "9600", "19200"}, CommBaudRate)
               Assert.Equal("ESC", ControlCodes(27))
               Assert.Equal(3, CommIndex_ByteFormat)
               ' Function key 0's caption and command come from the FunctionKeys lines of the
               ' settings file; COM5 and two stop bits come from its Port and ByteFormat lines.
               Assert.Equal(" F1= Panel", frmTerminalWindow(0).Value)
               Assert.Equal("DISPLAY", frmTerminalWindow(0).Tag)
               ' With no DeviceAddress line in the file, the title shows no address.
               Assert.StartsWith("Device Address: None", frmTerminalWindow.Text)
               Assert.True(frmTerminalWindow.myCommPort.IsOpen)
               Assert.Equal("COM5", frmTerminalWindow.myCommPort.PortName)
               Assert.Equal(StopBits.Two, frmTerminalWindow.myCommPort.StopBits)
               Assert.Equal(CommunicationMode.TerminalWindow, CommMode)
           End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAreSavedToTheFileAndReadBack()
        Ui(Sub()
               ' Set, save, clear, read back: the 1 must come back from the file, which stores it
               ' as ON.
               CommIndex_LinefeedOut = 1
               SaveUserConfiguration()
               Assert.Contains("LinefeedOut=ON", File.ReadAllLines(UserSettings.FilePath))
               CommIndex_LinefeedOut = 0
               ReadUserConfiguration()
               Assert.Equal(1, CommIndex_LinefeedOut)
               ' Saved again at 0 so later tests read a file with the outgoing linefeed off.
               CommIndex_LinefeedOut = 0
               SaveUserConfiguration()
           End Sub)
    End Sub

    ''' <summary>
    ''' On Mono each window must hold all its controls once shown, and the function-key editor's rows
    ''' must hold a line of their font: Mono draws a cell's text only where that line fits inside the
    ''' cell's raised borders (2) and its text margins (3).
    ''' </summary>
    <Fact>
    Public Sub EveryMenuItemOpensItsWindowWithAllItsControlsInside()
        ' Holds getters rather than forms, so each form is fetched when it is used, inside Ui or
        ' WaitFor on the UI thread.
        Dim windows As New Dictionary(Of Func(Of ToolStripMenuItem), Func(Of Form)) From {
            {Function() frmTerminalWindow.mnuCommPort, Function() frmSerialPortSettings},
            {Function() frmTerminalWindow.mnuFunctionKeys, Function() frmFunctionKeys},
            {Function() frmTerminalWindow.mnuDeviceAddress, Function() frmDeviceAddress},
            {Function() frmTerminalWindow.mnuFaultLog, Function() frmFaultLog},
            {Function() frmTerminalWindow.mnuXmodemDownload, Function() frmXmodemDownload},
            {Function() frmTerminalWindow.mnuTextEditor, Function() frmTextEditor},
            {Function() frmTerminalWindow.mnuAbout, Function() frmAbout},
            {Function() frmTerminalWindow.mnuTurnPanelOn, Function() frmFrontPanel}}
        For Each item As KeyValuePair(Of Func(Of ToolStripMenuItem), Func(Of Form)) In windows
            OpenFromMenu(item.Key, item.Value)
            Ui(Sub()
                   Dim window As Form = item.Value()()
                   For Each control As Control In window.Controls
                       ' The failure message names the window and the control that lies outside
                       ' its client area.
                       Assert.True(window.ClientRectangle.Contains(control.Bounds), window.Name & "." & control.Name)
                   Next
                   If window Is frmFunctionKeys Then
                       For Each row As DataGridViewRow In frmFunctionKeys.dgvButtons.Rows
                           ' For example, a font 13 pixels high needs rows at least 18 pixels
                           ' high.
                           Assert.InRange(row.Height, frmFunctionKeys.dgvButtons.DefaultCellStyle.Font.Height + 5, Integer.MaxValue)
                       Next
                   End If
               End Sub)
            ' Each window is closed its own way: the panel through its menu item so the mode
            ' returns to the terminal, the fault log through Exit once it has loaded, and the rest
            ' by hiding.
            If item.Value()() Is frmFrontPanel Then
                Ui(Sub() frmTerminalWindow.mnuTurnPanelOn.PerformClick())
            ElseIf item.Value()() Is frmFaultLog Then
                Assert.True(WaitFor(Function() frmFaultLog.cmdUpdate.Enabled))
                Ui(Sub() frmFaultLog.cmdExit.PerformClick())
            Else
                Ui(Sub() item.Value()().Hide())
            End If
            Assert.True(WaitFor(Function() Not item.Value()().Visible))
        Next
        Ui(Sub() Assert.Equal(CommunicationMode.TerminalWindow, CommMode))
    End Sub
End Class
