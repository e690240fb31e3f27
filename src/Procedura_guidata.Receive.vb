' Reads the device configuration over Modbus RTU into the wizard's controls, starts a send or a
' return to configuration from the summary buttons, polls live values on a timer, and builds the
' totalizer unit list. receiveModbus closes any open port, reopens it with the port, baud and
' parity chosen in the combo boxes, then reads holding registers in fixed blocks, unpacking bytes
' and bit fields into controls and clamping larger values to each numeric control's limits. Any
' empty reply or exception goes through rcvModbusError, which closes the port and shows the read
' error. A change of cmbScaleUnit calls buildCmbTot, which keeps only the scale multiples that
' calcoloVALI accepts and stores their values in VALIs for cmbTotUnit_SelectedIndexChanged to read
' by index.
Imports System.IO.Ports
Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    'Seriale shared, oggetto modbus ed altre variabili globali
    ''' <summary>
    ''' This holds one value for each cmbTotUnit item after the first.
    ''' </summary>
    Dim VALIs() As Int32
    ''' <summary>
    ''' Count of filled VALIs entries and also the next free index; buildCmbTot resets it to 0 and
    ''' bumps it after each accepted multiple.
    ''' </summary>
    Dim dimVALIS As Int32

    ''' <summary>
    ''' Made visible and reset to 0 only around the sendModbus call in btnSendS311A_Click.
    ''' </summary>
    Friend WithEvents pBar3 As System.Windows.Forms.ProgressBar


