''' <summary>Front panel emulation against the device stand-in, and the rules it rests on.</summary>
Public Class FrontPanelTests

    Private Shared Function Panel() As String
        Return frmFrontPanel.rtbDisplayLine1.Text & "|" & frmFrontPanel.rtbDisplayLine2.Text & "|" & frmFrontPanel.rtbDisplayLine2.SelectionStart & "|" & frmFrontPanel.rtbDisplayLine2.SelectionLength & CommMode.ToString
    End Function

    ''' <summary>
    ''' A short press: mouse down straight followed by mouse up, with no ProgTimer tick between
    ''' them.
    ''' </summary>
    Private Shared Sub Press(ByVal button As Button)
        Fire(button, "OnMouseDown")
        Fire(button, "OnMouseUp")
    End Sub

    <Fact>
    Public Sub ThePanelShowsTheDeviceDisplayAndItsButtonsActOnIt()
        Dim first As String = Nothing
        Dim digit As String = Nothing
        Ui(Sub()
               ' Turning the panel on is expected to switch the mode, disable the function-key
               ' grid and rename the menu item to turn it off.
               frmTerminalWindow.mnuTurnPanelOn.PerformClick()
               Assert.Equal(CommunicationMode.FrontPanelEmulation, CommMode)
               Assert.False(frmTerminalWindow.dgFunctionKeys.Enabled)
               Assert.Equal("&Turn Panel Off", frmTerminalWindow.mnuTurnPanelOn.Text)
           End Sub)
        Assert.True(WaitFor(Function() frmFrontPanel.rtbDisplayLine2.Text.Contains("VALUE")), Panel())
        Ui(Sub()
               first = frmFrontPanel.rtbDisplayLine1.Text
               Press(frmFrontPanel.btnSelectDown)
           End Sub)
        Assert.True(WaitFor(Function() frmFrontPanel.rtbDisplayLine1.Text <> first), Panel())

        ' Program starts editing with the first digit underlined, and +/- steps that digit.
        Ui(Sub() Press(frmFrontPanel.btnProgram))
        Assert.True(WaitFor(Function() frmFrontPanel.rtbDisplayLine2.SelectionLength = 1), Panel())
        Ui(Sub()
               Assert.Equal(7, frmFrontPanel.rtbDisplayLine2.SelectionStart)
               digit = frmFrontPanel.rtbDisplayLine2.SelectedText
               Press(frmFrontPanel.btnEdit)
           End Sub)
        ' Edit steps the underlined digit by one and wraps: from "9", Val gives 9, plus 1 is 10,
        ' and Mod 10 gives "0".
        Assert.True(WaitFor(Function() frmFrontPanel.rtbDisplayLine2.SelectedText = CStr((Val(digit) + 1) Mod 10)), Panel())

        ' A long press on Program saves: the value stays after Down has gone round the screens.
        Ui(Sub()
               first = frmFrontPanel.rtbDisplayLine1.Text
               digit = frmFrontPanel.rtbDisplayLine2.Text
               ' A long press is made by firing one ProgTimer tick between mouse down and mouse
               ' up.
               Fire(frmFrontPanel.btnProgram, "OnMouseDown")
               Fire(frmFrontPanel.ProgTimer, "OnTick")
               Fire(frmFrontPanel.btnProgram, "OnMouseUp")
               Press(frmFrontPanel.btnSelectDown)
           End Sub)
        Assert.True(WaitFor(Function() frmFrontPanel.rtbDisplayLine1.Text <> first), Panel())
        Ui(Sub()
               For screen As Integer = 1 To 3
                   Press(frmFrontPanel.btnSelectDown)
               Next
           End Sub)
        Assert.True(WaitFor(Function() frmFrontPanel.rtbDisplayLine1.Text = first), Panel())
        Ui(Sub() Assert.Equal(digit, frmFrontPanel.rtbDisplayLine2.Text))

        Ui(Sub()
               ' Clicking the same menu item again turns the panel off and brings the terminal
               ' window back, the state the other tests start from.
               frmTerminalWindow.mnuTurnPanelOn.PerformClick()
               Assert.Equal(CommunicationMode.TerminalWindow, CommMode)
               Assert.False(frmFrontPanel.Visible)
               Assert.True(frmTerminalWindow.CommunicationTextbox.Visible)
               Assert.Equal("&Turn Panel On", frmTerminalWindow.mnuTurnPanelOn.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub APanelMessageFillsTheLinesLedsAndUnderlineAndAnythingElseIsDropped()
        Ui(Sub()
               ' Clears the buffer so the lines fed below, with no device involved, are parsed
               ' from a fresh start.
               FrontPanelBuffer = ""
               FrontPanelBufferCount = 0
               ' An echoed command line is dropped: nothing stays buffered and ProcessDone is set.
               ShowInFrontPanelEmulationWindow("DISPLAY" & vbCrLf)
               Assert.Equal(0, FrontPanelBufferCount)
               Assert.True(ProcessDone)

               ProcessDone = False
               ' A display message holds two 16-character lines, then digits that set the
               ' underline and the LEDs checked below. Each line is shown with a leading space.
               ShowInFrontPanelEmulationWindow("LINE ONE        LINE TWO        10001018" & vbCrLf)
               Assert.Equal(" LINE ONE        ", frmFrontPanel.rtbDisplayLine1.Text)
               Assert.Equal(" LINE TWO        ", frmFrontPanel.rtbDisplayLine2.Text)
               Assert.Equal(2, frmFrontPanel.rtbDisplayLine2.SelectionStart)
               Assert.Same(Brushes.LimeGreen, frmFrontPanel(0).Tag)
               Assert.Same(Brushes.Gray, frmFrontPanel(1).Tag)
               Assert.Same(Brushes.Red, frmFrontPanel(4).Tag)
               Assert.False(ProcessDone)

               ' Only the prompt ends the answer: it sets ProcessDone and empties the buffer.
               ShowInFrontPanelEmulationWindow(">")
               Assert.True(ProcessDone)
               Assert.Equal(0, FrontPanelBufferCount)
               Assert.Equal("", FrontPanelBuffer)

               ' A LED drawn through its cell is drawn again by index in the colour it had before.
               frmFrontPanel.DrawLED(0, Brushes.Black)
               frmFrontPanel.DrawLED(frmFrontPanel(0), Brushes.Red)
               frmFrontPanel.DrawLED(0, Brushes.Black)
               ' Reads the centre pixel of the cell's bitmap, so the assert sees the colour of the
               ' last draw, the one by index.
               Dim led As Bitmap = DirectCast(frmFrontPanel(0).Value, Bitmap)
               Assert.Equal(Color.Black.ToArgb(), led.GetPixel(led.Width \ 2, led.Height \ 2).ToArgb())
           End Sub)
    End Sub

    <Fact>
    Public Sub NoAnswerForFiveSecondsReturnsToTheTerminal()
        Ui(Sub()
               frmTerminalWindow.mnuTurnPanelOn.PerformClick()
               ' Stops the timer so only the ticks fired here count. With DispCounter at 0 and
               ' ProcessDone False, four ticks must keep the panel and the fifth must give up.
               frmFrontPanel.DispTimer.Stop()
               ProcessDone = False
               DispCounter = 0
               For second As Integer = 1 To 4
                   Fire(frmFrontPanel.DispTimer, "OnTick")
               Next
               Assert.Equal(CommunicationMode.FrontPanelEmulation, CommMode)
               Fire(frmFrontPanel.DispTimer, "OnTick")
               ' Giving up must restore the same terminal state the menu item does: the mode, a
               ' hidden panel, an enabled grid and the menu text.
               Assert.Equal(CommunicationMode.TerminalWindow, CommMode)
               Assert.False(frmFrontPanel.Visible)
               Assert.True(frmTerminalWindow.dgFunctionKeys.Enabled)
               Assert.Equal("&Turn Panel On", frmTerminalWindow.mnuTurnPanelOn.Text)
           End Sub)
    End Sub
End Class
