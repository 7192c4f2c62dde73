' Replacement for the Xmodem library, which cannot be had here: an XMODEM receiver on a serial port.
' It asks for CRC-16 with 'C' and falls back to the checksum with NAK, takes 128-byte SOH and 1K STX
' blocks, answers each with ACK or NAK, acknowledges a repeated block, retries on timeouts and bad
' blocks, ends at EOT and drops the SUB padding of the last block. CAN from the sender ends it.
Imports System.IO
Imports System.IO.Ports
Imports System.Threading

Namespace Xmodem

    Public Enum TerminationReasonEnum
        transferred
        notificationLost
        fileInitiationTimeout
        noResponseFromReceiver
        tooManyRetries
        transferStillActive
        userRequested
    End Enum

    Public Class XModemReceiver
        Private Const SOH As Integer = 1, STX As Integer = 2, EOT As Integer = 4, ACK As Byte = 6
        Private Const NAK As Byte = &H15, CAN As Integer = &H18, PAD As Byte = &H1A, CRC_REQUEST As Byte = 67
        Private Const TIMED_OUT As Integer = -1, CANCELLED As Integer = -2
        Private Const CRC_TRIES As Integer = 3, MAX_TRIES As Integer = 10

        Private ReadOnly port As SerialPort
        Private cancelRequested As Boolean
        Private busy As Boolean
        Private bytesReceived As Integer

        Public Sub New(ByVal port As SerialPort)
            Me.port = port
        End Sub

        Public ReadOnly Property TotalUserDataBytesReceived As Integer
            Get
                Return bytesReceived
            End Get
        End Property

        ''' <summary>Ends a running Receive: it sends CAN and returns userRequested.</summary>
        Public Sub CancelFileTransfer()
            cancelRequested = True
        End Sub

        Public Function Receive(ByVal destination As Stream) As TerminationReasonEnum
            If busy Then Return TerminationReasonEnum.transferStillActive
            busy = True
            bytesReceived = 0
            Try
                Return ReceiveBlocks(destination)
            Finally
                cancelRequested = False
                busy = False
            End Try
        End Function

        Private Function ReceiveBlocks(ByVal destination As Stream) As TerminationReasonEnum
            Dim useCrc As Boolean = True
            Dim started As Boolean = False
            Dim expected As Byte = 1
            Dim tries As Integer = 0
            ' The last good block is held back until the next one or EOT, so that its padding can go.
            Dim held As Byte() = Nothing

            Do
                If Not started Then
                    useCrc = tries < CRC_TRIES
                    Send(If(useCrc, CRC_REQUEST, NAK))
                End If
                Dim header As Integer = ReadByteWithin(If(started, 10000, 3000))
                Select Case header
                    Case CANCELLED
                        Return Cancel(TerminationReasonEnum.userRequested)
                    Case CAN
                        Return TerminationReasonEnum.notificationLost
                    Case EOT
                        If held IsNot Nothing Then
                            Dim length As Integer = held.Length
                            While length > 0 AndAlso held(length - 1) = PAD
                                length -= 1
                            End While
                            destination.Write(held, 0, length)
                        End If
                        Send(ACK)
                        Return TerminationReasonEnum.transferred
                    Case SOH, STX
                        started = True
                        Dim size As Integer = If(header = SOH, 128, 1024)
                        Dim block As Byte() = ReadCount(2 + size + If(useCrc, 2, 1))
                        If block Is Nothing AndAlso cancelRequested Then Return Cancel(TerminationReasonEnum.userRequested)
                        If block IsNot Nothing AndAlso block(0) + block(1) = 255 AndAlso CheckOk(block, size, useCrc) Then
                            If block(0) = expected Then
                                If held IsNot Nothing Then destination.Write(held, 0, held.Length)
                                held = New Byte(size - 1) {}
                                Array.Copy(block, 2, held, 0, size)
                                bytesReceived += size
                                expected = CByte((expected + 1) And 255)
                                tries = 0
                                Send(ACK)
                                Continue Do
                            ElseIf block(0) = CByte((expected + 255) And 255) Then
                                ' The sender missed our ACK and sent the same block again.
                                Send(ACK)
                                Continue Do
                            Else
                                Return Cancel(TerminationReasonEnum.tooManyRetries)
                            End If
                        End If
                        Purge()
                        tries += 1
                        If tries >= MAX_TRIES Then Return Cancel(TerminationReasonEnum.tooManyRetries)
                        Send(NAK)
                    Case Else
                        ' A timeout, or a byte that starts no block.
                        tries += 1
                        If Not started Then
                            If tries >= MAX_TRIES Then Return TerminationReasonEnum.fileInitiationTimeout
                        Else
                            If tries >= MAX_TRIES Then Return Cancel(TerminationReasonEnum.tooManyRetries)
                            Purge()
                            Send(NAK)
                        End If
                End Select
            Loop
        End Function

        Private Shared Function CheckOk(ByVal block As Byte(), ByVal size As Integer, ByVal useCrc As Boolean) As Boolean
            If useCrc Then
                Dim crc As Integer = 0
                For i As Integer = 2 To size + 1
                    crc = crc Xor (CInt(block(i)) << 8)
                    For bit As Integer = 1 To 8
                        crc = If((crc And &H8000) <> 0, (crc << 1) Xor &H1021, crc << 1) And &HFFFF
                    Next
                Next
                Return crc = (CInt(block(size + 2)) << 8 Or block(size + 3))
            End If
            Dim sum As Integer = 0
            For i As Integer = 2 To size + 1
                sum += block(i)
            Next
            Return (sum And 255) = block(size + 2)
        End Function

        Private Function Cancel(ByVal reason As TerminationReasonEnum) As TerminationReasonEnum
            port.Write(New Byte() {CAN, CAN, CAN}, 0, 3)
            Return reason
        End Function

        Private Sub Send(ByVal value As Byte)
            port.Write(New Byte() {value}, 0, 1)
        End Sub

        ' Drops what arrives until the line has been quiet for a second.
        Private Sub Purge()
            While ReadByteWithin(1000) >= 0
            End While
        End Sub

        ' Reads count bytes, each within a second; Nothing on a timeout or a cancel.
        Private Function ReadCount(ByVal count As Integer) As Byte()
            Dim data(count - 1) As Byte
            Dim done As Integer = 0
            While done < count
                If ReadByteWithin(1000, peekOnly:=True) < 0 Then Return Nothing
                done += port.Read(data, done, Math.Min(port.BytesToRead, count - done))
            End While
            Return data
        End Function

        Private Function ReadByteWithin(ByVal milliseconds As Integer, Optional ByVal peekOnly As Boolean = False) As Integer
            Dim deadline As Integer = Environment.TickCount + milliseconds
            Do
                If cancelRequested Then Return CANCELLED
                If port.BytesToRead > 0 Then Return If(peekOnly, 0, port.ReadByte())
                If Environment.TickCount - deadline >= 0 Then Return TIMED_OUT
                Thread.Sleep(5)
            Loop
        End Function
    End Class

End Namespace
