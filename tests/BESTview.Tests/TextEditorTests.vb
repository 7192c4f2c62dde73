''' <summary>The text editor sends a text file to the device stand-in line by line.</summary>
Public Class TextEditorTests

    <Fact>
    Public Sub ATextIsSentLineByLineAndTheRepliesAreShownInTheTerminal()
        Dim commands As String = Path.Combine(Folder, "commands.txt")
        ' The blank line between the two commands adds nothing to the expected terminal text
        ' below.
        File.WriteAllText(commands, "TRIGGER=Y" & vbCrLf & vbCrLf & "FLOG" & vbCrLf)
        Ui(Sub()
               frmTerminalWindow.mnuTextEditor.PerformClick()
               Assert.True(frmTextEditor.Visible)
               frmTerminalWindow.CommunicationTextbox.Clear()
               frmTextEditor.txtText.Text = File.ReadAllText(commands)
               frmTextEditor.btnSend.PerformClick()
               ' Expected output: the first command, a prompt, FLOG, then lines that each start
               ' with three digits, the last ending in ",TRIGGER", and a closing prompt.
               Assert.Matches("^TRIGGER=Y\r\n>FLOG\r\n(\d{3} [^\r]*\r\n)*\d{3} [^\r]*,TRIGGER\r\n>$", Terminal())
               Assert.Equal(CommunicationMode.TerminalWindow, CommMode)
               frmTextEditor.Hide()
           End Sub)
    End Sub

    <Fact>
    Public Sub SendToProcessShowsEachLineAndEndsAtThePromptWithoutKeepingIt()
        Ui(Sub()
               frmTerminalWindow.CommunicationTextbox.Clear()
               ' Both are reset so the assertions reflect only this call.
               Send_Buffer = ""
               Send_Done = False
               ' "AB" comes after the last line break and stays in Send_Buffer, so the terminal
               ' shows only "OK", a line break and the prompt.
               SendToProcess("OK" & vbCrLf & "AB>")
               Assert.True(Send_Done)
               Assert.Equal("AB", Send_Buffer)
               Assert.Equal("OK" & vbCrLf & ">", Terminal())
           End Sub)
    End Sub
End Class
