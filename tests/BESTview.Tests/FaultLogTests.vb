Imports System.IO.Ports

''' <summary>The fault log and the XMODEM downloads against the device stand-in.</summary>
Public Class FaultLogTests

    ''' <summary>
    ''' Gives each test its own subfolder under the run folder and points the terminal window's
    ''' myDir at it, so the files a test finds (or, in the timeout test, the absence of files) come
    ''' only from that test's own downloads.
    ''' </summary>
    Private Shared Function Downloads(ByVal name As String) As String
        Dim folder As String = Path.Combine(TestProgram.Folder, name)
        Directory.CreateDirectory(folder)
        Ui(Sub() frmTerminalWindow.myDir.SelectedPath = folder)
        Return folder
    End Function

    ''' <summary>
    ''' The tests wait for cmdUpdate to be enabled before clicking anything, and take that as the
    ''' sign that the fault log has finished its first read of the device.
    ''' </summary>
    Private Shared Sub OpenFaultLog()
        OpenFromMenu(Function() frmTerminalWindow.mnuFaultLog, Function() frmFaultLog)
        Assert.True(WaitFor(Function() frmFaultLog.cmdUpdate.Enabled))
    End Sub

    ''' <summary>
    ''' Called after every download and after the cancelled transfer, so a transfer that leaves the
    ''' handshake or DiscardNull changed fails in the test that caused it.
    ''' </summary>
    Private Shared Sub AssertPortRestored()
        Assert.Equal(ConfiguredHandshake, frmTerminalWindow.myCommPort.Handshake)
        Assert.True(frmTerminalWindow.myCommPort.DiscardNull)
    End Sub

    <Fact>
    Public Sub TheFaultLogListsShowsTriggersDownloadsAndClearsRecords()
        Dim folder As String = Downloads("faultlog")
        OpenFaultLog()
        Ui(Sub()
               With frmFaultLog
                   ' A trigger adds a record at the end of the list. Its first three characters
                   ' are its number, e.g. "998" from "998 00:00:00.000 01/01/26,NONE", and that
                   ' number names the detail heading and the files below.
                   .cmdTrigger.PerformClick()
                   Dim record As String = .lstViewFaults.Items(.lstViewFaults.Items.Count - 1).ToString
                   Assert.EndsWith(",TRIGGER", record)

                   .lstViewFaults.SelectedIndex = .lstViewFaults.Items.Count - 1
                   Fire(.lstViewFaults, "OnMouseUp")
                   Assert.Contains("FAULT RECORD " & record.Substring(0, 3), .lblFaultDetails.Text)

                   .cboMode.SelectedIndex = 1
                   ' Picks the newest record in the download list, then fires the mouse-up that a
                   ' person's click would end with.
                   .lstDownloadFaults.SetSelected(.lstDownloadFaults.Items.Count - 1, True)
                   Fire(.lstDownloadFaults, "OnMouseUp")
                   .chkAscii.Checked = True
                   .chkBinary.Checked = True
                   .cmdDownload.PerformClick()
                   ' With ASCII and binary both checked, one record yields four files:
                   ' FLTnnnA.CFG, FLTnnnB.CFG, FLTnnnA.DAT and FLTnnnB.DAT.
                   Dim name As String = Path.Combine(folder, "FLT" & record.Substring(0, 3))
                   Assert.StartsWith("RELAY STAND-IN," & record.Substring(0, 3), File.ReadAllText(name & "A.CFG"))
                   Assert.Contains("BINARY", File.ReadAllText(name & "B.CFG"))
                   Assert.Equal(32, File.ReadAllLines(name & "A.DAT").Length)
                   ' 32 samples of a number, a time, three currents and a digital word: no padding left.
                   Assert.Equal(32 * 16, File.ReadAllBytes(name & "B.DAT").Length)
                   AssertPortRestored()

                   ' After Clear, the list holds only the placeholder line.
                   .cmdClear.PerformClick()
                   Assert.Equal({"NO ENTRIES"}, .lstViewFaults.Items.Cast(Of String).ToArray())
                   .cmdExit.PerformClick()
               End With
           End Sub)
        ' Exit is expected to hide the window and put the program back in terminal mode.
        Assert.True(WaitFor(Function() Not frmFaultLog.Visible))
        Ui(Sub() Assert.Equal(CommunicationMode.TerminalWindow, CommMode))
    End Sub

    <Fact>
    Public Sub ARequestWithNoDownloadReplyTimesOutAndCancelsTheRemainingFiles()
        Dim folder As String = Downloads("timeout")
        OpenFaultLog()
        ' Messages is also filled by the background thread that closes message boxes, so it is
        ' cleared and read only under its lock.
        SyncLock Messages
            Messages.Clear()
        End SyncLock
        Ui(Sub()
               With frmFaultLog
                   .cboMode.SelectedIndex = 1
                   ' This entry exists only in the list, so the test expects its download request
                   ' to get no reply.
                   .lstDownloadFaults.Items.Add("998 00:00:00.000 01/01/26,NONE")
                   .lstDownloadFaults.SetSelected(.lstDownloadFaults.Items.Count - 1, True)
                   Fire(.lstDownloadFaults, "OnMouseUp")
                   .chkAscii.Checked = True
                   .chkBinary.Checked = True
                   .cmdDownload.PerformClick()
                   AssertPortRestored()
                   .cmdExit.PerformClick()
               End With
           End Sub)
        SyncLock Messages
            ' One message and an empty folder show that after the first timeout neither the ASCII
            ' nor the binary files were written.
            Assert.Equal({"A timeout has occurred.  Download will be cancelled!"}, Messages.ToArray())
        End SyncLock
        Assert.Empty(Directory.GetFiles(folder))
    End Sub

    <Fact>
    Public Sub TheXmodemWindowReceivesAFileTheDeviceSends()
        Dim folder As String = Downloads("xmodem")
        Dim record As String = Nothing
        Ui(Sub()
               frmTerminalWindow.CommunicationTextbox.Clear()
               Type("TRIGGER=Y;FLOG" & vbCr)
           End Sub)
        ' Waits for a record line ending ",TRIGGER" followed by the prompt, so the answer is
        ' complete before the last record number is taken from it.
        Assert.True(WaitFor(Function() Text.RegularExpressions.Regex.IsMatch(Terminal(), "\d{3} [^\r]*,TRIGGER\r\n>")))
        Ui(Sub()
               record = Text.RegularExpressions.Regex.Matches(Terminal(), "(\d{3}) [^\r]*,TRIGGER").Cast(Of Text.RegularExpressions.Match).Last().Groups(1).Value
               ' The typed file name asks the device for that file; the test waits for its
               ' DOWNLOAD line before opening the XMODEM window.
               Type("FLT" & record & "B.DAT" & vbCr)
           End Sub)
        Assert.True(WaitFor(Function() Terminal().Contains("DOWNLOAD FLT" & record & "B.DAT")))

        OpenFromMenu(Function() frmTerminalWindow.mnuXmodemDownload, Function() frmXmodemDownload)
        Ui(Sub()
               ' The XMODEM window is expected to start in the folder that Downloads set on myDir.
               Assert.Equal(folder, frmXmodemDownload.lblDirectory.Text)
               frmXmodemDownload.txtFilename.Text = "fault.dat"
           End Sub)
        ' Start runs the transfer while the window stays up, so it is clicked through BeginUi and
        ' the test waits up to 20 seconds for the window to close.
        BeginUi(Sub() frmXmodemDownload.cmdStart.PerformClick())
        Assert.True(WaitFor(Function() Not frmXmodemDownload.Visible, 20))
        ' The received file must have the same 512 bytes as the binary file in the fault-log test.
        Assert.Equal(32 * 16, File.ReadAllBytes(Path.Combine(folder, "fault.dat")).Length)
        Ui(AddressOf AssertPortRestored)

        ' Reopening the port cancels a running transfer before it closes the port.
        SyncLock Messages
            Messages.Clear()
        End SyncLock
        Ui(Sub()
               ' The receive starts in the background and, 10 ms later, still on the UI thread,
               ' StartCommunications reopens the port under it.
               StartReceivingFileAsync(Path.Combine(folder, "cancelled.dat"))
               Threading.Thread.Sleep(10)
               StartCommunications()
           End Sub)
        ' The message comes from the ended transfer, so the test first waits for it to be no
        ' longer busy.
        Assert.True(WaitFor(Function() Not XModemTaskBusy))
        Assert.True(WaitFor(Function() Messages.Count > 0))
        SyncLock Messages
            Assert.Equal({"Cancelled -- user requested"}, Messages.ToArray())
        End SyncLock
        Ui(Sub()
               Assert.True(frmTerminalWindow.myCommPort.IsOpen)
               AssertPortRestored()
               Type(vbCr)
           End Sub)
        ' The device takes what the receiver sent it for a command it does not know.
        Assert.True(WaitFor(Function() Terminal().EndsWith(vbLf & "?")), Terminal())
    End Sub
End Class