#Region " Modbus reading and writing"
    'lettura dal dratefen over modbus
    Private Function receiveModbus() As Boolean
        ' The reads run in a fixed order because later steps rely on earlier ones: Inpt_type must
        ' be set before setLimits and the resolution choice, and DP must be read before any addDP
        ' scaling; pBar2 steps from 10 to 100 along the way.
        Try

            ' Closing first lets Serial_Open apply the currently selected settings even if the
            ' port was left open.
            If mCom.Serial_isOpen Then mCom.Serial_Close()

            Dim baud As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            ' Keeps the text before the first space, so an item such as "9600 bps" gives "9600";
            ' an item with no space makes Substring throw, which ends in the Catch and the read
            ' error.
            baud = baud.Substring(0, baud.IndexOf(" "))
            Dim par As Parity
            ' Index 0 is None, 1 is Even, and any other index falls through to Odd.
            If cmbModbusParity.SelectedIndex = 0 Then
                par = Parity.None
            ElseIf cmbModbusParity.SelectedIndex = 1 Then
                par = Parity.Even
            Else
                par = Parity.Odd
            End If

            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), baud, par, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            ' Three retries with a 1000 timeout here, against one retry and 300 in the live test
            ' timer.
            mRtu.nRetry = 3
            mRtu.Address = numModbusAddr.Value
            mRtu.Timeout = 1000

            Dim modData() As Integer

            ' Register 60 packs several fields: bit 15, bit 14, bits 12-13, bits 8-11 and the low
            ' byte. For &HA305 this gives cmbVisAcc 1, cmbResetTot 0, cmbFunz 2, model 3 and
            ' ncifre 5.
            modData = mRtu.Read_Holding_Registers(60, 1)
            ' An empty array is treated as no valid reply; every block read below checks it the
            ' same way and aborts the whole read.
            If modData.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            cmbVisAcc.SelectedIndex = (modData(0) And &H8000) \ &H8000
            cmbResetTot.SelectedIndex = (modData(0) And &H4000) \ &H4000
            cmbFunz.SelectedIndex = (modData(0) And &H3000) \ &H1000
            model = (modData(0) And &HF00) \ &H100

            ncifre = modData(0) Mod &H100
            pBar2.Value = 10

            ' Register 2 holds the input type in its high byte (stored one above the combo index)
            ' and the temperature unit in its low byte, so &H0401 gives Inpt_type 3 and
            ' cmbTempUnit 1; registers 3 and 4 hold the high and low scale values.
            modData = mRtu.Read_Holding_Registers(2, 3)
            If modData.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            Inpt_type.SelectedIndex = modData(0) \ &H100 - 1
            ' Runs right after Inpt_type is set and before the unit and the scale values are
            ' assigned.
            setLimits()
            cmbTempUnit.SelectedIndex = modData(0) Mod &H100

            ' Registers hold the value x100, so 2050 shows as 20.50.
            Lo_E.Value = modData(2) / 100
            Hi_E.Value = modData(1) / 100

            pBar2.Value = 20


            ' Register 5 splits into DP (high byte) and DP_T (low byte); registers 6 to 8 each
            ' carry two bytes for filter, alarms, relays and output, and register 9 the fault
            ' choice and contrast.
            modData = mRtu.Read_Holding_Registers(5, 5)
            If modData.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            DP.Value = modData(0) \ 256
            ' oldDP keeps the decimals as read, before cmbTempRis is set below.
            oldDP = DP.Value
            ' For input types above index 2, DP 0 maps to resolution 0 and any other value to 1.
            ' If this changes cmbTempRis, updateTempRis fires and sets DP to 0 or 1, so a device
            ' DP of 2 would end as 1 while oldDP stays 2.
            If Inpt_type.SelectedIndex > 2 Then
                If DP.Value = 0 Then
                    cmbTempRis.SelectedIndex = 0
                Else
                    cmbTempRis.SelectedIndex = 1
                End If
            Else
                cmbTempRis.SelectedIndex = 0
            End If

            DP_T.Value = modData(0) Mod 256

            'filtro e isteresi
            If modData(1) \ 256 = 0 Then
                ' A zero high byte in register 6 means the filter is off, and the filter control
                ' then shows 1; otherwise that byte is the filter value, so &H0502 gives filter 5.
                cmbFiltro.SelectedIndex = 0
                filter.Value = 1
            Else
                cmbFiltro.SelectedIndex = 1
                filter.Value = modData(1) \ 256
            End If

            'allarme 1 enable e azione
            If modData(1) Mod 256 = 0 Then
                ' A zero low byte disables the alarm; a value n of 1 or more enables it with
                ' action index n-1, so &H0502 selects action index 1. The same byte scheme holds
                ' for alarm 2 and the output below.
                cmbAllarmeOn1.SelectedIndex = 0
                cmbAllarme1Action.SelectedIndex = 0
            Else
                cmbAllarmeOn1.SelectedIndex = 1
                cmbAllarme1Action.SelectedIndex = modData(1) Mod 256 - 1
            End If
            ' The relay for alarm 1 sits in the high byte of the next register, sharing it with
            ' the alarm 2 settings.
            cmbAllarme1Rele.SelectedIndex = modData(2) \ 256

            'allarme 2 enable e azione
            If modData(2) Mod 256 = 0 Then
                cmbAllarme2on.SelectedIndex = 0
                cmbAllarme2action.SelectedIndex = 0
            Else
                cmbAllarme2on.SelectedIndex = 1
                cmbAllarme2action.SelectedIndex = modData(2) Mod 256 - 1
            End If
            cmbAllarme2rele.SelectedIndex = modData(3) \ 256

            If modData(3) Mod 256 = 0 Then
                cmbUscitaOn.SelectedIndex = 0
                cmbUscitaTipo.SelectedIndex = 0
            Else
                cmbUscitaOn.SelectedIndex = 1
                cmbUscitaTipo.SelectedIndex = modData(3) Mod 256 - 1
            End If

            ' Bit 8 of register 9 selects index 1, and its low byte is the contrast.
            If (modData(4) And &H100) <> 0 Then
                cmbTempGuasto.SelectedIndex = 1 'Off 
            Else
                cmbTempGuasto.SelectedIndex = 0
            End If

            Contrast_level.Value = modData(4) Mod &H100

            pBar2.Value = 40

            ' These run once the alarm, output and fault combos hold the device values.
            setStato10() : setStato11() : setStato12()


            ' Registers 10-13 hold the alarm 1 threshold and hysteresis, each built by getLong
            ' from offsets 0 and 2 and shifted by DP decimals through addDP. Values outside a
            ' control's range are clamped, since assigning them to NumericUpDown.Value would
            ' throw.
            modData = mRtu.Read_Holding_Registers(10, 4)

            If modData.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            'Lettura dei valori di allarme
            Dim val_long As Int64 = getLong(modData, 0)
            Dim db As Double = addDP(val_long, DP.Value)
            If db < numAllarme1Soglia.Minimum Then
                numAllarme1Soglia.Value = numAllarme1Soglia.Minimum
            ElseIf db > numAllarme1Soglia.Maximum Then
                numAllarme1Soglia.Value = numAllarme1Soglia.Maximum
            Else
                numAllarme1Soglia.Value = db

            End If

            val_long = getLong(modData, 2)

            db = addDP(val_long, DP.Value)

            If db < numAllarme1isteresi.Minimum Then
                numAllarme1isteresi.Value = numAllarme1isteresi.Minimum
            ElseIf db > numAllarme1isteresi.Maximum Then
                numAllarme1isteresi.Value = numAllarme1isteresi.Maximum
            Else
                numAllarme1isteresi.Value = db
            End If
            pBar2.Value = 50

            ' Register 14 selects the password choice, then registers 15-18 hold the alarm 2
            ' threshold and hysteresis, read the same way as alarm 1.
            modData = mRtu.Read_Holding_Registers(14, 5)

            If modData.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            If modData(0) = &H1565 Then
                ' Only that exact register value selects index 0; any other value selects index 1.
                cmbPasswordOn.SelectedIndex = 0
            Else
                cmbPasswordOn.SelectedIndex = 1
            End If

            val_long = getLong(modData, 1)

            db = addDP(val_long, DP.Value)

            If db < numAllarme2Soglia.Minimum Then
                numAllarme2Soglia.Value = numAllarme2Soglia.Minimum
            ElseIf db > numAllarme2Soglia.Maximum Then
                numAllarme2Soglia.Value = numAllarme2Soglia.Maximum
            Else
                numAllarme2Soglia.Value = db
            End If

            val_long = getLong(modData, 3)

            db = addDP(val_long, DP.Value)

            If db < numAllarme2isteresi.Minimum Then
                numAllarme2isteresi.Value = numAllarme2isteresi.Minimum
            ElseIf db > numAllarme2isteresi.Maximum Then
                numAllarme2isteresi.Value = numAllarme2isteresi.Maximum
            Else
                numAllarme2isteresi.Value = db
            End If
            pBar2.Value = 60

            ' Registers 20-23 hold the high and low limits that are also kept in HI_T_S311A and
            ' LO_T_S311A.
            modData = mRtu.Read_Holding_Registers(20, 4)

            If modData.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            val_long = getLong(modData, 0)

            db = addDP(val_long, DP.Value)
            HI_T_S311A = db
            If db < numHI_T.Minimum Then
                numHI_T.Value = numHI_T.Minimum
            ElseIf db > numHI_T.Maximum Then
                numHI_T.Value = numHI_T.Maximum
            Else
                numHI_T.Value = db
            End If

            val_long = getLong(modData, 2)
            db = addDP(val_long, DP.Value)
            LO_T_S311A = db
            If db < numLO_T.Minimum Then
                numLO_T.Value = numLO_T.Minimum
            ElseIf db > numLO_T.Maximum Then
                numLO_T.Value = numLO_T.Maximum
            Else
                numLO_T.Value = db
            End If

            ' The stored limits are overwritten with the clamped control values, so they always
            ' lie within the controls' ranges, and the new copies start equal to them.
            LO_T_S311A = numLO_T.Value
            HI_T_S311A = numHI_T.Value

            newHI_T_S311A = HI_T_S311A
            newLO_T_S311A = LO_T_S311A

            pBar2.Value = 70

            ' Registers 24-27 go to Hi_D and Lo_D unscaled, with no addDP; Hi_D is later the
            ' divisor in calcoloVALI.
            modData = mRtu.Read_Holding_Registers(24, 4)
            If modData.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            val_long = getLong(modData, 0)
            If val_long < Hi_D.Minimum Then
                Hi_D.Value = Hi_D.Minimum
            ElseIf val_long > Hi_D.Maximum Then
                Hi_D.Value = Hi_D.Maximum
            Else
                Hi_D.Value = val_long
            End If

            val_long = getLong(modData, 2)
            If val_long < Lo_D.Minimum Then
                Lo_D.Value = Lo_D.Minimum
            ElseIf val_long > Lo_D.Maximum Then
                Lo_D.Value = Lo_D.Maximum
            Else
                Lo_D.Value = val_long
            End If


            pBar2.Value = 80

            ' numTotValint is also the range that calcoloVALI checks its results against.
            modData = mRtu.Read_Holding_Registers(28, 2)
            If modData.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            val_long = getLong(modData, 0)
            If val_long < numTotValint.Minimum Then
                numTotValint.Value = numTotValint.Minimum
            ElseIf val_long > numTotValint.Maximum Then
                numTotValint.Value = numTotValint.Maximum
            Else
                numTotValint.Value = val_long
            End If
            pBar2.Value = 90

            ' Register 30 splits into the address (high byte) and parity index (low byte),
            ' register 31 into baud index and delay; cmbMBon is set to index 0 whatever the
            ' registers hold.
            modData = mRtu.Read_Holding_Registers(30, 2)
            If modData.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            cmbMBon.SelectedIndex = 0
            numMBaddr.Value = modData(0) \ 256
            cmbMBparity.SelectedIndex = modData(0) Mod 256
            cmbMBbaud.SelectedIndex = modData(1) \ 256
            numMBdelay.Value = modData(1) Mod 256

            pBar2.Value = 100

            ' On success the port is closed here. Setting cmbScaleUnit can fire its handler, which
            ' rebuilds the totalizer list from the Hi_D and DP just read.
            mCom.Serial_Close()
            cmbScaleUnit.SelectedIndex = 0
            visualizzaMsg(My.Resources.ReadOk)
            Return True

        Catch ex As Exception
            rcvModbusError(ex)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Shared failure path: ex is Nothing for an empty reply and the caught exception otherwise;
    ''' the port is closed either way.
    ''' </summary>
    Private Sub rcvModbusError(ByVal ex As Exception)
        If mCom.Serial_isOpen Then mCom.Serial_Close()
        visualizzaMsgErrore(My.Resources.ReadErr, ex)
    End Sub
    'scrittura modbus
    Private Sub btnSendS311A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendS311A.Click
        If offline Then
            ' When offline and the search fails, nothing is sent; the wizard moves to state 20
            ' with parity index 0 and baud index 6, and aggiornaPorte runs once before the timer
            ' starts.
            If Not ricercaOffline() Then
                stato = 20
                nuovaTab()
                btnIndietro.Enabled = True : btnAvanti.Enabled = True
                cmbModbusParity.SelectedIndex = 0
                cmbModbusBaud.SelectedIndex = 6
                aggiornaPorte()
                tmrPorte.Start()
                Return
            End If
        End If
        ' Both buttons stay disabled while sendModbus runs inside this handler, so a second click
        ' cannot start another send; the bar is hidden again afterwards.
        btnChangeCfg.Enabled = False : btnSendS311A.Enabled = False
        pBar3.Value = 0 : pBar3.Visible = True
        sendModbus(pBar3, True)
        btnChangeCfg.Enabled = True : btnSendS311A.Enabled = True
        pBar3.Value = 0 : pBar3.Visible = False
    End Sub

    Private Sub btnChangeCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeCfg.Click
        ' Goes back to wizard state 1 and re-enables the navigation buttons.
        stato = 1
        nuovaTab()
        btnIndietro.Enabled = True : btnAvanti.Enabled = True
    End Sub
