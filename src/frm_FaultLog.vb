' Lets the user list fault records held by a device reached through the comm port, view one
' record's details, clear or trigger records, and download chosen records' .CFG and .DAT files to
' a local folder. Every device request follows the same sequence. The form clears FLOG_Buffer,
' sets FLOG_Done to False, picks a FLOG_Destination, switches CommMode to FaultLogWindow and
' writes a command. It then pumps messages until FLOG_Done turns True or a timeout passes. The
' comm mode in force when the form was shown is saved in OldCommMode and restored after most
' requests and on exit. Two list boxes share one spot on the form, and the mode combo decides
' which of them is visible.
Imports System.Threading
Imports System.IO
Public Class frm_FaultLog
    ''' <summary>
    ''' Captured in the Shown handler, so a later request or exit can hand the port back to whatever
    ''' mode it was in before the form opened.
    ''' </summary>
    Dim OldCommMode As CommunicationMode
    ''' <summary>
    ''' Full local path of the file currently being received, built in DownloadComtrade and passed
    ''' to the XModem receive.
    ''' </summary>
    Dim TransferFilename As String

    Private Sub frmFaultLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Placing the view list exactly over the download list lets ShowDownloadOptions swap them
        ' in place by toggling visibility.
        lstViewFaults.Location = lstDownloadFaults.Location
        lstViewFaults.Size = lstDownloadFaults.Size
        cboMode.SelectedIndex = 0 'View Fault List
        ' Starts True so a click on the view list is accepted before any request has been made,
        ' since that handler ignores clicks while a reply is pending.
        FLOG_Done = True
    End Sub
    Private Sub cmdDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDirectory.Click
        frmTerminalWindow.myDir.ShowDialog()
        'change directory
        lblDirectory.Text = frmTerminalWindow.myDir.SelectedPath

    End Sub
    Private Sub cboMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.Click
        Call SetupForm()
    End Sub
    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        'changes the mode
        If cboMode.SelectedIndex = 0 Then
            ' Index 0 is the view mode, and any other index shows the download list and its
            ' options.
            ShowDownloadOptions = False
        Else
            ShowDownloadOptions = True
        End If
    End Sub
    Private Sub chkAscii_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAscii.Click
        ' The two check boxes back each other up, so unchecking one checks the other and at least
        ' one format stays selected.
        If chkAscii.Checked = False Then chkBinary.Checked = True
    End Sub
    Private Sub chkBinary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBinary.Click
        If chkBinary.Checked = False Then chkAscii.Checked = True
    End Sub
    Private Sub cmdAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAll.Click
        Dim i As Integer
        ' The caption doubles as the toggle state: "All" selects every item and enables Download,
        ' and "None" clears the selection and disables it.
        If cmdAll.Text = "All" Then
            'select all faults
            For i = 0 To lstDownloadFaults.Items.Count - 1
                lstDownloadFaults.SetSelected(i, True)
            Next
            cmdDownload.Enabled = True
            cmdAll.Text = "None"
        Else
            'deselect all faults
            For i = 0 To lstDownloadFaults.Items.Count - 1
                lstDownloadFaults.SetSelected(i, False)
            Next
            cmdDownload.Enabled = False
            cmdAll.Text = "All"
        End If
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        cmdExit.Enabled = False
        ' The timer is passed in so the cancel can stop it. The loop then sleeps and pumps
        ' messages until the transfer task reports it is no longer busy, so the port is not
        ' switched back while a transfer is still running.
        CancelFileTransfer(tmrDownload)
        While XModemTaskBusy
            Thread.Sleep(50)
            Application.DoEvents()
        End While
        cmdExit.Enabled = True
        ' Restores the mode saved when the form was shown before hiding.
        CommMode = OldCommMode
        Me.Hide()
    End Sub
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        'disable buttons
        cmdDownload.Enabled = False
        cmdUpdate.Enabled = False
        cmdClear.Enabled = False
        cmdTrigger.Enabled = False
        cmdAll.Enabled = False

        'clear fault buffer
        FLOG_Buffer = ""
        FLOG_Done = False
        FLOG_Destination = FaultLogDestination.Dump 'set varialbe in modGlobal
        CommMode = CommunicationMode.FaultLogWindow

        'Clear message sent to Server
        Call WriteToCommPort(Daddress & "FLOG=0" & vbCr)

        'wait for response from server
        Dim starttime As Date = Now
        ' Waits for up to about five seconds for the reply to set FLOG_Done. If it never arrives,
        ' the loop ends anyway and the list refresh below still runs.
        While Not FLOG_Done And DateDiff(DateInterval.Second, starttime, Now) < 5
            Application.DoEvents()
        End While

        'overwrite old fault buffer
        Call cmdUpdate_Click(sender, e)

        CommMode = OldCommMode
    End Sub
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        'This looks at the faults selected by the user and downloads them
        Dim i As Integer
        ' Reset before the loop so a cancel from an earlier download does not stop this one at
        ' once.
        XmodemTaskCancelled = False
        lblMessage.Text = "Downloading:"

        pnlDownload.Enabled = False

        lstDownloadFaults.Enabled = False
        cmdUpdate.Visible = False
        cmdClear.Visible = False
        cmdTrigger.Visible = False
        cboMode.Visible = False
        pnlDownloadStatus.Visible = True
        cmdDirectory.Enabled = False

        ' For each selected record, up to four files are fetched, with the .CFG before the .DAT
        ' for each checked format. The cancel flag is checked before every file so a cancel stops
        ' the whole batch.
        For i = 0 To lstDownloadFaults.SelectedItems.Count - 1

            Dim SourceFilename As String

            'clear download status label

            lblSeconds.Text = ""
            lblBytes.Text = ""
            lblStatus.Text = ""

            If chkAscii.Checked = True Then

                If XmodemTaskCancelled = True Then Exit For
                ' The record number is the first three characters of the list item, so an item
                ' "007 ..." gives "FLT007A.CFG". An item shorter than three characters makes
                ' Substring throw.
                SourceFilename = "FLT" & lstDownloadFaults.SelectedItems.Item(i).ToString.Substring(0, 3) & "A.CFG"
                lblFilename.Text = SourceFilename
                Call DownloadComtrade(SourceFilename)

                If XmodemTaskCancelled = True Then Exit For
                SourceFilename = "FLT" & lstDownloadFaults.SelectedItems.Item(i).ToString.Substring(0, 3) & "A.DAT"
                lblFilename.Text = SourceFilename
                Call DownloadComtrade(SourceFilename)
            End If

            If chkBinary.Checked = True Then

                If XmodemTaskCancelled = True Then Exit For
                SourceFilename = "FLT" & lstDownloadFaults.SelectedItems.Item(i).ToString.Substring(0, 3) & "B.CFG"
                lblFilename.Text = SourceFilename
                Call DownloadComtrade(SourceFilename)

                If XmodemTaskCancelled = True Then Exit For
                SourceFilename = "FLT" & lstDownloadFaults.SelectedItems.Item(i).ToString.Substring(0, 3) & "B.DAT"
                lblFilename.Text = SourceFilename
                Call DownloadComtrade(SourceFilename)
            End If

        Next

        'switch back to download list

        lblMessage.Text = "Select Fault Records to:"
        pnlDownload.Enabled = True


        lstDownloadFaults.Enabled = True
        cmdUpdate.Visible = True
        cmdClear.Visible = True
        cmdTrigger.Visible = True
        cboMode.Visible = True
        pnlDownloadStatus.Visible = False
        cmdDirectory.Enabled = True
        ' Makes sure the progress timer is off once the batch ends, including after an early Exit
        ' For.
        tmrDownload.Enabled = False
    End Sub
    Private Sub cmdTrigger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrigger.Click
        'same
        cmdDownload.Enabled = False
        cmdUpdate.Enabled = False
        cmdClear.Enabled = False
        cmdTrigger.Enabled = False
        cmdAll.Enabled = False
        'clear fault buffer
        FLOG_Buffer = ""
        FLOG_Done = False
        FLOG_Destination = FaultLogDestination.Dump 'set varialbe in modGlobal
        CommMode = CommunicationMode.FaultLogWindow


        ' Same request-and-wait sequence as Clear, but asks the device to record a new fault, then
        ' refreshes the list.
        Call WriteToCommPort(Daddress & "TRIGGER=Y" & vbCr)

        'wait for result from server
        Dim starttime As Date = Now
        While Not FLOG_Done And DateDiff(DateInterval.Second, starttime, Now) < 5
            Application.DoEvents()
        End While

        'overwrite old fault buffer
        Call cmdUpdate_Click(sender, e)
        CommMode = OldCommMode
    End Sub
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        'disable buttons
        cmdDownload.Enabled = False
        cmdUpdate.Enabled = False
        cmdClear.Enabled = False
        cmdTrigger.Enabled = False
        cmdAll.Enabled = False
        cmdAll.Text = "All"
        lblFaultDetails.Text = ""

        ' Both lists are emptied first, and with the ViewAndDownloadListBoxes destination the
        ' reply is expected to refill them both.
        lstDownloadFaults.Items.Clear()
        lstViewFaults.Items.Clear()

        FLOG_Buffer = ""
        FLOG_Done = False
        FLOG_Destination = FaultLogDestination.ViewAndDownloadListBoxes
        CommMode = CommunicationMode.FaultLogWindow


        'update device fault list
        Call WriteToCommPort(Daddress & "FLOG" & vbCr)

        'wait for result from server
        Dim starttime As Date = Now
        ' Buttons stay disabled for the whole wait, so no second request can overlap this one
        ' while messages are pumped.
        While Not FLOG_Done And DateDiff(DateInterval.Second, starttime, Now) < 5
            Application.DoEvents()
        End While
        CommMode = OldCommMode
        cmdUpdate.Enabled = True
        cmdClear.Enabled = True
        cmdTrigger.Enabled = True
        cmdAll.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on Shown and on each click of the mode combo, resetting the caption, folder label and,
    ''' in view mode, the download selection.
    ''' </summary>
    Private Sub SetupForm()
        'Show the controls
        lblMessage.Text = "Select Fault Records to:"
        lblDirectory.Text = frmTerminalWindow.myDir.SelectedPath
        cmdAll.Text = "All"
        If cboMode.SelectedIndex = 0 Then
            lstDownloadFaults.ClearSelected()
            ShowDownloadOptions = False
        ElseIf cboMode.SelectedIndex = 1 Then
            ShowDownloadOptions = True
            'Clear our status information
            lblStatus.Text = ""
            lblSeconds.Text = ""
            lblBytes.Text = ""
        End If
    End Sub

    Private WriteOnly Property ShowDownloadOptions() As Boolean
        'enables and disables faults selection to be downloaded
        'also enables and disables dowlnoad only create
        Set(ByVal value As Boolean)
            ' Only one list is ever visible. The download panel and folder button follow the
            ' download list, and the details label is cleared on each switch.
            lstDownloadFaults.Visible = value
            pnlDownload.Enabled = lstDownloadFaults.Visible
            cmdDirectory.Enabled = lstDownloadFaults.Visible

            lstViewFaults.Visible = Not lstDownloadFaults.Visible
            lblFaultDetails.Text = ""
        End Set
    End Property
    Private Sub lstViewFaults_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstViewFaults.MouseUp

        ' A click is ignored while any request is still waiting for its reply, and also when
        ' nothing is selected.
        If FLOG_Done Then
            If lstViewFaults.SelectedIndex = -1 Then Exit Sub


            cmdUpdate.Enabled = False
            cmdClear.Enabled = False
            cmdTrigger.Enabled = False
            FLOG_Buffer = ""

            'request fault information
            FLOG_Done = False
            lblFaultDetails.Text = ""
            FLOG_Destination = FaultLogDestination.DetailsListbox 'set varialbe in modGlobal
            CommMode = CommunicationMode.FaultLogWindow
            ' Asks for one record by appending its three-character number to the FLOG command,
            ' with the reply directed to the details area.
            Call WriteToCommPort(Daddress & "FLOG" & lstViewFaults.SelectedItem.ToString.Substring(0, 3) & vbCr)

            'wait for result from server
            Dim starttime As Date = Now
            While Not FLOG_Done And DateDiff(DateInterval.Second, starttime, Now) < 5
                Application.DoEvents()
            End While
            CommMode = OldCommMode
            cmdUpdate.Enabled = True
            cmdClear.Enabled = True
            cmdTrigger.Enabled = True
        End If

    End Sub
    Private Sub lstDownloadFaults_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstDownloadFaults.MouseUp
        If lstDownloadFaults.SelectedItems.Count > 0 Then
            ' Keeps the All/None caption in step with manual selection. For example, with three
            ' items all selected it shows "None", and with two of three it shows "All".
            If lstDownloadFaults.SelectedItems.Count = lstDownloadFaults.Items.Count Then
                cmdAll.Text = "None"
            Else
                cmdAll.Text = "All"
            End If
            cmdDownload.Enabled = True
        Else
            cmdDownload.Enabled = False
        End If
    End Sub

    Private Sub frmFaultLog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        lblDirectory.Text = frmTerminalWindow.myDir.SelectedPath
        ' Saved before the first request so that later requests and Exit restore this mode rather
        ' than the fault-log mode.
        OldCommMode = CommMode
        cboMode.SelectedIndex = 0
        Call SetupForm()
        ' Fetches the fault list automatically each time the form is shown.
        Call cmdUpdate_Click(sender, e)

    End Sub


    ''' <summary>
    ''' Downloads one named file from the device into the folder shown in lblDirectory. A skipped
    ''' overwrite or a timeout returns early, and the batch loop then moves on to the next file.
    ''' </summary>
    Private Sub DownloadComtrade(ByVal DLFilename As String)
        'This subroutine is used to download a comtrade file at an address.

        'Specify where we will store our incoming data file from the server
        TransferFilename = Path.Combine(lblDirectory.Text, DLFilename)
        lblBytes.Text = ""
        lblSeconds.Text = ""
        lblStatus.Text = "Waiting on Device..."

        tmrDownload.Stop()

        'Check to see if file already exists
        If Not chkOverwrite.Checked And My.Computer.FileSystem.FileExists(TransferFilename) AndAlso MsgBox("The destination file: " + DLFilename + " already exists. Do you wish to overwrite the file?", _
                MsgBoxStyle.YesNo, "Overwrite Download File?") = MsgBoxResult.No Then

            Exit Sub

        End If

        'clear fault buffer
        FLOG_Buffer = ""
        FLOG_Done = False
        FLOG_Destination = FaultLogDestination.Dump 'set varialbe in modGlobal
        CommMode = CommunicationMode.FaultLogWindow
        ' Cleared so that only text received after this request can satisfy the "DOWNLOAD" check
        ' below.
        FLOG_Dump = ""
        'Ask the server to start sending the file. First send a few
        'extra Enters since sometimes it misses one.
        For i As Integer = 1 To 10
            Call WriteToCommPort(vbCr)
            Application.DoEvents()
        Next
        Call WriteToCommPort(Daddress & DLFilename & vbCr)

        'wait for the server to respond

        Dim starttime As Date = Now

        ' Polls for up to fifteen seconds until the received text contains "DOWNLOAD" in any
        ' letter case, showing the elapsed seconds as it waits.
        While Not FLOG_Dump.ToUpper.Contains("DOWNLOAD") And DateDiff(DateInterval.Second, starttime, Now) < 15
            lblSeconds.Text = DateDiff(DateInterval.Second, starttime, Now).ToString

            Application.DoEvents()
        End While

        If FLOG_Dump.ToUpper.Contains("DOWNLOAD") = False Then
            CancelFileTransfer(tmrDownload)
            MessageBox.Show("A timeout has occurred.  Download will be cancelled!")
            Exit Sub
        Else
            ' The start time is stored in the timer's Tag, and each tick reads it back to show the
            ' elapsed seconds.
            tmrDownload.Tag = Now

        End If


        tmrDownload.Start()
        'Start receiving the file
        StartReceivingFileAsync(TransferFilename)

        ' Blocks this method, while still pumping messages, until the asynchronous receive
        ' finishes or is cancelled, so the files are fetched one at a time.
        While XModemTaskBusy
            System.Threading.Thread.Sleep(50)
            Application.DoEvents()
        End While


        tmrDownload.Stop()

        ' Leaves the port in fault-log mode between files. The saved mode is restored by Exit or
        ' by the later requests.
        CommMode = CommunicationMode.FaultLogWindow

    End Sub


    Private Sub tmrDownload_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDownload.Tick

        ' Each tick reports the byte count from the terminal window's XModem object and the
        ' seconds since the start time stored in Tag.
        lblBytes.Text = frmTerminalWindow.myXModem.TotalUserDataBytesReceived.ToString
        lblStatus.Text = "Receiving..."
        lblSeconds.Text = DateDiff(DateInterval.Second, CDate(tmrDownload.Tag), Now).ToString

        If XmodemTaskCancelled Then
            lblStatus.Text = "Cancelling...."
        End If

    End Sub

End Class
