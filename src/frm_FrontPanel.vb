Public Class frm_FrontPanel
    Default Friend ReadOnly Property LedCell(ByVal Index As Integer) As DataGridViewCell
        Get
            Dim xLocation As Integer
            Dim yLocation As Integer
            ' Cells are numbered row by row; with 5 columns, index 3 maps to row 0, column 3 and
            ' index 7 to row 1, column 2.
            yLocation = (Index \ dgLED.Columns.Count)
            xLocation = (Index Mod dgLED.Columns.Count)
            Return dgLED.Rows(yLocation).Cells(xLocation)
        End Get
    End Property

    Friend Sub DrawLED(ByVal index As Integer, ByVal color As Brush)
        ' Tag holds the brush last drawn and is compared by reference, so passing the same shared
        ' brush again skips the redraw, while a new brush of the same colour redraws.
        Try
            'Only redraw when the LED should change state
            If dgLED.Rows(0).Cells(index).Tag Is Nothing OrElse dgLED.Rows(0).Cells(index).Tag IsNot color Then
                Dim OldBMP As Image = TryCast(dgLED.Rows(0).Cells(index).Value, Image)
                dgLED.Rows(0).Cells(index).Value = Nothing 'Clear the bitmap before drawing
                Dim BMP As Bitmap
                Dim GR As Graphics
                Dim LED_Size As Integer
                ' The LED is drawn 3 pixels smaller than the row height so it fits inside the
                ' cell; a 25-pixel row gives a 22-pixel circle.
                LED_Size = dgLED.Rows(0).Height - 3
                BMP = New Bitmap(LED_Size, LED_Size)
                GR = Graphics.FromImage(BMP)


                GR.FillEllipse(color, 0, 0, LED_Size, LED_Size)  'Draws The LED
                GR.Dispose()


                dgLED.Rows(0).Cells(index).Value = BMP
                dgLED.Rows(0).Cells(index).Tag = color
                If OldBMP IsNot Nothing Then OldBMP.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This overload never reads Tag, so it always redraws; it sets Tag, so a later index-based
    ''' call compares with the brush now shown.
    ''' </summary>
    Friend Sub DrawLED(ByVal dgCell As DataGridViewCell, ByVal color As Brush)
        Dim OldBMP As Image = TryCast(dgCell.Value, Image)
        dgCell.Value = Nothing
        Dim BMP As Bitmap
        Dim GR As Graphics
        Dim LED_Size As Integer
        LED_Size = dgLED.Rows(0).Height - 3
        BMP = New Bitmap(LED_Size, LED_Size)
        GR = Graphics.FromImage(BMP)


        GR.FillEllipse(color, 0, 0, LED_Size, LED_Size)  'Draws The LED
        GR.Dispose()


        dgCell.Value = BMP
        dgCell.Tag = color
        If OldBMP IsNot Nothing Then OldBMP.Dispose()
    End Sub

    Private Sub ProgTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgTimer.Tick
        ' ProgTimer disables itself, so it fires at most once per press, 2000 ms after it starts;
        ' the blue image shows that releasing now will save.
        FrontPanelTimerExpired = True
        ProgTimer.Enabled = False
        btnProgram.ImageKey = "Button_Program_Blue"
    End Sub

    Private Sub DispTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DispTimer.Tick
        ' Each tick adds 1000 ms; five ticks while ProcessDone stays False reach 5000 and report a
        ' timeout.
        DispCounter = DispCounter + DispTimer.Interval
        If DispCounter >= 5000 Then
            DispCounter = 0
            ' Setting ProcessDone lets the next tick send a fresh display poll after a timeout.
            ProcessDone = True
            TimeoutExceptionOccurred(New Exception("Device Timed out."))
        Else
            ' A new poll is sent only in front panel emulation and only when no earlier poll is
            ' still pending.
            If CommMode = CommunicationMode.FrontPanelEmulation And ProcessDone = True Then
                WritePanelCommand(FrontPanelCommand_DISPLAY)
                DispCounter = 0
                ProcessDone = False
            End If

        End If
    End Sub

    Public Sub New()
        InitializeComponent()

        ' This call is required by the designer.

        ' Add any initialization after the InitializeComponent() call.
        Try
            Dim i As Integer
            ' DrawLED uses Rows(0), so this row must exist first.
            dgLED.Rows.Add()
            For i = 0 To dgLED.Columns.Count - 1
                Me.DrawLED(i, Brushes.Black)  'Draw the LED's
            Next
        Catch ex As Exception
            MessageBox.Show(ex.StackTrace)
        End Try
    End Sub

    Private Sub frmFrontPanel_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        DispTimer.Enabled = False
        ProgTimer.Enabled = False
    End Sub

    Private Sub btnProgram_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnProgram.MouseDown
        CommMode = CommunicationMode.FrontPanelEmulation  'Just make sure that the mode is set.
        ' The flag is cleared before the timer starts so an earlier long press cannot turn this
        ' press into a save.
        FrontPanelTimerExpired = False  'Reset the flag for now
        ProgTimer.Enabled = True
    End Sub

    Private Sub btnProgram_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnProgram.MouseUp
        ' The timer is stopped before the flag is read so no tick can change it in between.
        ProgTimer.Enabled = False
        If FrontPanelTimerExpired = True Then
            'Expires then we save
            WritePanelCommand(FrontPanelCommand_SAVE)
            ' Every panel command is followed by a display request to refresh the shown lines.
            WritePanelCommand(FrontPanelCommand_DISPLAY)
        Else
            'Doesn't expire we program
            WritePanelCommand(FrontPanelCommand_PROG)
            WritePanelCommand(FrontPanelCommand_DISPLAY)
        End If
        btnProgram.ImageKey = "Button_Program_Regular"
        frmTerminalWindow.Focus()
    End Sub

    Private Sub btnEdit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEdit.MouseDown
        CommMode = CommunicationMode.FrontPanelEmulation  'Just make sure that the mode is set.
        WritePanelCommand(FrontPanelCommand_PLUSMINUS)
    End Sub

    Private Sub btnEdit_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEdit.MouseUp
        WritePanelCommand(FrontPanelCommand_DISPLAY)
        frmTerminalWindow.Focus()
    End Sub

    Private Sub btnSelectRight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSelectRight.MouseDown
        CommMode = CommunicationMode.FrontPanelEmulation  'Just make sure that the mode is set.
        WritePanelCommand(FrontPanelCommand_RIGHT)
    End Sub

    Private Sub btnSelectRight_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSelectRight.MouseUp
        WritePanelCommand(FrontPanelCommand_DISPLAY)
        frmTerminalWindow.Focus()
    End Sub

    Private Sub btnSelectDown_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSelectDown.MouseDown
        CommMode = CommunicationMode.FrontPanelEmulation  'Just make sure that the mode is set.
        WritePanelCommand(FrontPanelCommand_DOWN)
    End Sub

    Private Sub btnSelectDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSelectDown.MouseUp
        WritePanelCommand(FrontPanelCommand_DISPLAY)
        frmTerminalWindow.Focus()
    End Sub

    Private Sub btnReset_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnReset.MouseDown
        CommMode = CommunicationMode.FrontPanelEmulation  'Just make sure that the mode is set.
        WritePanelCommand(FrontPanelCommand_RESET)
    End Sub

    Private Sub btnReset_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnReset.MouseUp
        WritePanelCommand(FrontPanelCommand_DISPLAY)
        frmTerminalWindow.Focus()
    End Sub

    Private Sub frm_FrontPanel_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        'when hiding the front panel, stop the display timer.
        'When showing the front panel, start the display timer.
        DispTimer.Enabled = Me.Visible
    End Sub
End Class
