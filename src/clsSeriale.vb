''' <summary>
''' The serial port the meter is reached on.
''' </summary>
Public Class clsSeriale

    Public Porta As IO.Ports.SerialPort

    Public Sub Serial_Open(ByVal port As String, ByVal baud As Integer, ByVal parity As IO.Ports.Parity, ByVal dataBits As Integer, ByVal stopBits As IO.Ports.StopBits, ByVal timeout As Integer, ByVal handshake As IO.Ports.Handshake)
        Porta = New IO.Ports.SerialPort(port, baud, parity, dataBits, stopBits)
        Porta.Handshake = handshake
        Porta.ReadTimeout = timeout
        Porta.WriteTimeout = timeout
        Porta.Open()
    End Sub

    Public Sub Serial_Close()
        Porta.Close()
    End Sub

    Public Function Serial_isOpen() As Boolean
        Return Porta IsNot Nothing AndAlso Porta.IsOpen
    End Function

    ''' <summary>
    ''' The names of the serial ports on this machine.
    ''' </summary>
    Public Function Get_Serial() As String()
        Return IO.Ports.SerialPort.GetPortNames()
    End Function

End Class
