Imports System.IO

Public Class frm_TextEditor

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        If dlgOpen.ShowDialog(Me) = DialogResult.OK Then txtText.Text = File.ReadAllText(dlgOpen.FileName)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If dlgSave.ShowDialog(Me) = DialogResult.OK Then File.WriteAllText(dlgSave.FileName, txtText.Text)
    End Sub

    '*************************************************************
    'Send the text to the device line by line. SendToProcess shows the replies and sets Send_Done
    'at the prompt; each line waits for it, or about 5 seconds.
    '*************************************************************
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim OldCommMode As CommunicationMode = CommMode
        btnSend.Enabled = False
        Send_Buffer = ""
        CommMode = CommunicationMode.Textfile
        For Each line As String In txtText.Lines
            If line = "" Then Continue For
            Send_Done = False
            Call WriteToCommPort(line & vbCr)

            Dim starttime As Date = Now
            While Not Send_Done And DateDiff(DateInterval.Second, starttime, Now) < 5
                Application.DoEvents()
            End While
        Next
        CommMode = OldCommMode
        btnSend.Enabled = True
    End Sub
End Class
