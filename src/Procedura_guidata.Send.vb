' Loads a default device configuration from an INI file into the wizard controls, sends those
' control values to the device as Modbus RTU holding-register writes, and converts 32-bit values
' to and from pairs of 16-bit registers. loadCfgDefFromFile picks the INI file from model and
' ncifre, checks that both match the file, then fills each control. sendModbus reads the same
' controls back, packs them into register blocks, and writes them in a fixed order, moving the
' progress bar as it goes. It finishes by writing a lock value, updating register 60 by
' read-modify-write, and writing an unlock value. The fields mCom, mRtu and
' newLO_T_S311A/newHI_T_S311A carry state from loading to sending.
Imports Controlli

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Modbus RTU client; sendModbus binds it to mCom before each send and sets its address, retry
    ''' count and timeout.
    ''' </summary>
    Private mRtu As clsModbus
    ''' <summary>
    ''' INI section name used for every key read in loadCfgDefFromFile.
    ''' </summary>
    Private sezMain As String
    Private keyModel, keyNcifre, keyDisplayTot, keyMBon, keyMBaddr, keyMBbaud, keyMBparity, keyMBdelay As String
    Private keyOutputOn, keyOutputType, keyOutputLow, keyOutputHigh, keyOutputLo_T, keyOutputHi_T As String
    Private keyAlarm2On, keyAlarm2Mode, keyAlarm2Th, keyAlarm2Hy, keyAlarm2Rele As String
    Private keyAlarm1On, keyAlarm1Mode, keyAlarm1Th, keyAlarm1Hy, keyAlarm1Rele As String
    Private keyTotDP, keyTotScale, keyTotValint, keyOperatingMode, keyTotReset As String
    Private keyContrast, keyMenuPassword, keyTempBurn, keyTempUnit, keyTempTenth As String
    Private keyFilterOn, keyFilterValue As String
    Private keyMisDP, keyMisLoE, keyMisLoD, keyMisHiE, keyMisHiD, keyMisScale, keyMisInput As String
    ''' <summary>
    ''' Transducer limits as read from the INI file, with defaults 0 and 1000.
    ''' </summary>
    Private LO_T_S311A, HI_T_S311A As Double
    ''' <summary>
    ''' Transducer limits that sendModbus writes to registers 20-23; loading sets them equal to the
    ''' values read from the file.
    ''' </summary>
    Private newLO_T_S311A, newHI_T_S311A As Double
    ''' <summary>
    ''' Decimal-point setting recorded at load time.
    ''' </summary>
    Private oldDP As Integer

    Friend WithEvents pBar2 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Its selected index becomes bit 15 of register 60.
    ''' </summary>
    Friend WithEvents cmbVisAcc As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Started when the test page opens.
    ''' </summary>
    Friend WithEvents tmrTest As System.Windows.Forms.Timer
    ''' <summary>
    ''' Its value times the cmbFiltro index forms the high byte of register 6.
    ''' </summary>
    Friend WithEvents filter As DratefenTrackBar

    Private Sub loadCfgDefFromFile()
        Try
            Dim fileIni As String
            ' Model 1 selects its file whatever ncifre is; otherwise the digit count decides, and
            ' any count other than 4 or 6 falls to defaultINI8.
            If model = 1 Then
                fileIni = defaultINI11
            ElseIf ncifre = 4 Then
                fileIni = defaultINI4
            ElseIf ncifre = 6 Then
                fileIni = defaultINI6
            Else
                fileIni = defaultINI8
            End If
            ' A missing key returns "", and CInt("") throws, so a missing model or digit entry is
            ' reported by the Catch as ErrLoadFileDef rather than ErrLoadFileNotValid.
            If CInt(clsINI.INI_LEGGI(fileIni, sezMain, keyModel, "")) <> model Then
                visualizzaMsgErrore(My.Resources.ErrLoadFileNotValid, Nothing)
                Return
            End If
            If CInt(clsINI.INI_LEGGI(fileIni, sezMain, keyNcifre, "")) <> ncifre Then
                visualizzaMsgErrore(My.Resources.ErrLoadFileNotValid, Nothing)
                Return
            End If
            decodeCmb(Inpt_type, clsINI.INI_LEGGI(fileIni, sezMain, keyMisInput, "ND,0"))
            ' Runs after the input type is decoded and before any numeric control is assigned.
            setLimits()
            DP.Value = clsINI.INI_LEGGI(fileIni, sezMain, keyMisDP, "0")
            oldDP = DP.Value
            ' cmbTempRis is set again further down from keyTempTenth.
            If DP.Value = 0 Then
                cmbTempRis.SelectedIndex = 0
            Else
                cmbTempRis.SelectedIndex = 1
            End If
            decodeCmb(cmbTempUnit, clsINI.INI_LEGGI(fileIni, sezMain, keyTempUnit, "ND,0"))
            decodeCmb(cmbAllarmeOn1, clsINI.INI_LEGGI(fileIni, sezMain, keyAlarm1On, "ND,0"))
            decodeCmb(cmbAllarme1Action, clsINI.INI_LEGGI(fileIni, sezMain, keyAlarm1Mode, "ND,0"))
            decodeCmb(cmbAllarme1Rele, clsINI.INI_LEGGI(fileIni, sezMain, keyAlarm1Rele, "ND,0"))
            ' Called once the alarm 1 combos are decoded and before its threshold and hysteresis
            ' are assigned; setStato11 and setStato12 follow the same order for alarm 2 and the
            ' output.
            setStato10()
            numAllarme1Soglia.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyAlarm1Th, "0"))
            numAllarme1isteresi.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyAlarm1Hy, "0"))
            decodeCmb(cmbAllarme2on, clsINI.INI_LEGGI(fileIni, sezMain, keyAlarm2On, "ND,0"))
            decodeCmb(cmbAllarme2action, clsINI.INI_LEGGI(fileIni, sezMain, keyAlarm2Mode, "ND,0"))
            decodeCmb(cmbAllarme2rele, clsINI.INI_LEGGI(fileIni, sezMain, keyAlarm2Rele, "ND,0"))
            setStato11()
            numAllarme2Soglia.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyAlarm2Th, "0"))
            numAllarme2isteresi.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyAlarm2Hy, "0"))
            decodeCmb(cmbVisAcc, clsINI.INI_LEGGI(fileIni, sezMain, keyDisplayTot, "ND,0"))
            decodeCmb(cmbMBon, clsINI.INI_LEGGI(fileIni, sezMain, keyMBon, "ND,0"))
            decodeCmb(cmbMBbaud, clsINI.INI_LEGGI(fileIni, sezMain, keyMBbaud, "ND,0"))
            decodeCmb(cmbMBparity, clsINI.INI_LEGGI(fileIni, sezMain, keyMBparity, "ND,0"))
            numMBaddr.Value = clsINI.INI_LEGGI(fileIni, sezMain, keyMBaddr, "1")
            numMBdelay.Value = clsINI.INI_LEGGI(fileIni, sezMain, keyMBdelay, "0")
            decodeCmb(cmbUscitaOn, clsINI.INI_LEGGI(fileIni, sezMain, keyOutputOn, "ND,0"))
            decodeCmb(cmbUscitaTipo, clsINI.INI_LEGGI(fileIni, sezMain, keyOutputType, "ND,0"))
            setStato12()
            numUscitaMin.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyOutputLow, "0"))
            numUscitaMax.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyOutputHigh, "0"))
            Me.LO_T_S311A = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyOutputLo_T, "0"))
            Me.HI_T_S311A = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyOutputHi_T, "1000"))
            numLO_T.Value = LO_T_S311A
            numHI_T.Value = HI_T_S311A
            ' Copied so that a send with no later change writes back the limits that were loaded.
            newLO_T_S311A = LO_T_S311A
            newHI_T_S311A = HI_T_S311A
            DP_T.Value = clsINI.INI_LEGGI(fileIni, sezMain, keyTotDP, "0")
            decodeCmb(cmbResetTot, clsINI.INI_LEGGI(fileIni, sezMain, keyTotReset, "ND,0"))
            numTotValint.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyTotValint, "0"))
            decodeCmb(cmbFunz, clsINI.INI_LEGGI(fileIni, sezMain, keyOperatingMode, "ND,0"))
            Contrast_level.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyContrast, "10"))
            decodeCmb(cmbPasswordOn, clsINI.INI_LEGGI(fileIni, sezMain, keyMenuPassword, "ND,0"))
            decodeCmb(cmbTempGuasto, clsINI.INI_LEGGI(fileIni, sezMain, keyTempBurn, "ND,0"))
            decodeCmb(cmbTempRis, clsINI.INI_LEGGI(fileIni, sezMain, keyTempTenth, "ND,0"))
            decodeCmb(cmbFiltro, clsINI.INI_LEGGI(fileIni, sezMain, keyFilterOn, "ND,0"))
            filter.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyFilterValue, "10"))
            Lo_E.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyMisLoE, "0"))
            Hi_E.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyMisHiE, "0"))
            Lo_D.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyMisLoD, "0"))
            Hi_D.Value = fromValueStr(clsINI.INI_LEGGI(fileIni, sezMain, keyMisHiD, "0"))
            decodeCmb(cmbScaleUnit, clsINI.INI_LEGGI(fileIni, sezMain, keyMisScale, "ND,0"))
            decodeCmb(cmbTotUnit, clsINI.INI_LEGGI(fileIni, sezMain, keyTotScale, "ND,0"))
        Catch ex As Exception
            ' Any failure, including a failed conversion of a read value, stops loading here, so
            ' controls after the failing key keep their previous values.
            visualizzaMsgErrore(My.Resources.ErrLoadFileDef, ex)
        End Try
    End Sub

    '################# PER I BOTTONI DI CONF E TEST
    Private Sub btnModCfg_Click(sender As Object, e As EventArgs) Handles btnModCfg.Click
        ' State 16 selects the page nuovaTab shows; forward is disabled and back is enabled.
        stato = 16
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        nuovaTab()
    End Sub
    Private Sub btnTestCfg_Click(sender As Object, e As EventArgs) Handles btnTestCfg.Click
        ' The test timer is started only after nuovaTab has switched to the state 21 page.
        stato = 21
        nuovaTab()
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        tmrTest.Start()
    End Sub

    '############# RITORNA DA IN CONNESSIONE
    Public Function sendModbus(ByRef pBar1 As ProgressBar, Optional sh As Boolean = True) As Boolean
        Dim Measurement_word(2) As Integer
        Dim reply() As Byte
        Dim reply_word() As Integer
        Dim tmp_speed As String
        Dim tmpParity As System.IO.Ports.Parity
        Try
            ' The port is closed first so that it reopens with the wizard's port, baud rate and
            ' parity.
            If (mCom.Serial_isOpen) Then mCom.Serial_Close()
            tmp_speed = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            ' The baud rate is the item text up to the first space, so "9600 baud" gives "9600".
            ' Text with no space makes Substring throw, and the Catch reports that as a send
            ' error.
            tmp_speed = tmp_speed.Substring(0, tmp_speed.IndexOf(" "))
            If cmbModbusParity.SelectedIndex = 0 Then
                tmpParity = System.IO.Ports.Parity.None
            ElseIf cmbModbusParity.SelectedIndex = 1 Then
                tmpParity = System.IO.Ports.Parity.Even
            Else
                tmpParity = System.IO.Ports.Parity.Odd
            End If
            ' Opens the port with 8 data bits, one stop bit and no handshake.
            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), tmp_speed, tmpParity, 8, System.IO.Ports.StopBits.One, 300, System.IO.Ports.Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = numModbusAddr.Value
            mRtu.Timeout = 1000
            '##################################### PRIMI 3 REGISTRI
            ReDim Measurement_word(2)
            ' Input type index + 1 goes in the high byte and the temperature unit index in the low
            ' byte: input index 2 and unit index 1 give 3*256+1 = 769.
            Measurement_word(0) = (Inpt_type.SelectedIndex + 1) * 256 + cmbTempUnit.SelectedIndex
            ' Scaled by 100, so 4.5 becomes 450. Lo_E lands in the third register (4) and Hi_E in
            ' the second (3).
            Measurement_word(2) = Lo_E.Value * 100
            Measurement_word(1) = Hi_E.Value * 100
            'mando
            reply = mRtu.Write_Multiple_Register(2, 3, Measurement_word)
            pBar1.Value = 20
            ' An empty reply counts as failure; the same check follows every later write.
            If reply.Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            '##################################### SUCCESSIVI 5 REGISTRI
            ReDim Measurement_word(4)
            ' Decimal point in the high byte, total decimal point in the low byte: DP 2 and DP_T 1
            ' give 513.
            Measurement_word(0) = DP.Value * 256 + DP_T.Value
            ' With filter index 0 the high byte is 0 whatever its value. Filter index 1 with value
            ' 10 gives 2560. Alarm on index 1 with action index 2 adds 3, for a total of 2563.
            ' Alarm off (index 0) makes the low byte 0.
            Measurement_word(1) = cmbFiltro.SelectedIndex * filter.Value * 256 + cmbAllarmeOn1.SelectedIndex * (cmbAllarme1Action.SelectedIndex + 1)
            Measurement_word(2) = cmbAllarme1Rele.SelectedIndex * 256 + cmbAllarme2on.SelectedIndex * (cmbAllarme2action.SelectedIndex + 1)
            ' Same on-times-(type+1) packing as the alarms, so an output that is off sends 0
            ' whatever the type.
            Measurement_word(3) = cmbAllarme2rele.SelectedIndex * 256 + cmbUscitaOn.SelectedIndex * (cmbUscitaTipo.SelectedIndex + 1)
            ' Burn-out index in the high byte, contrast level in the low byte.
            Measurement_word(4) = cmbTempGuasto.SelectedIndex * 256 + Contrast_level.Value
            'mando
            reply = mRtu.Write_Multiple_Register(5, 5, Measurement_word)
            pBar1.Value = 40
            If reply.Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            '##################################### SUCCESSIVI 4 REGISTRI
            ReDim Measurement_word(3)
            ' Each setLong fills two words, so offsets 0 and 2 go to registers 10-11 and 12-13,
            ' after remDP adjusts each value for the decimal point.
            setLong(Measurement_word, 0, remDP(numAllarme1Soglia.Value, DP.Value)) 'punto 10 - Setpoint 1 HI
            setLong(Measurement_word, 2, remDP(numAllarme1isteresi.Value, DP.Value)) 'punto 12 - Setpoint 2 HI
            'mando
            reply = mRtu.Write_Multiple_Register(10, 4, Measurement_word)
            pBar1.Value = 50
            If reply.Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            '##################################### SUCCESSIVI 5 REGISTRI
            ReDim Measurement_word(4)
            If cmbPasswordOn.SelectedIndex = 0 Then ' abilito "bloccato"
                Measurement_word(0) = 5477
            Else ' disabilito "bloccato"
                Measurement_word(0) = 0
            End If
            ' Word 0 goes to register 14, so the two longs at offsets 1 and 3 land in registers
            ' 15-16 and 17-18.
            setLong(Measurement_word, 1, remDP(numAllarme2Soglia.Value, DP.Value)) 'punto 14 - Ora setpoint 3 LO
            setLong(Measurement_word, 3, remDP(numAllarme2isteresi.Value, DP.Value)) 'punto 16 - Ora setpoint 4 LO
            reply = mRtu.Write_Multiple_Register(14, 5, Measurement_word)
            pBar1.Value = 60
            If reply.Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            '##################################### SUCCESSIVI 4 REGISTRI
            ReDim Measurement_word(3)
            ' HI goes first (registers 20-21) and LO second (22-23), both taken from the new*
            ' fields rather than from the numHI_T/numLO_T controls.
            setLong(Measurement_word, 0, remDP(newHI_T_S311A, DP.Value)) 'punto 20 - Trasduttore 2 HI 
            setLong(Measurement_word, 2, remDP(newLO_T_S311A, DP.Value)) 'punto 22 - Trasduttore 2 LO 
            reply = mRtu.Write_Multiple_Register(20, 4, Measurement_word)
            pBar1.Value = 70
            If reply.Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            '##################################### SUCCESSIVI 4 REGISTRI
            ReDim Measurement_word(3) ' punto 24 - Display 2 HI
            ' Display limits are packed as they are, with no remDP adjustment, HI into registers
            ' 24-25 and LO into 26-27.
            setLong(Measurement_word, 0, Hi_D.Value) 'punto 26 - Display 2 LO
            setLong(Measurement_word, 2, Lo_D.Value)
            reply = mRtu.Write_Multiple_Register(24, 4, Measurement_word)
            pBar1.Value = 80
            If reply.Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            '##################################### SUCCESSIVI 2 REGISTRI
            ReDim Measurement_word(1) ' Punto 28 - ora punto 20 - valore di incremento tot
            ' The total increment value fills registers 28-29 as one 32-bit value.
            setLong(Measurement_word, 0, numTotValint.Value)
            reply = mRtu.Write_Multiple_Register(28, 2, Measurement_word)
            pBar1.Value = 90
            If reply.Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            '##################################### Punto 30 - ora punto 22 - Se include i parametri di comunicazione solo se presente modbus
            '##################################### spostato alla fine, serve a resettare la pagina
            If cmbMBon.SelectedIndex = 1 Then
                '##################################### SUCCESSIVI 2 REGISTRI
                ReDim Measurement_word(1) ' Punto 30
                ' Address in the high byte and parity index in the low byte: address 17 with
                ' parity index 2 gives 4354. Baud index and delay are packed the same way in the
                ' next word.
                Measurement_word(0) = numMBaddr.Value * 256 + cmbMBparity.SelectedIndex
                Measurement_word(1) = cmbMBbaud.SelectedIndex * 256 + numMBdelay.Value
                reply = mRtu.Write_Multiple_Register(30, 2, Measurement_word)
                If reply.Length = 0 Then
                    sendModbusError(Nothing, sh)
                    Return False
                End If
            End If

            ReDim Measurement_word(0)
            ' Register 60 is changed only between this write to register 63 and the one after the
            ' delay.
            Measurement_word(0) = &HAB ' LOCK
            reply = mRtu.Write_Multiple_Register(63, 1, Measurement_word)
            If reply.Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            reply_word = mRtu.Read_Holding_Registers(60, 1)
            ' Keeps the low 12 bits read from the device. It then sets bit 15 from cmbVisAcc, bit
            ' 14 from cmbResetTot, and bits 12-13 from cmbFunz. A read of &H1234 with indices 1, 0
            ' and 2 becomes &H234 + 32768 + 8192 = &HA234.
            reply_word(0) = reply_word(0) And &HFFF
            reply_word(0) = reply_word(0) + cmbVisAcc.SelectedIndex * 32768 + cmbResetTot.SelectedIndex * 16384 + cmbFunz.SelectedIndex * 4096
            reply = mRtu.Write_Multiple_Register(60, 1, reply_word)
            If reply.Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            ' Blocks the calling thread for one second before the closing write to register 63.
            Threading.Thread.Sleep(1000)
            ReDim Measurement_word(0)
            Measurement_word(0) = &HC1A0 ' UNLOCK
            ' The reply to this write is not checked, and the progress bar reaches 100 either way.
            mRtu.Write_Multiple_Register(63, 1, Measurement_word)
            pBar1.Value = 100

            mCom.Serial_Close()
            If sh Then visualizzaMsg(My.Resources.SendOk)
            Return True
        Catch ex As Exception
            ' Catches any exception, such as a combo with no selection (index -1) or a failed
            ' open, and closes the port the same way a failed write does.
            sendModbusError(ex, sh)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shared exit for sendModbus failures; the port is closed even when sh suppresses the message.
    ''' </summary>
    Private Sub sendModbusError(ByRef ex As Exception, sh As Boolean)
        If (mCom.Serial_isOpen) Then mCom.Serial_Close()
        If sh Then visualizzaMsgErrore(My.Resources.SendErr, ex)
    End Sub

    Private Sub btnLoadS311A_Click(sender As Object, e As EventArgs) Handles btnLoadS311A.Click
        ' Both load buttons stay disabled and the progress bar stays visible while receiveModbus
        ' runs. All of them are restored afterwards whether or not the read succeeds.
        btnLoadFile.Enabled = False
        btnLoadS311A.Enabled = False
        pBar2.Value = 0
        pBar2.Visible = True

        ' Only a successful read moves the wizard to state 17.
        If receiveModbus() Then
            stato = 17
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        End If
        btnLoadFile.Enabled = True
        btnLoadS311A.Enabled = True
        pBar2.Value = 0
        pBar2.Visible = False
    End Sub

    ''' <summary>
    ''' Builds a single-precision value from two registers: word ind becomes bytes 3 and 2 (high
    ''' half), and word ind+1 becomes bytes 1 and 0 (low half). BitConverter reads that array in
    ''' machine byte order, which is the float's bit layout on a little-endian machine.
    ''' </summary>
    Private Function getFloat(ByRef reply() As Integer, ind As Integer) As Single
        Dim tmp(3) As Byte
        tmp(1) = reply(ind + 1) \ 256
        tmp(2) = 0
        tmp(3) = 0
        tmp(0) = reply(ind + 1) Mod 256
        tmp(3) = reply(ind + 0) \ 256
        tmp(2) = reply(ind + 0) Mod 256
        Return BitConverter.ToSingle(tmp, 0)
    End Function

    ''' <summary>
    ''' Joins two registers into a signed 32-bit value, word ind high. When bit 15 of the high word
    ''' is set, 2^32 is subtracted, so 65535 and 65535 give 65535*65536+65535-4294967296 = -1.
    ''' </summary>
    Private Function getLong(ByRef reply() As Integer, ind As Integer) As Long
        If reply(ind) And &H8000 Then
            Return reply(ind) * 65536L + reply(ind + 1) - 4294967296L
        Else
            Return reply(ind) * 65536L + reply(ind + 1)
        End If
    End Function

    ''' <summary>
    ''' Splits a value into high and low 16-bit words at ind and ind+1. A negative value is first
    ''' turned into its 32-bit two's-complement form, so -1 becomes 4294967295, giving 65535 and
    ''' 65535. A value of 70000 gives 1 and 4464.
    ''' </summary>
    Private Sub setLong(ByRef reply() As Integer, ind As Integer, v As Long)
        If v < 0 Then
            v = 4294967296L + v
            reply(ind) = v \ 65536
            reply(ind + 1) = v Mod 65536
        Else
            reply(ind) = v \ 65536
            reply(ind + 1) = v Mod 65536
        End If
    End Sub
End Class
