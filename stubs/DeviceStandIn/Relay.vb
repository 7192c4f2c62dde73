' The stand-in relay's answers, computed from what it is sent. It echoes each character (CR as
' CR LF); a line ends at CR (LF is ignored) and ';' separates its commands. With an address set, a
' command counts only when it starts with that address, which is removed. After the replies comes
' the prompt ">" with no line end, or "?" when a command was not known; a line with no command that
' counts gets no answer. Reply lines end in CR LF.
'   DISPLAY        40 characters: two 16-character display lines, the LEDs POWER, CLOCK, 50 PU,
'                  ALARM and TARGET as 1/0, a spare, and two digits of the underlined position.
'   SWITCH=0..5    PROG, +/-, RIGHT, DOWN, RESET, SAVE on a few screens of numeric settings.
'   FLOG, FLOGnnn, FLOG=0, TRIGGER=Y    the fault records: list, details, clear, record one now.
'   FLTnnnA.CFG, FLTnnnA.DAT, FLTnnnB.CFG, FLTnnnB.DAT   a COMTRADE file of a record, by XMODEM.
Imports System.IO
Imports System.Text

Public Class Relay
    Private Class FaultRecord
        Public Number As Integer
        Public Time As Date
        Public Cause As String
    End Class

    Private ReadOnly address As String
    Private ReadOnly line As New StringBuilder

    Private ReadOnly screenTitles() As String = {"51 PICKUP A", "51 TIME DIAL", "50 PICKUP A", "BF TIMER MS"}
    Private ReadOnly screenValues() As Integer = {500, 250, 1200, 150}
    Private screen As Integer
    Private editing As Boolean
    Private editDigits As String
    Private cursor As Integer
    ' CLOCK, 50 PU, ALARM, TARGET
    Private ReadOnly redLeds(3) As Boolean

    Private ReadOnly records As New List(Of FaultRecord)
    Private nextRecord As Integer = 1

    Public Sub New(ByVal address As String)
        Me.address = address.ToUpperInvariant()
    End Sub

    Public Sub Receive(ByVal value As Byte)
        Select Case value
            Case 13
                Send(vbCrLf)
                Execute(line.ToString())
                line.Clear()
            Case 10
            Case 8
                Send(ChrW(8))
                If line.Length > 0 Then line.Length -= 1
            Case Else
                Send(ChrW(value))
                line.Append(ChrW(value))
        End Select
    End Sub

    Private Sub Execute(ByVal text As String)
        Dim counted As Boolean = text.Trim() = ""
        Dim known As Boolean = True
        For Each part As String In text.Split(";"c)
            Dim command As String = part.Trim().ToUpperInvariant()
            If command = "" Then Continue For
            If address <> "" Then
                If Not command.StartsWith(address) Then Continue For
                command = command.Substring(address.Length)
            End If
            counted = True
            If Not Answer(command) Then known = False
        Next
        If counted Then Send(If(known, ">", "?"))
    End Sub

    ''' <summary>Sends the reply lines of one command; False when the command is not known.</summary>
    Private Function Answer(ByVal command As String) As Boolean
        If command = "DISPLAY" Then
            Send(Display() & vbCrLf)
        ElseIf command Like "SWITCH=[0-5]" Then
            Press(CInt(command.Substring(7)))
        ElseIf command = "FLOG" Then
            If records.Count = 0 Then Send("NO ENTRIES" & vbCrLf)
            For Each record As FaultRecord In records
                Send(String.Format("{0:000} {1:HH:mm:ss.fff} {1:MM/dd/yy},{2}", record.Number, record.Time, record.Cause) & vbCrLf)
            Next
        ElseIf command Like "FLOG###" Then
            Dim record As FaultRecord = Find(command.Substring(4, 3))
            If record Is Nothing Then Return False
            Send(String.Format("FAULT RECORD {0:000}" & vbCrLf & "DATE {1:MM/dd/yy} TIME {1:HH:mm:ss.fff}" & vbCrLf &
                               "CAUSE {2}" & vbCrLf & "PEAK IA={3} IB={4} IC={5} A" & vbCrLf, record.Number, record.Time,
                               record.Cause, Peak(record, 0) / 100, Peak(record, 1) / 100, Peak(record, 2) / 100))
        ElseIf command = "FLOG=0" Then
            records.Clear()
        ElseIf command = "TRIGGER=Y" Then
            records.Add(New FaultRecord With {.Number = nextRecord, .Time = Now, .Cause = "TRIGGER"})
            nextRecord = nextRecord Mod 999 + 1
            redLeds(1) = True
            redLeds(3) = True
        ElseIf command Like "FLT###[AB].CFG" Or command Like "FLT###[AB].DAT" Then
            Dim record As FaultRecord = Find(command.Substring(3, 3))
            If record Is Nothing Then Return False
            Send("DOWNLOAD " & command & vbCrLf)
            Dim ascii As Boolean = command(6) = "A"c
            XmodemSender.Transfer(If(command.EndsWith(".CFG"), Config(record, ascii), Data(record, ascii)))
        Else
            Return False
        End If
        Return True
    End Function

    Private Function Find(ByVal number As String) As FaultRecord
        Return records.Find(Function(r) r.Number = CInt(number))
    End Function

    '----- Front panel -----

    Private Function Display() As String
        Dim digits As String = If(editing, editDigits, screenValues(screen).ToString("0000"))
        Dim text As New StringBuilder
        text.Append(screenTitles(screen).PadRight(16))
        text.Append(("VALUE " & digits).PadRight(16))
        text.Append("1")
        For Each led As Boolean In redLeds
            text.Append(If(led, "1", "0"))
        Next
        text.Append("0")
        ' The digits stand at positions 7 to 10 of line 2, which is positions 23 to 26 in all.
        text.Append(If(editing, (23 + cursor).ToString("00"), "00"))
        Return text.ToString()
    End Function

    Private Sub Press(ByVal button As Integer)
        Select Case button
            Case 0 'PROG
                If Not editing Then
                    editing = True
                    editDigits = screenValues(screen).ToString("0000")
                    cursor = 0
                End If
            Case 1 '+/-
                If editing Then
                    Dim digit As Integer = (Val(editDigits(cursor)) + 1) Mod 10
                    editDigits = editDigits.Substring(0, cursor) & digit & editDigits.Substring(cursor + 1)
                End If
            Case 2 'RIGHT
                If editing Then cursor = (cursor + 1) Mod 4
            Case 3 'DOWN
                editing = False
                screen = (screen + 1) Mod screenTitles.Length
            Case 4 'RESET
                Array.Clear(redLeds, 0, redLeds.Length)
            Case 5 'SAVE
                If editing Then screenValues(screen) = CInt(editDigits)
                editing = False
        End Select
    End Sub

    '----- COMTRADE files of a record: three currents and a trip contact, 16 samples a cycle -----

    Private Const SAMPLES As Integer = 32, RATE As Integer = 960

    ' A sample of channel 0 to 2, in hundredths of an ampere, or the trip contact for channel 3.
    Private Shared Function Sample(ByVal record As FaultRecord, ByVal channel As Integer, ByVal n As Integer) As Integer
        If channel = 3 Then Return If(n >= SAMPLES \ 2, 1, 0)
        Dim amplitude As Integer = 500 + 37 * record.Number + 100 * channel + If(n >= SAMPLES \ 4, 2000, 0)
        Return CInt(amplitude * Math.Sin(2 * Math.PI * (n / 16.0 - channel / 3.0)))
    End Function

    Private Shared Function Peak(ByVal record As FaultRecord, ByVal channel As Integer) As Integer
        Return Enumerable.Range(0, SAMPLES).Max(Function(n) Math.Abs(Sample(record, channel, n)))
    End Function

    Private Shared Function Config(ByVal record As FaultRecord, ByVal ascii As Boolean) As Byte()
        Dim text As New StringBuilder
        text.AppendLine("RELAY STAND-IN," & record.Number.ToString("000") & ",1999")
        text.AppendLine("4,3A,1D")
        For channel As Integer = 0 To 2
            text.AppendLine(String.Format("{0},I{1},{1},,A,0.01,0,0,-32767,32767,1,1,P", channel + 1, "ABC"(channel)))
        Next
        text.AppendLine("1,TRIP,,,0")
        text.AppendLine("60")
        text.AppendLine("1")
        text.AppendLine(RATE & "," & SAMPLES)
        text.AppendLine(record.Time.ToString("dd/MM/yyyy,HH:mm:ss.ffffff"))
        text.AppendLine(record.Time.AddMilliseconds(SAMPLES / 4 * 1000 / RATE).ToString("dd/MM/yyyy,HH:mm:ss.ffffff"))
        text.AppendLine(If(ascii, "ASCII", "BINARY"))
        text.AppendLine("1")
        Return Encoding.ASCII.GetBytes(text.ToString().Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
    End Function

    Private Shared Function Data(ByVal record As FaultRecord, ByVal ascii As Boolean) As Byte()
        Dim file As New MemoryStream
        Dim binary As New BinaryWriter(file)
        For n As Integer = 0 To SAMPLES - 1
            Dim time As Integer = n * 1000000 \ RATE
            If ascii Then
                binary.Write(Encoding.ASCII.GetBytes(String.Format("{0},{1},{2},{3},{4},{5}" & vbCrLf, n + 1, time,
                             Sample(record, 0, n), Sample(record, 1, n), Sample(record, 2, n), Sample(record, 3, n))))
            Else
                binary.Write(n + 1)
                binary.Write(time)
                For channel As Integer = 0 To 2
                    binary.Write(CShort(Sample(record, channel, n)))
                Next
                binary.Write(CUShort(Sample(record, 3, n)))
            End If
        Next
        Return file.ToArray()
    End Function
End Class
