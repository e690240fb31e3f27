''' <summary>
''' The Modbus master's answers that the jobs test for: registers, or an empty array.
''' </summary>
Public Class ModbusTests

    <Fact>
    Public Sub ExceptionReplyAndSilenceGiveAnEmptyArray()
        Using m As New Meter("--address 5 --fw 321")
            Dim com As New clsSeriale()
            com.Serial_Open(Meter.Line, 38400, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One, 100, IO.Ports.Handshake.None)
            Dim rtu As New clsModbus With {.Address = 5, .Timeout = 500, .nRetry = 3}
            rtu.Modbus_setSerial(com)
            Assert.Equal({&H1900, 321}, rtu.Read_Holding_Registers(0, 2))
            ' The meter has no register 100: it answers with an exception, which is not retried.
            Dim t = Diagnostics.Stopwatch.StartNew()
            Assert.Empty(rtu.Read_Holding_Registers(100, 2))
            Assert.True(t.ElapsedMilliseconds < 500)
            rtu.Address = 6
            Assert.Empty(rtu.Write_Multiple_Register(63, 1, {&HAB}))
            com.Serial_Close()
        End Using
    End Sub

End Class
