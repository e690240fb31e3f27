''' <summary>
''' Modbus RTU master on a clsSeriale: reads holding registers (function 03) and writes multiple
''' registers (function 16). A request that gets no answer, a bad CRC or an exception reply gives
''' an empty array.
''' </summary>
Public Class clsModbus

    Public Address As Integer = 1
    ''' <summary>How long to wait for each reply, in ms.</summary>
    Public Timeout As Integer = 1000
    ''' <summary>How many times a request is sent before it counts as unanswered.</summary>
    Public nRetry As Integer = 1

    Private mSerial As clsSeriale

    Public Sub Modbus_setSerial(ByVal s As clsSeriale)
        mSerial = s
    End Sub

    ''' <summary>
    ''' The count registers from first on, or an empty array.
    ''' </summary>
    Public Function Read_Holding_Registers(ByVal first As Integer, ByVal count As Integer) As Integer()
        Dim reply() As Byte = Transaction(New Byte() {Address, 3, first \ 256, first Mod 256, count \ 256, count Mod 256})
        If reply.Length <> 5 + 2 * count Then Return New Integer() {}
        Dim v(count - 1) As Integer
        For i As Integer = 0 To count - 1
            v(i) = reply(3 + 2 * i) * 256 + reply(4 + 2 * i)
        Next
        Return v
    End Function

    ''' <summary>
    ''' Writes values(0 .. count - 1) from register first on; returns the meter's reply, or an
    ''' empty array.
    ''' </summary>
    Public Function Write_Multiple_Register(ByVal first As Integer, ByVal count As Integer, ByVal values() As Integer) As Byte()
        Dim req(6 + 2 * count) As Byte
        req(0) = Address : req(1) = 16
        req(2) = first \ 256 : req(3) = first Mod 256
        req(4) = count \ 256 : req(5) = count Mod 256
        req(6) = 2 * count
        For i As Integer = 0 To count - 1
            req(7 + 2 * i) = (values(i) >> 8) And &HFF
            req(8 + 2 * i) = values(i) And &HFF
        Next
        Return Transaction(req)
    End Function

    ''' <summary>
    ''' Sends req with its CRC up to nRetry times and returns the first whole reply from this
    ''' address to this function.
    ''' </summary>
    Private Function Transaction(ByVal req() As Byte) As Byte()
        Dim frame(req.Length + 1) As Byte
        req.CopyTo(frame, 0)
        Dim crc As Integer = CRC16(req, req.Length)
        frame(req.Length) = crc And &HFF
        frame(req.Length + 1) = crc >> 8
        Dim port As IO.Ports.SerialPort = mSerial.Porta
        For tentativo As Integer = 1 To Math.Max(nRetry, 1)
            Try
                port.ReadTimeout = Timeout
                port.DiscardInBuffer()
                port.Write(frame, 0, frame.Length)
                ' Address, function and a third byte: the byte count of a read, the exception
                ' code of an error reply, the first register of a write.
                Dim head(2) As Byte
                readBytes(port, head, 0, 3)
                Dim length As Integer
                If (head(1) And &H80) <> 0 Then
                    length = 5
                ElseIf req(1) = 3 Then
                    length = 5 + head(2)
                Else
                    length = 8
                End If
                Dim reply(length - 1) As Byte
                head.CopyTo(reply, 0)
                readBytes(port, reply, 3, length - 3)
                If CRC16(reply, length) = 0 AndAlso reply(0) = req(0) Then
                    If reply(1) <> req(1) Then Return New Byte() {}
                    Return reply
                End If
            Catch ex As TimeoutException
            End Try
        Next
        Return New Byte() {}
    End Function

    Private Sub readBytes(ByVal port As IO.Ports.SerialPort, ByVal buf() As Byte, ByVal offset As Integer, ByVal count As Integer)
        Dim letti As Integer = 0
        While letti < count
            letti += port.Read(buf, offset + letti, count - letti)
        End While
    End Sub

    ''' <summary>
    ''' Modbus CRC-16 of the first n bytes; over a whole frame with its CRC it is 0.
    ''' </summary>
    Private Shared Function CRC16(ByVal data() As Byte, ByVal n As Integer) As Integer
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To n - 1
            crc = crc Xor data(i)
            For b As Integer = 1 To 8
                If (crc And 1) <> 0 Then
                    crc = (crc >> 1) Xor &HA001
                Else
                    crc >>= 1
                End If
            Next
        Next
        Return crc
    End Function

End Class