#End Region

#Region "metodi di dratefen"

    Private Sub cmbTempRis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTempRis.SelectedIndexChanged, cmbTempUnit.SelectedIndexChanged
        updateTempRis()
    End Sub
    ''' <summary>
    ''' With resolution index 0 the preview shows a whole number, with index 1 one decimal;
    ''' cmbTempUnit index 0 picks 20 and any other index 68. For input types above index 2 the
    ''' resolution also sets DP to 0 or 1.
    ''' </summary>
    Private Sub updateTempRis()
        If cmbTempRis.SelectedIndex = 0 Then
            If cmbTempUnit.SelectedIndex = 0 Then
                Anteprima_gradi.Text = "20"
            Else
                Anteprima_gradi.Text = "68"
            End If
            If Inpt_type.SelectedIndex > 2 Then DP.Value = 0
        Else
            If cmbTempUnit.SelectedIndex = 0 Then
                Anteprima_gradi.Text = "20.1"
            Else
                Anteprima_gradi.Text = "68.1"
            End If
            If Inpt_type.SelectedIndex > 2 Then DP.Value = 1
        End If
    End Sub

    ''' <summary>
    ''' The live test: reads the measurement, the total and the output value (registers 32-37)
    ''' with the connection's settings and closes the port again, as the other readers do.
    ''' </summary>
    Private Sub tmrTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTest.Tick
        Try
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            Dim baud As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            baud = baud.Substring(0, baud.IndexOf(" "))
            ' The parity array maps the combo index directly, so an index above 2 throws and ends
            ' in the Catch.
            Dim par() As Parity = {Parity.None, Parity.Even, Parity.Odd}
            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), baud, par(cmbModbusParity.SelectedIndex), 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 1
            mRtu.Address = numModbusAddr.Value
            mRtu.Timeout = 300
            ' Registers 32-37 hold three values read by getFloat at offsets 0, 2 and 4; an empty
            ' reply leaves the text boxes unchanged.
            Dim v() As Integer = mRtu.Read_Holding_Registers(32, 6)
            mCom.Serial_Close()
            If v.Length = 0 Then Return
            ' The measurement uses DP decimals and the total DP_T decimals, so with DP 2 the
            ' format is "F2" and 12.345 shows as 12.35 (or 12.34 if the stored float is slightly
            ' below).
            txtMisuraIstantanea.Text = getFloat(v, 0).ToString("F" & DP.Value)
            txtMisuraTot.Text = getFloat(v, 2).ToString("F" & DP_T.Value)
            Dim uscita As Single = getFloat(v, 4)
            txtUscitaValore.Text = uscita.ToString("F1")
            txtUscitaUnitaMisura.Text = txtUscitaMax.Text
            ' The output as a share of its range; an output type with no range shows 0.
            If numUscitaMax.Value > numUscitaMin.Value Then
                ' With min 4, max 20 and output 12, (12-4)*100/16 gives 50; results are clamped to
                ' 0..100 so the bar never gets an invalid value.
                pbarUscita.Value = Math.Max(0, Math.Min(100, (uscita - numUscitaMin.Value) * 100 / (numUscitaMax.Value - numUscitaMin.Value)))
            Else
                pbarUscita.Value = 0
            End If
        Catch ex As Exception
            ' Errors are swallowed after closing the port, so a failed poll just skips this tick.
            If mCom.Serial_isOpen Then mCom.Serial_Close()
        End Try
    End Sub

    Private Sub DP_T_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DP_T.ValueChanged
        txtTotPreview.Text = exampleTotDP(DP_T.Value)
    End Sub
    ''' <summary>
    ''' Scales v by 9999 and divides by Hi_D, then rounds; -1 marks a rejected value when the
    ''' rounding error exceeds 5% of the scaled value or the result lies outside numTotValint's
    ''' range. With Hi_D 1000, v 1000 gives 9999, while v 0.05 gives 0.49995, which rounds to 0 and
    ''' is rejected. A Hi_D of 0 makes CDec throw, which also returns -1.
    ''' </summary>
    Private Function calcoloVALI(ByVal v As Double) As Int32
        Try
            v = v * (10 ^ 4 - 1)
            v = v / Hi_D.Value
            Dim newv As Double = Decimal.Round(CDec(v))
            Dim diff As Double = v - newv
            If diff < 0 Then diff = -diff
            If diff / v > 0.05 Then 'errore del 5%
                Return -1
            End If
            If newv > numTotValint.Maximum Or newv < numTotValint.Minimum Then
                Return -1
            End If
            Return newv

        Catch ex As Exception
            Return -1
        End Try
    End Function
    Private Sub cmbTotUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTotUnit.SelectedIndexChanged
        ' Index 0 is the custom unit, which lets the value be typed in; every other index takes
        ' its stored value from VALIs(index - 1).
        If cmbTotUnit.SelectedIndex = 0 Then
            numTotValint.Enabled = True
        Else
            numTotValint.Value = VALIs(cmbTotUnit.SelectedIndex - 1)
            numTotValint.Enabled = False
        End If
    End Sub
    Private Sub cmbScaleUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScaleUnit.SelectedIndexChanged
        'change unit con max number of digit acceptable per eng unit
        If cmbScaleUnit.SelectedIndex >= 0 And cmbScaleUnit.SelectedIndex <= 2 Then
            ' Indexes come in groups of three per unit resource, and the factor is 60 to the power
            ' of the position within the group, divided by 10^DP. Index 4 with DP 1 gives 60/10 =
            ' 6 for UnitaLitri; indexes 9 and up use UnitaKG.
            buildCmbTot(My.Resources.UnitaPers, (60 ^ cmbScaleUnit.SelectedIndex) / (10 ^ DP.Value))
        ElseIf cmbScaleUnit.SelectedIndex >= 3 And cmbScaleUnit.SelectedIndex <= 5 Then
            buildCmbTot(My.Resources.UnitaLitri, (60 ^ (cmbScaleUnit.SelectedIndex - 3)) / (10 ^ DP.Value))
        ElseIf cmbScaleUnit.SelectedIndex >= 6 And cmbScaleUnit.SelectedIndex <= 8 Then
            buildCmbTot(My.Resources.UnitaM3, (60 ^ (cmbScaleUnit.SelectedIndex - 6)) / (10 ^ DP.Value))
        Else
            buildCmbTot(My.Resources.UnitaKG, (60 ^ (cmbScaleUnit.SelectedIndex - 9)) / (10 ^ DP.Value))
        End If
        ' When at least one multiple was accepted, the first one is selected and the value locked;
        ' otherwise only the custom entry remains and the value is editable.
        If cmbTotUnit.Items.Count > 1 Then 'seleziono la prima unita totalizzatore al volo
            cmbTotUnit.SelectedIndex = 1
            numTotValint.Enabled = False
            numTotValint.Value = VALIs(0)
        Else
            cmbTotUnit.SelectedIndex = 0
            numTotValint.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The first item is always the custom unit; then Hi_D times factor is tried divided by 1, 10,
    ''' 100 and 1000, and each multiple calcoloVALI accepts adds an item with its suffix and a
    ''' matching VALIs entry, so VALIs(i) belongs to item i + 1.
    ''' </summary>
    Private Sub buildCmbTot(ByVal s As String, ByVal factor As Double)
        cmbTotUnit.Items.Clear()
        cmbTotUnit.Items.Add(My.Resources.UnitaPers)
        ' Clearing VALIs and its counter together keeps their entries aligned with the freshly
        ' built items.
        dimVALIS = 0 : VALIs = {}

        Dim val As Int32
        val = calcoloVALI(Hi_D.Value * factor)
        If val <> -1 Then cmbTotUnit.Items.Add(s) : ReDim Preserve VALIs(dimVALIS) : VALIs(dimVALIS) = val : dimVALIS += 1

        val = calcoloVALI((Hi_D.Value * factor) / 10)
        If val <> -1 Then cmbTotUnit.Items.Add(s & "*10") : ReDim Preserve VALIs(dimVALIS) : VALIs(dimVALIS) = val : dimVALIS += 1

        val = calcoloVALI((Hi_D.Value * factor) / 100)
        If val <> -1 Then cmbTotUnit.Items.Add(s & "*100") : ReDim Preserve VALIs(dimVALIS) : VALIs(dimVALIS) = val : dimVALIS += 1

        val = calcoloVALI((Hi_D.Value * factor) / 1000)
        If val <> -1 Then cmbTotUnit.Items.Add(s & "*1000") : ReDim Preserve VALIs(dimVALIS) : VALIs(dimVALIS) = val : dimVALIS += 1
    End Sub
#End Region

#Region "before to Modnet"
    Private Sub cmbVisAcc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVisAcc.SelectedIndexChanged

    End Sub
#End Region
End Class
