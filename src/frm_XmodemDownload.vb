''' <summary>
''' Lets the user choose a folder and filename, then starts an asynchronous XModem receive. The
''' click handler waits in a sleep-and-DoEvents loop until XModemTaskBusy is false, while each
''' tmrDownload Tick shows the bytes received, the elapsed seconds and the status. The timer's Tag
''' holds the start time. Cancel calls CancelFileTransfer, waits on the same flag, then hides the
''' form.
''' </summary>
Public Class frm_XmodemDownload
    Private Sub cmdDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDir.Click
        frmTerminalWindow.myDir.ShowDialog()
        lblDirectory.Text = frmTerminalWindow.myDir.SelectedPath
    End Sub

    Private Sub BE1_Xmdm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.cmdStart.Enabled = True
        Me.lblDirectory.Text = frmTerminalWindow.myDir.SelectedPath
        Me.lblBytes.Text = "0"
        Me.lblSeconds.Text = "0"
        Me.lblStatus.Text = "Waiting to start Receiving..."
    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        cmdStart.Enabled = False
        lblBytes.Text = ""
        lblSeconds.Text = ""
        lblStatus.Text = "Waiting on Device..."
        tmrDownload.Stop()

        Dim destFileName As String = IO.Path.Combine(lblDirectory.Text, txtFilename.Text)

        ' Each Tick measures elapsed seconds from this Tag; e.g. a start at 10:00:00 and a tick at
        ' 10:00:07 shows 7.
        tmrDownload.Tag = Now()
        tmrDownload.Start()
        Call StartReceivingFileAsync(destFileName)

        ' DoEvents keeps Tick and Cancel events processing while this handler waits, so the form
        ' hides only after the transfer stops.
        While XModemTaskBusy
            Threading.Thread.Sleep(50)  ' give up cpu to other threads...
            Application.DoEvents()
        End While

        tmrDownload.Stop()
        Me.Hide()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        cmdCancel.Enabled = False

        Call CancelFileTransfer(Me.tmrDownload)

        While XModemTaskBusy
            Threading.Thread.Sleep(50)  ' give up cpu to other threads...
            Application.DoEvents()
        End While


        ' Re-enabling both buttons lets the hidden form be shown and used again.
        cmdStart.Enabled = True
        cmdCancel.Enabled = True
        Me.Hide()
    End Sub

    Private Sub tmrDownload_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDownload.Tick
        lblBytes.Text = frmTerminalWindow.myXModem.TotalUserDataBytesReceived.ToString

        lblStatus.Text = "Receiving..."
        ' CDate turns the Tag back into a date, and DateDiff counts the whole-second boundaries
        ' crossed since the start.
        lblSeconds.Text = (DateDiff(DateInterval.Second, CDate(tmrDownload.Tag), Now())).ToString
        If XmodemTaskCancelled = True Then
            lblStatus.Text = "Cancelling...."
        End If
    End Sub
End Class
