' Global form references and serial-link state for a terminal program that talks to a device over
' a serial port. It loads and saves user settings as indexes into lookup arrays, and sends
' outgoing text through WriteToCommPort. Incoming text is parsed, by the active mode, for the
' terminal, the fault log, the front-panel display or a command buffer. StartCommunications
' returns the UI to terminal mode and reopens the port from the indexed settings.
' StartReceivingFileAsync runs an XModem receive on a background task while XModemTaskBusy is set,
' and CancelFileTransfer or StartCommunications restore the port's handshake afterwards. The Comm*
' lookup arrays and frmTerminalWindow must exist before ReadUserConfiguration runs.
Imports Xmodem
Imports System.IO
Imports System.IO.Ports
Imports Basler.ConfigSettings


Public Module modGlobal

    Public frmAbout As frm_About
    Public frmFunctionKeys As frm_FunctionKeys
    Public frmTextEditor As frm_TextEditor
    Public frmFaultLog As frm_FaultLog
    Public frmFrontPanel As frm_FrontPanel
    Public frmTerminalWindow As frm_TerminalWindow
    Public frmXmodemDownload As frm_XmodemDownload
    Public frmSerialPortSettings As frm_SerialPortSettings
    Public frmDeviceAddress As frm_DeviceAddress

    Public DirStartup As String
    Public ThisCommand As String
    Public LastCommand As String

    ''' <summary>
    ''' Reset to 0 whenever communications restart or a timeout resets the UI.
    ''' </summary>
    Public DispCounter As Long = 0
    Public XmodemTask As Task = Nothing
    ''' <summary>
    ''' Set before the XModem task starts and cleared as its last step. StartCommunications polls
    ''' it, and CancelFileTransfer only asks XModem to cancel while it is set.
    ''' </summary>
    Public XModemTaskBusy As Boolean = False
    Public XmodemTaskCancelled As Boolean = False
    ''' <summary>
    ''' Set when a front-panel frame completes or aborts, on a timeout reset, and when
    ''' communications restart.
    ''' </summary>
    Public ProcessDone As Boolean   'a done flag for ScanInBufferProcessing Routines

    Public Enum CommunicationMode
        TrashIncoming
        FrontPanelEmulation
        TerminalWindow
        FaultLogWindow
        Textfile
        DoNotReadIncoming
    End Enum
    Public CommMode As CommunicationMode
    Public CommPortNumber As Integer
    ''' <summary>
    ''' Parallel lookup tables: each holds the text of every allowed choice, and the matching
    ''' CommIndex_* field stores the selected position. The loop bounds in ReadUserConfiguration
    ''' match these sizes (7 or 2 entries). A byte-format entry is split on commas into parity
    ''' letter, data bits and stop bits, e.g. "E,7,1".
    ''' </summary>
    Public CommBaudRate(6) As String
    Public CommByteFormat(6) As String
    ''' <summary>
    ''' For these two-entry tables, index 1 turns the option on. LinefeedIn 1 adds LF after each
    ''' received CR, LinefeedOut 1 sends CR LF, and an RtsCts or XonXoff index above 0 enables that
    ''' handshake.
    ''' </summary>
    Public CommDuplexMode(1) As String
    Public CommLineFeedIn(1) As String
    Public CommLineFeedOut(1) As String
    Public CommXonXoff(1) As String
    Public CommRtsCts(1) As String
    ''' <summary>
    ''' Handshake chosen by StartCommunications, restored after an XModem transfer or cancel changes
    ''' it.
    ''' </summary>
    Public ConfiguredHandshake As Handshake
    Public useRequestToSend As Boolean
    Public useXONXOFF As Boolean
    Public CommIndex_BaudRate As Integer
    Public CommIndex_ByteFormat As Integer
    Public CommIndex_DuplexMode As Integer
    Public CommIndex_LinefeedIn As Integer
    Public CommIndex_LinefeedOut As Integer
    Public CommIndex_XonXoff As Integer
    Public CommIndex_RtsCts As Integer
    ''' <summary>
    ''' 32 entries, one per character code 0 to 31, giving the bracketed name shown for a received
    ''' control character.
    ''' </summary>
    Public ControlCodes(31) As String   'ControlCodes Lookup table

    ''' <summary>
    ''' Holds the 32 display characters of the current front-panel frame (two lines of 16).
    ''' </summary>
    Public FrontPanelBuffer As String 'this is where we will store front panel data
    ''' <summary>
    ''' Counts printable characters of the current frame; positions 1 to 40 have fixed meanings in
    ''' ShowInFrontPanelEmulationWindow.
    ''' </summary>
    Public FrontPanelBufferCount As Integer 'keeps track of how many characters have been collected
    Public FrontPanelUlineCharacter As String 'Holds the value of the resultant ULINE string
    Public FrontPanelTimerExpired As Boolean
    ''' <summary>
    ''' Set once a full frame is shown, so that a following '&gt;' or '+' ends the exchange.
    ''' </summary>
    Public FrontPanelPromptWait As Boolean

    ''' <summary>
    ''' Device address: WritePanelCommand prefixes it to panel commands, and WriteToCommPort inserts
    ''' it after every ';'.
    ''' </summary>
    Public Daddress As String
    ''' <summary>
    ''' Each command ends in CR, which WriteToCommPort may expand to CR LF.
    ''' </summary>
    Public FrontPanelCommand_PROG As String = "SWITCH=0" & vbCr
    Public FrontPanelCommand_PLUSMINUS As String = "SWITCH=1" & vbCr
    Public FrontPanelCommand_RIGHT As String = "SWITCH=2" & vbCr
    Public FrontPanelCommand_DOWN As String = "SWITCH=3" & vbCr
    Public FrontPanelCommand_RESET As String = "SWITCH=4" & vbCr
    Public FrontPanelCommand_SAVE As String = "SWITCH=5" & vbCr
    Public FrontPanelCommand_DISPLAY As String = "DISPLAY" & vbCr

    Public Enum FaultLogDestination
        Dump
        ViewAndDownloadListBoxes
        DetailsListbox
    End Enum

    ''' <summary>
    ''' Chooses where ShowInFaultLogWindow puts each completed line.
    ''' </summary>
    Public FLOG_Destination As FaultLogDestination
    Public FLOG_Buffer As String
    Public FLOG_Dump As String = ""
    Public FLOG_Done As Boolean
    Public Send_Buffer As String
    Public Send_Dump As String
    Public Send_Done As Boolean
    ''' <summary>
    ''' Count of channel entries SaveUserConfiguration writes; the combo-index arrays are used from
    ''' element 1, element 0 is unused.
    ''' </summary>
    Public gbl_NumAChannels As Integer
    Public gbl_NumDChannels As Integer
    Public gbl_AComboIndex() As Integer
    Public gbl_DComboIndex() As Integer
    Public ConnectionType As String

    ''' <summary>
    ''' Maps each stored setting to its position in the lookup table. A value matching no entry
    ''' leaves that index unchanged, and if two entries match, the last one wins.
    ''' </summary>
    Public Sub ReadUserConfiguration()

        Dim setting As String
        Dim Fkey As UserSettings.FunctionKeysClass
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        Fkey = UserSettings.Get.FunctionKeys
        'Comm Port Parameters
        setting = UserSettings.Get.Communications.Port.ToString()
        ' Val reads leading digits only; a non-numeric setting gives port 0.
        CommPortNumber = Val(setting)

        setting = UserSettings.Get.Communications.Baudrate.ToString()
        For i = 0 To 6
            If setting = CommBaudRate(i) Then CommIndex_BaudRate = i
        Next i

        setting = UserSettings.Get.Communications.ByteFormat
        For i = 0 To 6
            If setting = CommByteFormat(i) Then CommIndex_ByteFormat = i
        Next i

        setting = UserSettings.Get.Communications.Duplex
        For i = 0 To 1
            If setting = CommDuplexMode(i) Then CommIndex_DuplexMode = i
        Next i
        setting = UserSettings.Get.Communications.LinefeedIn
        For i = 0 To 1
            If setting = CommLineFeedIn(i) Then CommIndex_LinefeedIn = i
        Next i
        setting = UserSettings.Get.Communications.LinefeedOut
        For i = 0 To 1
            If setting = CommLineFeedOut(i) Then CommIndex_LinefeedOut = i
        Next i
        setting = UserSettings.Get.Communications.XonXoff
        For i = 0 To 1
            If setting = CommXonXoff(i) Then CommIndex_XonXoff = i
        Next i
        setting = UserSettings.Get.Communications.RtsCts
        For i = 0 To 1
            If setting = CommRtsCts(i) Then CommIndex_RtsCts = i
        Next i

        ' Always DIRECT here, whatever was stored; SaveUserConfiguration writes it back.
        ConnectionType = "DIRECT"

        'Load AnalogChannels Array
        setting = "=" & UserSettings.Get.AnalogChannels
        ' The "=" prefix lets the first number be found the same way as those after commas. For
        ' "3,7": "=3,7", k=1, Val("3,7")=3 since Val stops at the comma, j=3; then Val("7")=7, j=0
        ' and the loop ends with elements 1 and 2 filled. An empty setting leaves "=", so the loop
        ' is skipped and the array is left as it was.
        i = 0
        k = InStr(1, setting, "=") 'start at beginning of string
        Do While k > 0 And setting.Length > 1
            i = i + 1
            ReDim Preserve gbl_AComboIndex(i)
            j = InStr(k + 1, setting, ",")
            gbl_AComboIndex(i) = Val(Mid$(setting, k + 1))
            k = j
        Loop

        'Load DigitalChannels Array
        setting = "=" & UserSettings.Get.DigitalChannels
        ' Same parse as the analog list above, into gbl_DComboIndex.
        i = 0
        k = InStr(1, setting, "=") 'start at beginning of string
        Do While k > 0 And setting.Length > 1
            i = i + 1
            ReDim Preserve gbl_DComboIndex(i)
            j = InStr(k + 1, setting, ",")
            gbl_DComboIndex(i) = Val(Mid$(setting, k + 1))
            k = j
        Loop

        'Function Key Captions
        Dim ky As String = ""
        ' Twelve function keys, 0 to 11: Tag holds the command sent and Value the caption shown.
        For i = 0 To 11
            ky = "Command" & i.ToString
            ' Missing Command and Caption keys are added as empty strings, so all twelve pairs
            ' exist afterwards, from "0" to "11".
            If Fkey.ContainsKey(ky) Then
                frmTerminalWindow.Item(i).Tag = Fkey(ky)
            Else
                Fkey.Add(ky, "")
                frmTerminalWindow.Item(i).Tag = ""
            End If

            ky = "Caption" & i.ToString
            If Fkey.ContainsKey(ky) Then
                frmTerminalWindow.Item(i).Value = Fkey(ky)
            Else
                Fkey.Add(ky, "")
                frmTerminalWindow.Item(i).Value = ""
            End If
        Next

        Daddress = UserSettings.Get.DeviceAddress

        ' An empty address shows as "None" in the window title.
        frmTerminalWindow.Text = "Device Address: " & If(Daddress = "", "None", Daddress)

    End Sub

    ''' <summary>
    ''' Reverse of ReadUserConfiguration: writes the table entry at each stored index, so every
    ''' CommIndex_* must be within its table's bounds.
    ''' </summary>
    Public Sub SaveUserConfiguration()
        Dim i As Integer
        Dim s As String


        'get all current settings info and save

        'Comm Port Parameters
        UserSettings.Get.Communications.Port = CommPortNumber
        UserSettings.Get.Communications.Baudrate = CommBaudRate(CommIndex_BaudRate)
        UserSettings.Get.Communications.ByteFormat = CommByteFormat(CommIndex_ByteFormat)
        UserSettings.Get.Communications.Duplex = CommDuplexMode(CommIndex_DuplexMode)
        UserSettings.Get.Communications.LinefeedIn = CommLineFeedIn(CommIndex_LinefeedIn)
        UserSettings.Get.Communications.LinefeedOut = CommLineFeedOut(CommIndex_LinefeedOut)
        UserSettings.Get.Communications.XonXoff = CommXonXoff(CommIndex_XonXoff)
        UserSettings.Get.Communications.RtsCts = CommRtsCts(CommIndex_RtsCts)
        'Connection Type
        UserSettings.Get.Communications.Connection = ConnectionType

        'Highest analog and digital channel currently being monitored

        If gbl_NumAChannels > 0 Or gbl_NumDChannels > 0 Then
            If gbl_NumAChannels > 0 Then
                s = Str(gbl_AComboIndex(1))
                For i = 2 To gbl_NumAChannels
                    s = s & "," & Str(gbl_AComboIndex(i))
                Next i
                UserSettings.Get.AnalogChannels = s
            End If
            If gbl_NumDChannels > 0 Then
                s = Str(gbl_DComboIndex(1))
                For i = 2 To gbl_NumDChannels
                    s = s & "," & Str(gbl_DComboIndex(i))
                Next i
                UserSettings.Get.DigitalChannels = s
            End If
        End If

        'Load Function Key Captions and Commands
        'this is already loaded from the table
        'just read from the first column of the table and save
        For i = 0 To 11
            ' Nothing is replaced with "" so ToString can be called safely on the next lines.
            If frmTerminalWindow(i).Value Is Nothing Then frmTerminalWindow(i).Value = ""
            If frmTerminalWindow(i).Tag Is Nothing Then frmTerminalWindow(i).Tag = ""
            UserSettings.Get.FunctionKeys.Item("Caption" & i.ToString) = frmTerminalWindow(i).Value.ToString()
            UserSettings.Get.FunctionKeys.Item("Command" & i.ToString) = frmTerminalWindow(i).Tag.ToString()
        Next i

        UserSettings.Get.DeviceAddress = Daddress
        UserSettings.Get.Save()
    End Sub

    ''' <summary>
    ''' Appends received text to the terminal box character by character. A CR gets an added LF when
    ''' LinefeedIn index is 1. Other codes below 32 appear as "[name]" from ControlCodes followed by
    ''' the raw character. Everything else is appended as is.
    ''' </summary>
    Public Sub ShowInTerminalWindow(ByVal inString As String)
        Dim tmpChar As Char
        Dim x As Integer

        For x = 0 To (inString.Length - 1)
            tmpChar = inString(x)
            Select Case AscW(tmpChar)
                Case 13
                    'carriage return
                    frmTerminalWindow.CommunicationTextbox.AppendText(vbCr)
                    If CommIndex_LinefeedIn = 1 Then frmTerminalWindow.CommunicationTextbox.AppendText(vbLf)
                Case 10
                    'Linefeed
                    frmTerminalWindow.CommunicationTextbox.AppendText(vbLf)
                Case Is < 32 'control code
                    frmTerminalWindow.CommunicationTextbox.AppendText("[" & ControlCodes(Asc(tmpChar)) & "]")
                    frmTerminalWindow.CommunicationTextbox.AppendText(tmpChar)
                Case Else
                    frmTerminalWindow.CommunicationTextbox.AppendText(tmpChar)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Builds lines from characters 32 to 127 and dispatches each at a CR. '&gt;' or '?' only sets
    ''' FLOG_Done and is not buffered, because those cases are tested first. LF and characters
    ''' outside the range are dropped.
    ''' </summary>
    Public Sub ShowInFaultLogWindow(ByVal inString As String)
        Dim tmpChar As Char
        Dim x As Integer

        For x = 0 To (inString.Length - 1)
            tmpChar = inString(x)
            Select Case AscW(tmpChar)
                Case 62, 63
                    '>
                    '?
                    FLOG_Done = True
                Case 13
                    'carriage return
                    '
                    'Route message according to Buffer Copy
                    Select Case FLOG_Destination
                        Case FaultLogDestination.Dump
                            FLOG_Dump = FLOG_Buffer
                        Case FaultLogDestination.ViewAndDownloadListBoxes
                            'Check for 'NO ENTRIES'
                            If FLOG_Buffer = "NO ENTRIES" OrElse
                                (FLOG_Buffer.Length > 25 AndAlso
                                FLOG_Buffer.Substring(3, 1) = " " AndAlso
                                FLOG_Buffer.Substring(6, 1) = ":" AndAlso
                                FLOG_Buffer.Substring(9, 1) = ":" AndAlso
                                FLOG_Buffer.Substring(12, 1) = "." AndAlso
                                FLOG_Buffer.Substring(19, 1) = "/" AndAlso
                                FLOG_Buffer.Substring(22, 1) = "/" AndAlso
                                FLOG_Buffer.Substring(25, 1) = ",") Then
                                frmFaultLog.lstDownloadFaults.Items.Add(FLOG_Buffer)
                                frmFaultLog.lstViewFaults.Items.Add(FLOG_Buffer)
                            End If
                        Case FaultLogDestination.DetailsListbox
                            ' Details accumulate one line at a time with CRLF between them.
                            frmFaultLog.lblFaultDetails.Text = frmFaultLog.lblFaultDetails.Text & FLOG_Buffer & vbCrLf

                    End Select
                    ' Cleared after every CR whatever the destination, so the next line starts
                    ' empty.
                    FLOG_Buffer = ""
                Case 32 To 127
                    FLOG_Buffer = FLOG_Buffer & tmpChar.ToString()
            End Select
        Next
    End Sub


    ''' <summary>
    ''' If neither CTS nor DSR is asserted, nothing is written and the UI is reset as for a timeout.
    ''' Otherwise each character is written separately: CR becomes CR or CR LF, and ';' becomes ';'
    ''' plus the address. With Daddress "5" and LinefeedOut 0, "A;B" + CR is written as "A;5B" + CR.
    ''' Any exception, such as the 2000 ms write timeout, stops the rest of the string and triggers
    ''' the reset.
    ''' </summary>
    Public Sub WriteToCommPort(ByVal OutString As String)
        Dim tmpChar As Char
        Dim x As Integer

        If Not SerialCablePluggedIn() Then
            TimeoutExceptionOccurred(New Exception("Device Timed out."))
            Exit Sub
        End If

        Try
            If OutString.Length > 0 Then
                For x = 0 To (OutString.Length - 1)
                    tmpChar = OutString(x)

                    Select Case tmpChar
                        Case vbCr
                            If CommIndex_LinefeedOut = 1 Then
                                frmTerminalWindow.myCommPort.Write(vbCr & vbLf)
                            Else
                                frmTerminalWindow.myCommPort.Write(vbCr)
                            End If

                        Case ";"c
                            frmTerminalWindow.myCommPort.Write(";" & Daddress)
                        Case Else
                            frmTerminalWindow.myCommPort.Write(tmpChar.ToString)
                    End Select
                Next
            End If

        Catch ex As Exception
            TimeoutExceptionOccurred(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the UI to plain terminal mode: panel timers stopped and hidden, transfer and
    ''' fault-log windows hidden, function keys editable. The exception passed in is not read. The
    ''' static flag makes a nested call during the reset return at once.
    ''' </summary>
    Public Sub TimeoutExceptionOccurred(exTimeout As Exception)

        Static inProgress As Boolean = False
        Dim x As Integer

        If inProgress Then Exit Sub
        inProgress = True

        frmFrontPanel.DispTimer.Enabled = False
        frmFrontPanel.ProgTimer.Enabled = False
        frmFrontPanel.Hide()


        ' Only the flag is cleared here; the XModem task itself is not cancelled or waited for.
        XModemTaskBusy = False
        ProcessDone = True
        DispCounter = 0
        frmXmodemDownload.Hide()
        frmFaultLog.Hide()
        frmTerminalWindow.CommunicationTextbox.Visible = True
        For x = 0 To 11
            frmTerminalWindow.Item(x).ReadOnly = False
        Next x
        frmFrontPanel.pnlFrontPanel.Visible = False
        CommMode = CommunicationMode.TerminalWindow
        frmTerminalWindow.mnuTurnPanelOn.Text = "&Turn Panel On"
        frmFrontPanel.DispTimer.Stop()
        frmTerminalWindow.dgFunctionKeys.Enabled = True
        frmTerminalWindow.CommunicationTextbox.Focus()

        inProgress = False
    End Sub


    ''' <summary>
    ''' Parses a front-panel frame. Printable characters are counted: positions 1 to 32 are display
    ''' text, 33 is a green LED, 34 to 37 are red LEDs, 38 is ignored, and 39 and 40 are a two-digit
    ''' underline position. At a CR, counts 0, 16 and 32 leave the buffer intact so collection goes
    ''' on. Count 40 shows the frame. Any other count discards it and sets ProcessDone.
    ''' </summary>
    Public Sub ShowInFrontPanelEmulationWindow(ByVal inString As String)
        Dim tmpChar As Char
        Dim x As Integer

        For x = 0 To (inString.Length - 1)
            tmpChar = inString(x)
            Select Case AscW(tmpChar)
                Case 10
                    'Linefeed
                Case 13
                    'carriage return
                    Select Case FrontPanelBufferCount
                        Case 0
                            'do nothing;
                        Case 16 'preceding case that do not require translation
                            'do nothing;
                        Case 32 'preceding case that do not require translation
                            'do nothing;
                        Case 40
                            'display the results & wait just a bit to draw attention to them
                            With frmFrontPanel
                                ' Each display line gets a leading space, so character n (1-based)
                                ' of the line sits at text index n.
                                .rtbDisplayLine1.Text = " " & FrontPanelBuffer.Substring(0, 16)
                                .rtbDisplayLine2.Text = " " & FrontPanelBuffer.Substring(16, 16)
                                .picBaslerLogo.Focus()

                                Select Case Val(FrontPanelUlineCharacter)
                                    Case 0

                                    Case 1 To 16
                                        .rtbDisplayLine1.SelectionStart = Val(FrontPanelUlineCharacter) - 0
                                        .rtbDisplayLine1.SelectionLength = 1
                                        .rtbDisplayLine1.Select()
                                    Case 17 To 32
                                        .rtbDisplayLine2.SelectionStart = Val(FrontPanelUlineCharacter) - 16
                                        .rtbDisplayLine2.SelectionLength = 1
                                        .rtbDisplayLine2.Select()
                                End Select
                            End With
                            FrontPanelPromptWait = True  'this will wait for a '>' or '+' before returning to process()

                        Case Else
                            'Do ABORT
                            'VERY BIG PROBLEM
                            FrontPanelBuffer = ""    'cleanup
                            FrontPanelBufferCount = 0
                            ProcessDone = True
                    End Select
                Case 32 To 127
                    ' While waiting for the prompt, '>' or '+' resets the frame and is not
                    ' counted. Count stays 0, so the following Select stores nothing.
                    If FrontPanelPromptWait And ((tmpChar = ">") Or (tmpChar = "+")) Then
                        FrontPanelBuffer = ""    'cleanup
                        FrontPanelBufferCount = 0
                        'clear flags for a clean error state
                        ProcessDone = True
                    Else
                        FrontPanelBufferCount = FrontPanelBufferCount + 1
                    End If

                    Select Case FrontPanelBufferCount
                        Case 1 To 32
                            FrontPanelBuffer = FrontPanelBuffer & tmpChar 'this incoming stream is slooow
                        Case 33   'these are 'LEDS'
                            ' Count 33 maps to LED 0.
                            If tmpChar = "1" Then frmFrontPanel.DrawLED((FrontPanelBufferCount - 33), Brushes.LimeGreen) Else frmFrontPanel.DrawLED((FrontPanelBufferCount - 33), Brushes.Gray)
                        Case 34 To 37
                            ' Counts 34 to 37 map to LEDs 1 to 4.
                            If tmpChar = "1" Then frmFrontPanel.DrawLED((FrontPanelBufferCount - 33), Brushes.Red) Else frmFrontPanel.DrawLED((FrontPanelBufferCount - 33), Brushes.Gray)
                        Case 38 'nothing
                        Case 39 'Uline position
                            FrontPanelUlineCharacter = tmpChar
                        Case 40
                            FrontPanelUlineCharacter = FrontPanelUlineCharacter & tmpChar
                    End Select
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Collects printable characters into Send_Buffer. At a CR the line moves to Send_Dump and is
    ''' echoed with CRLF, so Send_Dump holds only the most recent line. '&gt;' or '?' sets Send_Done
    ''' and is echoed on its own.
    ''' </summary>
    Public Sub SendToProcess(ByVal inString As String)
        Dim tmpChar As Char
        Dim x As Integer

        For x = 0 To (inString.Length - 1)
            tmpChar = inString(x)
            Select Case AscW(tmpChar)
                Case 62, 63
                    '>
                    '?
                    Send_Done = True
                    ShowInTerminalWindow(tmpChar)
                Case 13
                    'carriage return
                    'Unload Buffer into Destination
                    Send_Dump = Send_Buffer
                    ShowInTerminalWindow(Send_Dump & vbCrLf)
                    Send_Buffer = ""
                Case 32 To 127
                    Send_Buffer = Send_Buffer & tmpChar
            End Select
        Next
    End Sub

    Public Sub WritePanelCommand(ByVal OutString As String)
        ' E.g. Daddress "5" with FrontPanelCommand_RIGHT sends "5SWITCH=2" + CR, with the CR
        ' expanded per LinefeedOut.
        Call WriteToCommPort(Daddress & OutString)
    End Sub


    ''' <summary>
    ''' True when the far end asserts CTS or DSR. Reading these lines throws when the port is not
    ''' open; any exception is reported as False.
    ''' </summary>
    Public Function SerialCablePluggedIn() As Boolean
        Try

            With frmTerminalWindow.myCommPort
                If .CtsHolding Or .DsrHolding Then
                    SerialCablePluggedIn = True
                Else
                    SerialCablePluggedIn = False
                End If
            End With
        Catch ex As Exception
            SerialCablePluggedIn = False
        End Try
    End Function


    ''' <summary>
    ''' Order matters: stop panel timers, cancel any transfer and wait for its task to finish, close
    ''' the port, reset the UI, then configure and reopen from the current indexes. Returns True
    ''' only if Open succeeds. An IOException shows a device warning and other exceptions show their
    ''' message; both return False.
    ''' </summary>
    Public Function StartCommunications() As Boolean
        Dim myBreakapartArray As String()

        Try
            frmFrontPanel.DispTimer.Enabled = False
            frmFrontPanel.ProgTimer.Enabled = False
            frmFrontPanel.Hide()

            ProcessDone = True
            DispCounter = 0
            frmXmodemDownload.Hide()
            frmFaultLog.Hide()

            ' Any running transfer is cancelled, and has ended, before the port is closed under it.
            Call CancelFileTransfer(Nothing)
            ' Sleeping in 50 ms steps with DoEvents keeps the UI responsive until the task clears
            ' the flag as its last step.
            While XModemTaskBusy
                Threading.Thread.Sleep(50)  ' give up cpu to other threads...
                Application.DoEvents()
            End While

            ' A failure to close is ignored so reconfiguration still proceeds.
            Try
                If frmTerminalWindow.myCommPort.IsOpen Then
                    frmTerminalWindow.myCommPort.Close()
                End If
            Catch ex As Exception
            End Try

            frmTerminalWindow.CommunicationTextbox.Visible = True
            For i As Integer = 0 To 11
                frmTerminalWindow.Item(i).ReadOnly = False
            Next

            frmFrontPanel.pnlFrontPanel.Visible = False
            CommMode = CommunicationMode.TerminalWindow
            frmTerminalWindow.mnuTurnPanelOn.Text = "&Turn Panel On"
            frmFrontPanel.DispTimer.Stop()
            frmTerminalWindow.dgFunctionKeys.Enabled = True
            frmTerminalWindow.CommunicationTextbox.Focus()


            ' For "E,7,1": Even parity, 7 data bits, and "1" falls to StopBits.One. An unknown
            ' parity letter leaves the port's previous parity.
            myBreakapartArray = CommByteFormat(CommIndex_ByteFormat).Split(","c)

            With frmTerminalWindow
                Select Case myBreakapartArray(0)
                    Case "E"
                        .myCommPort.Parity = Parity.Even 'set parity
                    Case "M"
                        .myCommPort.Parity = Parity.Mark
                    Case "N"
                        .myCommPort.Parity = Parity.None
                    Case "O"
                        .myCommPort.Parity = Parity.Odd
                    Case "S"
                        .myCommPort.Parity = Parity.Space
                End Select

                .myCommPort.PortName = "COM" & CommPortNumber.ToString
                ' The table text, e.g. "9600", is converted implicitly to the integer property.
                .myCommPort.BaudRate = CommBaudRate(CommIndex_BaudRate)
                .myCommPort.DataBits = CInt(myBreakapartArray(1))

                Select Case myBreakapartArray(2).Trim
                    Case "1.5"
                        .myCommPort.StopBits = StopBits.OnePointFive
                    Case "2"
                        .myCommPort.StopBits = StopBits.Two
                    Case Else
                        .myCommPort.StopBits = StopBits.One
                End Select

                .myCommPort.DiscardNull = True
                .myCommPort.RtsEnable = False
                .myCommPort.DtrEnable = False

                ' Starts from None and ORs in each selected flag; both together give
                ' RequestToSendXOnXOff.
                .myCommPort.Handshake = Handshake.None

                useRequestToSend = (CommIndex_RtsCts > 0)
                useXONXOFF = (CommIndex_XonXoff > 0)

                If useRequestToSend Then
                    .myCommPort.Handshake = .myCommPort.Handshake Or Handshake.RequestToSend
                End If

                If useXONXOFF Then
                    .myCommPort.Handshake = .myCommPort.Handshake Or Handshake.XOnXOff
                End If

                ' Stored so that code which changes the handshake during a transfer can restore
                ' it.
                ConfiguredHandshake = .myCommPort.Handshake

                ' DataReceived fires for every byte, and reads or writes blocked for 2000 ms throw
                ' TimeoutException.
                .myCommPort.ReceivedBytesThreshold = 1
                .myCommPort.ReadTimeout = 2000
                .myCommPort.WriteTimeout = 2000
                .myCommPort.Open()
            End With
            StartCommunications = True
        Catch ex As System.IO.IOException
            StartCommunications = False
            MessageBox.Show("Error communicating with Device.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Catch ex As Exception
            StartCommunications = False
            MessageBox.Show(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Flags are set before the task starts so that StartCommunications and CancelFileTransfer see
    ''' a transfer in progress. Null discarding is turned off so zero bytes reach the XModem
    ''' receiver. XON/XOFF is dropped because binary data can contain those byte values, leaving
    ''' RTS/CTS only if configured.
    ''' </summary>
    Public Sub StartReceivingFileAsync(ByVal TransferFilename As String)
        'use a thread task
        XModemTaskBusy = True
        XmodemTaskCancelled = False

        With frmTerminalWindow.myCommPort
            .DiscardNull = False ' XModem will do all filtering of the file content...force the handshake to commport
            If useRequestToSend Then
                .Handshake = Handshake.RequestToSend
            Else
                .Handshake = Handshake.None
            End If
        End With

        Try
            ' Disposing a task that has not finished throws; that is caught and ignored.
            If XmodemTask IsNot Nothing Then
                XmodemTask.Dispose()
            End If
        Catch ex As Exception
        End Try


        ' The file is written only on a completed transfer, and FileMode.Create overwrites any
        ' existing file. Every other result shows a message from the background thread. The stream
        ' is always disposed. The port settings are then restored, and clearing the busy flag
        ' comes last so a waiting StartCommunications only proceeds once that is done.
        XmodemTask = Task.Factory.StartNew(
            Sub()
                'Create a Memorystream
                Dim receivedFile As New MemoryStream
                Dim reason As TerminationReasonEnum

                Try
                    'call the Xmodem file receipt function and stick output in memory stream
                    reason = frmTerminalWindow.myXModem.Receive(receivedFile)
                    Select Case reason
                        Case TerminationReasonEnum.transferred
                            'transferred file  
                            Dim ByteArray As Byte() = receivedFile.ToArray
                            Dim fs = New FileStream(TransferFilename, FileMode.Create)
                            fs.Write(ByteArray, 0, ByteArray.Length)
                            fs.Close()
                            fs.Dispose()

                        Case TerminationReasonEnum.notificationLost
                            MessageBox.Show("Cancelled -- cancel notification received")

                        Case TerminationReasonEnum.fileInitiationTimeout
                            MessageBox.Show("Cancelled -- file initiation timeout")

                        Case TerminationReasonEnum.noResponseFromReceiver
                            MessageBox.Show("Cancelled -- no response from receiver")

                        Case TerminationReasonEnum.tooManyRetries
                            MessageBox.Show("Cancelled -- too Many Retries")

                        Case TerminationReasonEnum.transferStillActive
                            MessageBox.Show("Cancelled -- transfer still active")

                        Case TerminationReasonEnum.userRequested
                            MessageBox.Show("Cancelled -- user requested")

                        Case Else
                            MessageBox.Show("Cancelled -- transfer stopped unexpectedly")
                    End Select

                Catch ex As Exception

                    MessageBox.Show(ex.Message)

                Finally
                    receivedFile.Close()
                    receivedFile.Dispose()

                End Try
                ' return to previous handshake,terminator condition.
                With frmTerminalWindow.myCommPort
                    .Handshake = ConfiguredHandshake
                    .DiscardNull = True

                End With
                XModemTaskBusy = False
            End Sub)

    End Sub

    ''' <summary>
    ''' Sets the cancel flag, stops the optional status timer (StartCommunications passes Nothing),
    ''' and asks XModem to cancel only while a transfer is busy, ignoring any error. The handshake
    ''' and null discarding are restored at once, before the task's own restore runs.
    ''' </summary>
    Public Sub CancelFileTransfer(ByRef StatusTimer As System.Windows.Forms.Timer)

        XmodemTaskCancelled = True

        If StatusTimer IsNot Nothing Then
            StatusTimer.Stop()
        End If

        'do the cancel
        Try
            If XModemTaskBusy Then frmTerminalWindow.myXModem.CancelFileTransfer()
        Catch ex As Exception
        End Try

        ' return to previous handshake,terminator condition.
        With frmTerminalWindow.myCommPort
            .Handshake = ConfiguredHandshake
            .DiscardNull = True
        End With

    End Sub

End Module
