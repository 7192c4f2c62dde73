''' <summary>
''' Lets the user edit serial port settings kept in shared communication values. Load lists the port
''' names, Shown copies the stored values into the controls, and OK copies the controls back, saves
''' the user configuration and restarts communications. Cancel refills the controls from the stored
''' values. Both buttons hide the form rather than close it, so the same instance and its controls
''' persist between uses.
''' </summary>
Public Class frm_SerialPortSettings

    Private Sub frmSerialPortSettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        cboCommPort.Items.Clear()
        cboCommPort.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        ' Mono lists no COM names and opens "COMn" as that path in the current folder.
        cboCommPort.Items.AddRange(System.IO.Directory.GetFiles(".", "COM*").Select(Function(f) System.IO.Path.GetFileName(f)).ToArray())

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        FillCommunicationParameters()   'restore the parameters, since they were maybe overwriten by MODBUS communication
        Hide()

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        CommIndex_BaudRate = cboBaud.SelectedIndex
        CommIndex_ByteFormat = cboByteFormat.SelectedIndex

        If cboCommPort.SelectedItem IsNot Nothing AndAlso (cboCommPort.SelectedItem.ToString).StartsWith("COM") Then
            ' The number follows the three-letter prefix, so "COM12" gives Substring(3) = "12" and
            ' port 12.
            CommPortNumber = CInt((cboCommPort.SelectedItem.ToString).Substring(3))
        Else
            ' No selection, or a name without the COM prefix, stores port 0.
            CommPortNumber = 0
        End If


        CommIndex_LinefeedIn = IIf(chkRecv_AddLineFeedToCarriageReturn.Checked = True, 1, 0)
        CommIndex_LinefeedOut = IIf(chkXmit_AddLineFeedToCarriageReturn.Checked = True, 1, 0)

        CommIndex_XonXoff = IIf(chkXON_XOFF.Checked = True, 1, 0)
        CommIndex_RtsCts = IIf(chkRTS.Checked = True, 1, 0)


        ' save in local user configuation file
        SaveUserConfiguration()

        ' activate now all seeting in user configuration ..
        StartCommunications()

        Hide()

    End Sub

    Private Sub frmSerialPortSettings_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown

        ' Shown is raised only on a form's first display, so later reopenings rely on Cancel
        ' having refilled the controls.
        FillCommunicationParameters()

    End Sub

    Private Sub FillCommunicationParameters()

        Try

            ' A stored index outside the list's range throws here, which skips the remaining
            ' assignments and shows the message below.
            cboBaud.SelectedIndex = CommIndex_BaudRate
            cboByteFormat.SelectedIndex = CommIndex_ByteFormat

            cboCommPort.SelectedItem = "COM" & CommPortNumber.ToString
            ' The stored 1 or 0 converts to CheckState Checked or Unchecked.
            chkRecv_AddLineFeedToCarriageReturn.CheckState = CommIndex_LinefeedIn
            chkXmit_AddLineFeedToCarriageReturn.CheckState = CommIndex_LinefeedOut
            chkXON_XOFF.CheckState = CommIndex_XonXoff
            chkRTS.CheckState = CommIndex_RtsCts


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


End Class
