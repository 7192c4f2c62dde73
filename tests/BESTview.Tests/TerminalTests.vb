Imports Basler.ConfigSettings

''' <summary>The terminal, function keys, device address and port settings, against the device stand-in.</summary>
Public Class TerminalTests

    <Fact>
    Public Sub TypedCommandsGoToTheDeviceAndItsEchoRepliesAndControlCodesAreShown()
        ' Chr(7) is typed last, so the wait for its name "[BEL]" passes only after the text typed
        ' before it has been shown.
        Ui(Sub()
               frmTerminalWindow.CommunicationTextbox.Clear()
               Type("TRIGGER=Y;FLOG" & vbCr & Chr(7) & vbCr)
           End Sub)
        Assert.True(WaitFor(Function() Terminal().Contains("[BEL]")))
        Ui(Sub()
               Assert.Contains("TRIGGER=Y;FLOG", Terminal())
               ' A record is a three-digit number, a time with milliseconds, a date, then
               ' ",TRIGGER".
               Assert.Matches("\d{3} \d\d:\d\d:\d\d\.\d{3} \d\d/\d\d/\d\d,TRIGGER", Terminal())
           End Sub)
    End Sub

    <Fact>
    Public Sub ShowInTerminalWindowNamesControlCodesAndAddsLinefeedsOnlyWhenAsked()
        Ui(Sub()
               Dim box As TextBox = frmTerminalWindow.CommunicationTextbox
               box.Clear()
               ' A control code is shown by its name and also kept as the raw character, and a
               ' lone CR gets no line feed.
               ShowInTerminalWindow("A" & Chr(27) & vbCr & "B")
               Assert.Equal("A[ESC]" & Chr(27) & vbCr & "B", box.Text)
               box.Clear()
               CommIndex_LinefeedIn = 1
               ShowInTerminalWindow("A" & vbCr & "B")
               ' Reset before the assert, so a failing assert does not leave incoming line feeds
               ' on for later tests.
               CommIndex_LinefeedIn = 0
               Assert.Equal("A" & vbCrLf & "B", box.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub FunctionKeysAreEditedSavedAndSendTheirCommands()
        OpenFromMenu(Function() frmTerminalWindow.mnuFunctionKeys, Function() frmFunctionKeys)
        Ui(Sub()
               ' Row 11 is F12. Cell 1 holds the caption and cell 2 the command, which is saved
               ' under index 11.
               frmFunctionKeys.dgvButtons.Rows(11).Cells(1).Value = "Faults"
               frmFunctionKeys.dgvButtons.Rows(11).Cells(2).Value = "FLOG"
               frmFunctionKeys.cmdDone.PerformClick()
               Assert.Equal("F12= Faults", frmTerminalWindow(11).Value)
               Assert.Contains("FunctionKeys.Command11=FLOG", File.ReadAllLines(UserSettings.FilePath))
           End Sub)
        ' The main window takes input again only once the editor has closed, so the key press
        ' waits for that.
        Assert.True(WaitFor(Function() frmTerminalWindow.Enabled))
        Ui(Sub()
               frmTerminalWindow.CommunicationTextbox.Clear()
               ' F12 sends FLOG, which comes back in the terminal with its CR.
               Fire(frmTerminalWindow, "OnKeyDown", New KeyEventArgs(Keys.F12))
           End Sub)
        Assert.True(WaitFor(Function() Terminal().Contains("FLOG" & vbCr)))
        Ui(Sub()
               frmTerminalWindow.CommunicationTextbox.Clear()
               ' Clicking the grid's first cell sends F1's command, DISPLAY from the settings
               ' file, whose answer holds "VALUE ".
               Fire(frmTerminalWindow.dgFunctionKeys, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
           End Sub)
        Assert.True(WaitFor(Function() Terminal().Contains("VALUE ")))
    End Sub

    <Fact>
    Public Sub TheDeviceAddressIsShownSavedAndSentWithEachCommand()
        ' A second device on COM6 with address 7, and the program switched to that port.
        StartDevice(6, "7")
        Ui(Sub()
               CommPortNumber = 6
               Assert.True(StartCommunications())
           End Sub)
        OpenFromMenu(Function() frmTerminalWindow.mnuDeviceAddress, Function() frmDeviceAddress)
        Ui(Sub()
               frmDeviceAddress.txtAddress.Text = "7"
               frmDeviceAddress.btnOK.PerformClick()
               Assert.StartsWith("Device Address: 7", frmTerminalWindow.Text)
               Assert.Contains("DeviceAddress=7", File.ReadAllLines(UserSettings.FilePath))
               frmTerminalWindow.CommunicationTextbox.Clear()
               Type("DISPLAY" & vbCr)
           End Sub)
        ' The device answers only commands that carry its address; ';' is followed by it.
        Assert.False(WaitFor(Function() Terminal().Contains("VALUE"), 2))
        Ui(Sub() Type("7DISPLAY;DISPLAY" & vbCr))
        ' Splitting on "VALUE" gives one piece more than there are answers: two answers give three
        ' pieces.
        Assert.True(WaitFor(Function() Terminal().Split({"VALUE"}, StringSplitOptions.None).Length = 3))
        Ui(Sub()
               ' Back to no address and COM5, saved, read again and reopened, so later tests start
               ' as the others did.
               Daddress = ""
               CommPortNumber = 5
               SaveUserConfiguration()
               ReadUserConfiguration()
               StartCommunications()
           End Sub)
    End Sub

    <Fact>
    Public Sub PortSettingsOkSavesAndReopensThePortAndCancelRestores()
        OpenFromMenu(Function() frmTerminalWindow.mnuCommPort, Function() frmSerialPortSettings)
        Ui(Sub()
               ' Index 2 of the baud table is 1200, and checking RTS must give the RequestToSend
               ' handshake.
               frmSerialPortSettings.cboBaud.SelectedIndex = 2
               frmSerialPortSettings.chkRTS.Checked = True
               frmSerialPortSettings.btnOK.PerformClick()
               Assert.Equal(5, CommPortNumber)
               Assert.Equal(1200, frmTerminalWindow.myCommPort.BaudRate)
               Assert.Equal(IO.Ports.Handshake.RequestToSend, frmTerminalWindow.myCommPort.Handshake)
               Assert.True(frmTerminalWindow.myCommPort.IsOpen)
               Assert.Contains("Baudrate=1200", File.ReadAllLines(UserSettings.FilePath))
           End Sub)
        OpenFromMenu(Function() frmTerminalWindow.mnuCommPort, Function() frmSerialPortSettings)
        Ui(Sub()
               frmSerialPortSettings.cboBaud.SelectedIndex = 0
               frmSerialPortSettings.btnCancel.PerformClick()
               ' Cancel must put back the index that OK saved, both on the form and in
               ' CommIndex_BaudRate.
               Assert.Equal(2, frmSerialPortSettings.cboBaud.SelectedIndex)
               Assert.Equal(2, CommIndex_BaudRate)
               ' Back to index 6, 19200, with RTS off, as the settings file started, then the port
               ' is reopened.
               CommIndex_BaudRate = 6
               CommIndex_RtsCts = 0
               SaveUserConfiguration()
               StartCommunications()
           End Sub)
    End Sub

    <Fact>
    Public Sub APortWithNoDeviceIsReportedAndTheProgramGoesOn()
        Ui(Sub()
               ' No device answers on COM9, so StartCommunications returns False and reports it in
               ' a message box, whose text the closer thread keeps. The port then goes back to
               ' COM5.
               CommPortNumber = 9
               Assert.False(StartCommunications())
               CommPortNumber = 5
               Assert.True(StartCommunications())
           End Sub)
        SyncLock Messages
            Assert.Contains("Error communicating with Device.", Messages)
        End SyncLock
    End Sub
End Class
