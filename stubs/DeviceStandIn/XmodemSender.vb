' The stand-in relay's XMODEM sender: it waits for the receiver's 'C' (CRC-16, 1K blocks while more
' than 128 bytes are left) or NAK (checksum, 128-byte blocks), repeats a block on NAK or a timeout,
' pads the last block with SUB and ends with EOT. CAN from the receiver ends the transfer.
Module XmodemSender
    Private Const SOH As Byte = 1, STX As Byte = 2, EOT As Byte = 4, ACK As Integer = 6
    Private Const NAK As Integer = &H15, CAN As Integer = &H18, PAD As Byte = &H1A, CRC_REQUEST As Integer = 67

    Function Transfer(ByVal data As Byte()) As Boolean
        Dim useCrc As Boolean
        Do
            Dim request As Integer = ReadByte(60000)
            If request = CRC_REQUEST Or request = NAK Then
                useCrc = request = CRC_REQUEST
                Exit Do
            End If
            If request = CAN Or request < 0 Then Return False
        Loop
        ' Requests repeated before the first block came are dropped.
        While ReadByte(100) >= 0
        End While

        Dim number As Integer = 1
        Dim position As Integer = 0
        While position < data.Length
            Dim size As Integer = If(useCrc And data.Length - position > 128, 1024, 128)
            Dim block As New List(Of Byte) From {If(size = 128, SOH, STX), CByte(number And 255), CByte(255 - (number And 255))}
            Dim payload(size - 1) As Byte
            For i As Integer = 0 To size - 1
                payload(i) = If(position + i < data.Length, data(position + i), PAD)
            Next
            block.AddRange(payload)
            If useCrc Then
                Dim crc As Integer = Crc16(payload)
                block.Add(CByte(crc >> 8))
                block.Add(CByte(crc And 255))
            Else
                block.Add(CByte(payload.Sum(Function(b) CInt(b)) And 255))
            End If
            If Not Deliver(block.ToArray()) Then Return False
            position += size
            number += 1
        End While
        Return Deliver(New Byte() {EOT})
    End Function

    ' Sends until ACK; False on CAN or after ten tries.
    Private Function Deliver(ByVal block As Byte()) As Boolean
        For attempt As Integer = 1 To 10
            Program.Send(block)
            Do
                Dim reply As Integer = ReadByte(10000)
                If reply = ACK Then Return True
                If reply = CAN Then Return False
                If reply = NAK Or reply < 0 Then Exit Do
            Loop
        Next
        Return False
    End Function

    Private Function Crc16(ByVal payload As Byte()) As Integer
        Dim crc As Integer = 0
        For Each value As Byte In payload
            crc = crc Xor (CInt(value) << 8)
            For bit As Integer = 1 To 8
                crc = If((crc And &H8000) <> 0, (crc << 1) Xor &H1021, crc << 1) And &HFFFF
            Next
        Next
        Return crc
    End Function
End Module
