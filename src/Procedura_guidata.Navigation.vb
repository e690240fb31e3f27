' Drives a guided setup wizard that shows one tab page per step, numbered by `stato`. It also
' finds a meter over serial Modbus RTU. Some handlers enable group boxes and set numeric ranges
' from the input type, decimal count (`DP`), digit count (`ncifre`) and `model`; others build
' sample display strings. The back button and the search buttons change `stato` and then call
' nuovaTab to swap in the matching page. checkConnected is the one probe used by the quick offline
' check and by the automatic search. It fills the meter fields and calls setLimits. The automatic
' search keeps its position in the `ra_*` and `ricaut*` fields between timer ticks.
Imports System.Windows.Forms

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    ' Automatic search: the plan, one "baudIndex,parity,first-last" entry per range of addresses,
    ' the first the meter's factory setting, and where the search stands.
    Dim ra_values() As String = {"6,0,1-247"}
    ''' <summary>
    ''' Port names from mCom.Get_Serial, sorted then reversed at search start; ricautIndCom indexes
    ''' this array and is later reused as the cmbModbusCom index.
    ''' </summary>
    Dim ricautComs() As String
    ''' <summary>
    ''' ra_index picks the entry of ra_values being scanned, ra_addr is the next address to probe
    ''' and ra_addr_max the last one of that entry's range; ra_tent counts probes and ra_total is
    ''' the expected number of probes, both for the progress bar.
    ''' </summary>
    Dim ricautIndCom, ra_index, ra_addr, ra_addr_max, ra_tent, ra_total As Integer
    ''' <summary>
    ''' False means the next tick must load the address range bounds from ra_values(ra_index) before
    ''' probing.
    ''' </summary>
    Dim ra_newAddr As Boolean
    Dim ricautAddr, ricautBaud, ricautParity As Integer

    ' Features of the connected meter, from register 60.
    Dim ability As Integer
    ''' <summary>
    ''' Filled by checkConnected from bits 14 and 15 of the register 60 word; ability comes from
    ''' bits 12-13 of the same word.
    ''' </summary>
    Dim flag_integral, display_tot As Boolean

    ''' <summary>
    ''' The filter level can be set only while the filter is on.
    ''' </summary>
    Private Sub setStato4() Handles cmbFiltro.SelectedIndexChanged
        If cmbFiltro.SelectedIndex = 0 Then
            gboxFiltro.Enabled = False
        Else
            gboxFiltro.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Showing the total is offered only for the operating modes that have one (0 and 2).
    ''' </summary>
    Private Sub setStato8() Handles cmbFunz.SelectedIndexChanged
        If cmbFunz.SelectedIndex = 0 Or cmbFunz.SelectedIndex = 2 Then
            gboxVisAcc.Enabled = True
        Else
            gboxVisAcc.Enabled = False
        End If
    End Sub


#Region " dgbox uscita "
    ''' <summary>
    ''' Alarm 2 switch: index 0 disables its four group boxes. In every case the threshold and
    ''' hysteresis fields then get their unit text and limits, following the same rules setStato12
    ''' applies to numLO_T and numHI_T.
    ''' </summary>
    Private Sub setStato11() Handles cmbAllarme2on.SelectedIndexChanged
        If cmbAllarme2on.SelectedIndex = 0 Then
            gboxAl2_1.Enabled = False
            gboxAl2_2.Enabled = False
            gboxAl2_3.Enabled = False
            gBoxAl2_4.Enabled = False
        Else
            gboxAl2_1.Enabled = True
            gboxAl2_2.Enabled = True
            gboxAl2_3.Enabled = True
            gBoxAl2_4.Enabled = True
        End If

        ' Input types past index 2 take their unit from cmbTempUnit and a fixed range; lower
        ' indices use the scale unit and a range sized by the meter's digit count.
        If Inpt_type.SelectedIndex > 2 Then
            If cmbTempUnit.SelectedIndex = 0 Then
                txtAllarme2soglia.Text = cmbTempUnit.Items(0)
                txtAllarme2isteresi.Text = cmbTempUnit.Items(0)
            Else
                txtAllarme2soglia.Text = cmbTempUnit.Items(1)
                txtAllarme2isteresi.Text = cmbTempUnit.Items(1)
            End If
            ' With no decimals the range is -460..3400 in whole steps. With decimals, a 4-digit
            ' meter narrows to -199.9..999.9, and other meters keep -460..3400 in 0.1 steps.
            If DP.Value = 0 Then
                numAllarme2Soglia.Minimum = -460
                numAllarme2Soglia.Maximum = 3400
                numAllarme2Soglia.DecimalPlaces = 0
                numAllarme2Soglia.Increment = 1

                numAllarme2isteresi.Minimum = -460
                numAllarme2isteresi.Maximum = 3400
                numAllarme2isteresi.DecimalPlaces = 0
                numAllarme2isteresi.Increment = 1
            Else
                If ncifre = 4 Then
                    numAllarme2Soglia.Minimum = -199.9
                    numAllarme2Soglia.Maximum = 999.9
                    numAllarme2Soglia.DecimalPlaces = 1
                    numAllarme2Soglia.Increment = 0.1

                    numAllarme2isteresi.Minimum = -199.9
                    numAllarme2isteresi.Maximum = 999.9
                    numAllarme2isteresi.DecimalPlaces = 1
                    numAllarme2isteresi.Increment = 0.1
                Else
                    numAllarme2Soglia.Minimum = -460
                    numAllarme2Soglia.Maximum = 3400
                    numAllarme2Soglia.DecimalPlaces = 1
                    numAllarme2Soglia.Increment = 0.1

                    numAllarme2isteresi.Minimum = -460
                    numAllarme2isteresi.Maximum = 3400
                    numAllarme2isteresi.DecimalPlaces = 1
                    numAllarme2isteresi.Increment = 0.1
                End If
            End If
        Else
            txtAllarme2soglia.Text = cmbScaleUnit.SelectedItem
            txtAllarme2isteresi.Text = cmbScaleUnit.SelectedItem
            ' Model 1 always gets the 4-digit bounds whatever ncifre holds, as exampleTotDP also
            ' treats model 1 apart.
            If model = 1 Then
                ' Bounds go through addDP with the decimal count. Increment is one unit of the
                ' last decimal place: DP.Value 2 gives 1 / 10 ^ 2 = 0.01.
                numAllarme2Soglia.Minimum = addDP(1999 * -1, DP.Value)
                numAllarme2Soglia.Maximum = addDP(9999, DP.Value)
                numAllarme2Soglia.DecimalPlaces = DP.Value
                numAllarme2Soglia.Increment = 1 / 10 ^ DP.Value

                numAllarme2isteresi.Minimum = addDP(1999 * -1, DP.Value)
                numAllarme2isteresi.Maximum = addDP(9999, DP.Value)
                numAllarme2isteresi.DecimalPlaces = DP.Value
                numAllarme2isteresi.Increment = 1 / 10 ^ DP.Value
            Else
                ' ncifre 4 gives -1999..9999, 6 gives -199999..999999, and any other value falls
                ' to the 8-digit bounds.
                If ncifre = 4 Then
                    numAllarme2Soglia.Minimum = addDP(1999 * -1, DP.Value)
                    numAllarme2Soglia.Maximum = addDP(9999, DP.Value)
                    numAllarme2Soglia.DecimalPlaces = DP.Value
                    numAllarme2Soglia.Increment = 1 / 10 ^ DP.Value

                    numAllarme2isteresi.Minimum = addDP(1999 * -1, DP.Value)
                    numAllarme2isteresi.Maximum = addDP(9999, DP.Value)
                    numAllarme2isteresi.DecimalPlaces = DP.Value
                    numAllarme2isteresi.Increment = 1 / 10 ^ DP.Value
                ElseIf ncifre = 6 Then
                    numAllarme2Soglia.Minimum = addDP(199999 * -1, DP.Value)
                    numAllarme2Soglia.Maximum = addDP(999999, DP.Value)
                    numAllarme2Soglia.DecimalPlaces = DP.Value
                    numAllarme2Soglia.Increment = 1 / 10 ^ DP.Value

                    numAllarme2isteresi.Minimum = addDP(199999 * -1, DP.Value)
                    numAllarme2isteresi.Maximum = addDP(999999, DP.Value)
                    numAllarme2isteresi.DecimalPlaces = DP.Value
                    numAllarme2isteresi.Increment = 1 / 10 ^ DP.Value
                Else
                    numAllarme2Soglia.Minimum = addDP(19999999 * -1, DP.Value)
                    numAllarme2Soglia.Maximum = addDP(99999999, DP.Value)
                    numAllarme2Soglia.DecimalPlaces = DP.Value
                    numAllarme2Soglia.Increment = 1 / 10 ^ DP.Value

                    numAllarme2isteresi.Minimum = addDP(19999999 * -1, DP.Value)
                    numAllarme2isteresi.Maximum = addDP(99999999, DP.Value)
                    numAllarme2isteresi.DecimalPlaces = DP.Value
                    numAllarme2isteresi.Increment = 1 / 10 ^ DP.Value
                End If
            End If
        End If

    End Sub

    Private Sub setStato12() Handles cmbUscitaOn.SelectedIndexChanged
        ' setta estremi analogico
        If cmbUscitaOn.SelectedIndex = 0 Then
            gboxUscita1.Enabled = False
            gboxUscita2.Enabled = False
            gboxUscita3.Enabled = False
        Else
            gboxUscita1.Enabled = True
            gboxUscita2.Enabled = True
            gboxUscita3.Enabled = True
            ' Output type 3 leaves only gboxUscita1 usable; further down, its endpoints are forced
            ' to 0 with a blank unit.
            If cmbUscitaTipo.SelectedIndex = 3 Then
                gboxUscita2.Enabled = False
                gboxUscita3.Enabled = False
            Else
                gboxUscita2.Enabled = True
                gboxUscita3.Enabled = True
            End If
        End If

        If Inpt_type.SelectedIndex > 2 Then
            If cmbTempUnit.SelectedIndex = 0 Then
                txtLO_T.Text = cmbTempUnit.Items(0)
                txtHI_T.Text = cmbTempUnit.Items(0)
            Else
                txtLO_T.Text = cmbTempUnit.Items(1)
                txtHI_T.Text = cmbTempUnit.Items(1)
            End If

            If DP.Value = 0 Then
                numLO_T.Minimum = -460
                numLO_T.Maximum = 3400
                numLO_T.DecimalPlaces = 0
                numLO_T.Increment = 1

                numHI_T.Minimum = -460
                numHI_T.Maximum = 3400
                numHI_T.DecimalPlaces = 0
                numHI_T.Increment = 1

            ElseIf ncifre = 4 Then
                numLO_T.Minimum = -199.9
                numLO_T.Maximum = 999.9
                numLO_T.DecimalPlaces = 1
                numLO_T.Increment = 0.1

                numHI_T.Minimum = -199.9
                numHI_T.Maximum = 999.9
                numHI_T.DecimalPlaces = 1
                numHI_T.Increment = 0.1
            Else
                numLO_T.Minimum = -460
                numLO_T.Maximum = 3400
                numLO_T.DecimalPlaces = 1
                numLO_T.Increment = 0.1

                numHI_T.Minimum = -460
                numHI_T.Maximum = 3400
                numHI_T.DecimalPlaces = 1
                numHI_T.Increment = 0.1
            End If
        Else
            If Inpt_type.SelectedIndex = 0 Then  ' mA
                txtLO_T.Text = cmbScaleUnit.SelectedItem
                txtHI_T.Text = cmbScaleUnit.SelectedItem
            ElseIf Inpt_type.SelectedIndex = 1 Then ' V
                txtLO_T.Text = cmbScaleUnit.SelectedItem
                txtHI_T.Text = cmbScaleUnit.SelectedItem
            Else  ' Rel
                txtLO_T.Text = cmbScaleUnit.SelectedItem
                txtHI_T.Text = cmbScaleUnit.SelectedItem
            End If

            If model = 1 Then
                numLO_T.Minimum = addDP(1999 * -1, DP.Value)
                numLO_T.Maximum = addDP(9999, DP.Value)
                numLO_T.DecimalPlaces = DP.Value
                numLO_T.Increment = 1 / 10 ^ DP.Value

                numHI_T.Minimum = addDP(1999 * -1, DP.Value)
                numHI_T.Maximum = addDP(9999, DP.Value)
                numHI_T.DecimalPlaces = DP.Value
                numHI_T.Increment = 1 / 10 ^ DP.Value
            Else
                If ncifre = 4 Then

                    numLO_T.Minimum = addDP(1999 * -1, DP.Value)
                    numLO_T.Maximum = addDP(9999, DP.Value)
                    numLO_T.DecimalPlaces = DP.Value
                    numLO_T.Increment = 1 / 10 ^ DP.Value

                    numHI_T.Minimum = addDP(1999 * -1, DP.Value)
                    numHI_T.Maximum = addDP(9999, DP.Value)
                    numHI_T.DecimalPlaces = DP.Value
                    numHI_T.Increment = 1 / 10 ^ DP.Value
                ElseIf ncifre = 6 Then
                    numLO_T.Minimum = addDP(199999 * -1, DP.Value)
                    numLO_T.Maximum = addDP(999999, DP.Value)
                    numLO_T.DecimalPlaces = DP.Value
                    numLO_T.Increment = 1 / 10 ^ DP.Value

                    numHI_T.Minimum = addDP(199999 * -1, DP.Value)
                    numHI_T.Maximum = addDP(999999, DP.Value)
                    numHI_T.DecimalPlaces = DP.Value
                    numHI_T.Increment = 1 / 10 ^ DP.Value
                Else
                    numLO_T.Minimum = addDP(19999999 * -1, DP.Value)
                    numLO_T.Maximum = addDP(99999999, DP.Value)
                    numLO_T.DecimalPlaces = DP.Value
                    numLO_T.Increment = 1 / 10 ^ DP.Value

                    numHI_T.Minimum = addDP(19999999 * -1, DP.Value)
                    numHI_T.Maximum = addDP(99999999, DP.Value)
                    numHI_T.DecimalPlaces = DP.Value
                    numHI_T.Increment = 1 / 10 ^ DP.Value
                End If
            End If
        End If


        ' Increment 0 makes the up/down arrows add nothing, and ReadOnly blocks typing, so the
        ' output endpoints change only through the assignments below.
        numUscitaMax.Increment = 0
        numUscitaMax.DecimalPlaces = 1
        numUscitaMin.Increment = 0
        numUscitaMin.DecimalPlaces = 1


        numUscitaMax.ReadOnly = True
        numUscitaMin.ReadOnly = True


        ' Type 0 is 0-10 V, 1 is 4-20 mA, 2 is 0-20 mA, and any other index is 0-0 with no unit.
        If cmbUscitaTipo.SelectedIndex = 0 Then
            txtUscitaMax.Text = "V"
            txtUscitaMin.Text = "V"

            ' Limits are set before Value because NumericUpDown rejects a Value outside
            ' Minimum..Maximum. Maximum comes first so that raising Minimum to 4 never exceeds an
            ' older Maximum of 0.
            numUscitaMax.Maximum = 10
            numUscitaMax.Minimum = 0
            numUscitaMin.Maximum = 10
            numUscitaMin.Minimum = 0
            numUscitaMax.Value = 10
            numUscitaMin.Value = 0

        ElseIf cmbUscitaTipo.SelectedIndex = 1 Then
            txtUscitaMax.Text = "mA"
            txtUscitaMin.Text = "mA"

            numUscitaMax.Maximum = 20
            numUscitaMax.Minimum = 4
            numUscitaMin.Maximum = 20
            numUscitaMin.Minimum = 4

            numUscitaMax.Value = 20
            numUscitaMin.Value = 4
        ElseIf cmbUscitaTipo.SelectedIndex = 2 Then
            txtUscitaMax.Text = "mA"
            txtUscitaMin.Text = "mA"

            numUscitaMax.Maximum = 20
            numUscitaMax.Minimum = 0
            numUscitaMin.Maximum = 20
            numUscitaMin.Minimum = 0
            numUscitaMax.Value = 20
            numUscitaMin.Value = 0
        Else
            txtUscitaMax.Text = ""
            txtUscitaMin.Text = ""

            numUscitaMax.Maximum = 0
            numUscitaMax.Minimum = 0
            numUscitaMin.Maximum = 0
            numUscitaMin.Minimum = 0
            numUscitaMax.Value = 0
            numUscitaMin.Value = 0
        End If

    End Sub
#End Region

    ''' <summary>
    ''' This formats Hi_D as it would look with ndp decimals. For example, Hi_D 12345 with ndp 2
    ''' gives "123.45".
    ''' </summary>
    Private Function exampleDP(ByVal ndp As Integer) As String
        Dim hd As Double
        Dim fstr As String
        hd = Hi_D.Value / (10 ^ ndp)
        ' For ndp 2 the format becomes "{0:0.00}" and for ndp 0 "{0:0}". String.Format rounds to
        ' that many places and writes the current culture's decimal separator.
        fstr = "{0:0"
        If ndp > 0 Then fstr &= "."
        For i = 1 To ndp
            fstr &= "0"
        Next
        fstr &= "}"
        Return String.Format(fstr, hd)
    End Function

    ''' <summary>
    ''' This builds a sample digit string with the point after digit n - ndp. For example, n 7 and
    ''' ndp 2 give "12345.67". Model 1 always shows 7 digits.
    ''' </summary>
    Private Function exampleTotDP(ByVal ndp As Integer) As String
        Dim n As Integer
        Dim s As String
        s = ""
        If model = 1 Then
            n = 7
        Else
            n = ncifre
        End If
        ' The digits are simply the position numbers 1..n. If ndp is n or more, i never equals n -
        ' ndp, so no point is placed: n 4 with ndp 4 gives "1234".
        For i = 1 To n
            If ndp > 0 Then
                If i = n - ndp Then
                    s &= String.Format("{0:d1}", i) & "."
                Else
                    s &= String.Format("{0:d1}", i)
                End If
            Else
                s &= String.Format("{0:d1}", i)
            End If
        Next
        Return s
    End Function

    ''' <summary>
    ''' Expects one page already present. It removes it and adds tabs(stato), so the control always
    ''' holds just the page for the current step. Every change to stato must be followed by a call
    ''' here.
    ''' </summary>
    Private Sub nuovaTab()
        TabControl1.TabPages.RemoveAt(0)
        TabControl1.TabPages.Add(tabs(stato))
        TabControl1.TabPages(0).Text = ""
    End Sub

    ''' <summary>
    ''' Tries only one setting on each port: 38400 baud, parity code 0, address 1. The first port
    ''' that answers is selected, and the controls are set to parity index 0, address 1 and baud
    ''' index 6.
    ''' </summary>
    Private Function ricercaOffline() As Boolean
        Dim st() As String
        st = mCom.Get_Serial()
        ' Sort then Reverse gives descending string order, not numeric: "COM1", "COM10", "COM3"
        ' become "COM3", "COM10", "COM1".
        Array.Sort(st)
        Array.Reverse(st)
        If st.Length > 0 Then
            cmbModbusCom.Items.Clear()
            cmbModbusCom.Items.AddRange(st)
            cmbModbusCom.SelectedIndex = 0
            For i = 0 To st.Length - 1
                If checkConnected(st(i), 38400, 0, 1) Then
                    cmbModbusCom.SelectedIndex = i
                    cmbModbusParity.SelectedIndex = 0
                    numModbusAddr.Value = 1
                    cmbModbusBaud.SelectedIndex = 6
                    showStato()
                    Return True
                End If
            Next
        End If
        txtStato.Text = My.Resources.StNonConnesso
        Return False
    End Function

    ''' <summary>
    ''' Automatic search runs one probe per tmrRicercaAut tick, so the form keeps repainting and
    ''' the progress bar moves between probes.
    ''' </summary>
    Private Sub btnRicercaAut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaAut.Click
        setOffline(False)
        stato = 19
        nuovaTab()
        setOffline(False)
        btnIndietro.Enabled = False
        btnAvanti.Enabled = False
        pBarRicercaAut.Value = 0
        ricautAddr = 1
        ricautBaud = 6
        ricautParity = 0
        ' Same descending order as ricercaOffline. This lets ricautIndCom be copied straight into
        ' cmbModbusCom.SelectedIndex when a meter is found.
        ricautComs = mCom.Get_Serial()
        Array.Sort(ricautComs)
        Array.Reverse(ricautComs)
        If ricautComs.Length > 0 Then
            ricautIndCom = 0
            ra_index = 0
            ra_newAddr = False
            Dim ra_tot_addr As Integer = 0
            ' Each entry is stripped of its baud and parity fields to leave "first-last".
            ' "6,0,1-247" counts 247 - 1 + 1 = 247 addresses, so two ports give ra_total 494.
            For i As Integer = 0 To ra_values.Length - 1
                Dim str As String
                str = ra_values(i)
                str = str.Substring(str.IndexOf(",") + 1)
                str = str.Substring(str.IndexOf(",") + 1)
                Dim p1 As String = str.Substring(0, str.IndexOf("-"))
                Dim p2 As String = str.Substring(str.IndexOf("-") + 1)
                ra_tot_addr += (CInt(p2) - CInt(p1) + 1)
            Next
            ra_total = ricautComs.Length * ra_tot_addr
            ' Starts at 1, so the first tick already shows 1 / ra_total on the progress bar.
            ra_tent = 1
            ' The tick stops the timer before probing and restarts it only after a failed probe,
            ' so probes never overlap.
            tmrRicercaAut.Start()
        Else
            ' With no serial ports there is nothing to search: the not-found step is shown with
            ' both buttons disabled.
            stato = 18
            nuovaTab()
            btnIndietro.Enabled = False
            btnAvanti.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Manual search: parity and baud default to index 0 and index 6, and the port list is rebuilt
    ''' now and on every tmrPorte tick. Going back from step 20 stops that timer.
    ''' </summary>
    Private Sub btnRicercaMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaMan.Click
        stato = 20
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
        cmbModbusParity.SelectedIndex = 0
        cmbModbusBaud.SelectedIndex = 6

        aggiornaPorte()
        tmrPorte.Start()
        setOffline(False)
    End Sub

    Private Sub aggiornaPorte()
        Try
            ' Selection is restored by position, not by name, so a changed port list may select a
            ' different port. An old index of -1 simply leaves nothing selected.
            Dim old As Integer = cmbModbusCom.SelectedIndex
            Dim st() As String
            st = mCom.Get_Serial
            Array.Sort(st)
            Array.Reverse(st)
            cmbModbusCom.Items.Clear()
            For i = 0 To st.Length - 1
                cmbModbusCom.Items.Add(st(i))
            Next
            ' Errors while listing or selecting are discarded, so the refresh timer keeps running.
            If st.Length > 0 Then cmbModbusCom.SelectedIndex = old
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tmrPorte_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPorte.Tick
        aggiornaPorte()
    End Sub

    ''' <summary>
    ''' mCom holds a single port, so any open one is closed first. The probe uses 8 data bits, one
    ''' stop bit, 100 ms timeouts and one retry. Parity code 0 is None, 1 is Even and anything else
    ''' Odd. The port is closed on every exit path.
    ''' </summary>
    Private Function checkConnected(ByVal com As String, ByVal baud As Integer, ByVal p As Integer, ByVal addr As Integer) As Boolean
        Try
            Dim par As System.IO.Ports.Parity
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            If p = 0 Then
                par = System.IO.Ports.Parity.None
            ElseIf p = 1 Then
                par = System.IO.Ports.Parity.Even
            Else
                par = System.IO.Ports.Parity.Odd
            End If
            mCom.Serial_Open(com, baud, par, 8, System.IO.Ports.StopBits.One, 100, System.IO.Ports.Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 1
            mRtu.Timeout = 100
            mRtu.Address = addr
            Dim v() As Integer
            v = mRtu.Read_Holding_Registers(0, 2)
            ' A reply of the wrong length, a high byte of register 0 other than &H19, or an
            ' exception all count as no meter. fw is written as soon as that check passes, even if
            ' reading register 60 then fails.
            If v.Length = 2 Then
                If (v(0) \ 256) = &H19 Then
                    fw = v(1)
                    v = mRtu.Read_Holding_Registers(60, 1)
                    If v.Length = 1 Then
                        ' Register 60 word &H9106 gives ncifre 6 (low byte) and model 1 (bits
                        ' 8-11). It also gives ability 1, since &H9106 \ &H1000 = 9 and 9 And 3 =
                        ' 1. Bit 14 is clear, so flag_integral is False, and bit 15 is set, so
                        ' display_tot is True.
                        ncifre = (v(0) And &HFF)
                        model = ((v(0) \ 256) And &HF)
                        ability = ((v(0) \ &H1000) And &H3)
                        ' The masked Integer is used as a Boolean: any nonzero result counts as
                        ' True.
                        If v(0) And &H4000 Then
                            flag_integral = True
                        Else
                            flag_integral = False
                        End If
                        If v(0) And &H8000 Then
                            display_tot = True
                        Else
                            display_tot = False
                        End If
                        mCom.Serial_Close()
                        ' setLimits runs only after every meter field is filled and the port is
                        ' closed.
                        setLimits()
                        Return True
                    End If
                End If
            End If
            mCom.Serial_Close()
            Return False
        Catch ex As Exception
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps each step to the one before it. Some steps depend on the input type or the operating
    ''' mode, and some also stop a timer or reset the connection text. Steps with no branch here,
    ''' such as 18 or 19, keep their stato, and nuovaTab re-adds the same page.
    ''' </summary>
    Private Sub btnIndietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndietro.Click
        ' Step 0 is the only one left by moving to a higher step. It also stops Timer1 and resets
        ' the input type to index 1.
        If stato = 0 Then
            stato = 1
            Inpt_type.SelectedIndex = 1
            Timer1.Stop()
        ElseIf stato = 1 Then
            stato = 15
            btnAvanti.Enabled = False
        ElseIf stato = 2 Then
            stato = 1
        ElseIf stato = 3 Then
            stato = 2
        ElseIf stato = 4 Then
            If Inpt_type.SelectedIndex > 2 Then
                stato = 1
            Else
                stato = 3
            End If
        ElseIf stato = 5 Then
            stato = 1
        ElseIf stato = 6 Then
            stato = 5
            updateTempRis()
        ElseIf stato = 7 Then
            stato = 13
        ElseIf stato = 8 Then
            If Inpt_type.SelectedIndex > 2 Then
                stato = 6
            Else
                stato = 4
                ' setStato4 and setStato8 rerun on return so the page's group boxes match the
                ' current combo choices.
                setStato4()
            End If
        ElseIf stato = 9 Then
            stato = 8
            setStato8()
        ElseIf stato = 10 Then
            ' Index 2 returns to step 4 and indices above 2 return to step 6. Lower indices depend
            ' on the mode: mode 0 or 2 returns to step 9 and any other mode to step 8.
            If Inpt_type.SelectedIndex >= 2 Then
                If Inpt_type.SelectedIndex > 2 Then
                    stato = 6
                Else
                    stato = 4
                    setStato4()
                End If
            ElseIf cmbFunz.SelectedIndex = 0 Or cmbFunz.SelectedIndex = 2 Then
                stato = 9
            Else
                stato = 8
                setStato8()
            End If
        ElseIf stato = 11 Then
            stato = 10
        ElseIf stato = 12 Then
            stato = 11
        ElseIf stato = 13 Then
            stato = 12
        ElseIf stato = 14 Then
            stato = 7
            setContrasto()
            btnAvanti.Enabled = True
        ElseIf stato = 15 Then
            stato = 18
            btnAvanti.Enabled = False
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 16 Then
            stato = 15
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        ElseIf stato = 17 Then
            stato = 16
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        ElseIf stato = 20 Then
            ' Leaving manual search stops the port-list refresh; leaving step 21 below stops
            ' tmrTest in the same way.
            tmrPorte.Stop()
            stato = 18
            btnAvanti.Enabled = False
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 21 Then
            tmrTest.Stop()
            stato = 15
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        ElseIf stato = 22 Then
            stato = 18
            btnAvanti.Enabled = False
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 24 Then
            stato = 17
            btnAvanti.Enabled = True
        End If
        ' Runs for every branch, including steps that matched none of them.
        nuovaTab()
    End Sub


    Private Sub btnOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffline.Click
        ' Offline mode: step 22 with the first offline choice selected, and the controls switched
        ' by setOffline(True).
        stato = 22
        nuovaTab()
        cmbOffline.SelectedIndex = 0
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
        setOffline(True)
    End Sub

    Private Sub setOffline(ByVal b As Boolean)
        ' Offline disables testing and loading from the meter. The two send buttons stay enabled
        ' in both modes.
        offline = b
        If b Then
            btnTestCfg.Enabled = False
            btnLoadS311A.Enabled = False
            btnSendS311A.Enabled = True
            Btn_InviaCfg.Enabled = True
        Else
            btnTestCfg.Enabled = True
            btnLoadS311A.Enabled = True
            btnSendS311A.Enabled = True
            Btn_InviaCfg.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' One probe per tick. Entry "6,0,1-247" yields bx 6 (the baud combo index), a baud value read
    ''' from that combo item, parity code "0" and the range 1..247. The strings s1 and s2 are
    ''' converted implicitly when passed to checkConnected's Integer parameters.
    ''' </summary>
    Private Sub tmrRicercaAut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRicercaAut.Tick
        tmrRicercaAut.Stop()
        ' Percent of probes done, stored as an Integer: probe 50 of 494 gives 5000 / 494 ≈ 10.12,
        ' shown as 10. Since ra_tent never passes ra_total, the value stays at or below 100.
        pBarRicercaAut.Value = (ra_tent * 100 / ra_total)
        ra_tent += 1
        Dim str As String
        Dim s1, s2, p1, p2 As String
        str = ra_values(ra_index)
        s1 = str.Substring(0, str.IndexOf(","))
        Dim bx As Integer = Integer.Parse(s1)
        str = str.Substring(str.IndexOf(",") + 1)
        ' The baud number is the text before the first space of the combo item, so each item must
        ' start with the number followed by a space.
        s1 = cmbModbusBaud.Items(Integer.Parse(s1))
        s1 = s1.Substring(0, s1.IndexOf(" "))
        s2 = str.Substring(0, str.IndexOf(","))
        str = str.Substring(str.IndexOf(",") + 1)
        p1 = str.Substring(0, str.IndexOf("-"))
        p2 = str.Substring(str.IndexOf("-") + 1)
        ' Bounds are loaded only when a range starts, so ra_addr keeps advancing across ticks
        ' within the same range.
        If ra_newAddr = False Then
            ra_addr = p1
            ra_addr_max = p2
            ra_newAddr = True
        End If

        ' On success the found port, baud index, parity and address are copied into the manual
        ' controls. The wizard then moves to step 15 and reports the connection. The timer is not
        ' restarted.
        If checkConnected(ricautComs(ricautIndCom), s1, s2, ra_addr) Then
            cmbModbusCom.Items.Clear()
            cmbModbusCom.Items.AddRange(ricautComs)
            cmbModbusCom.SelectedIndex = ricautIndCom
            cmbModbusBaud.SelectedIndex = bx
            cmbModbusParity.SelectedIndex = s2
            numModbusAddr.Value = ra_addr
            stato = 15
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            visualizzaMsg(My.Resources.ConnessoAS311A + " : " + cmbModbusCom.SelectedItem _
                + " Addr : " + String.Format("{0}", numModbusAddr.Value) _
                + " Baud : " + s1 + " Parity : " + cmbModbusParity.SelectedItem)
            showStato()

        Else
            ' The address advances first. Past the end of the range, the next ra_values entry is
            ' used. After the last entry, the next port is used, starting again from entry 0. When
            ' the ports run out, the not-found step is shown and the timer is left stopped.
            ra_addr += 1
            If ra_addr > ra_addr_max Then
                ra_index += 1
                If ra_index = ra_values.Length Then
                    ricautIndCom += 1
                    If ricautIndCom = ricautComs.Length Then
                        visualizzaMsg(My.Resources.NonTrovatoS311A)
                        txtStato.Text = My.Resources.StNonConnesso
                        stato = 18
                        nuovaTab()
                        btnIndietro.Enabled = False
                        btnAvanti.Enabled = False
                        Exit Sub
                    End If
                    ra_index = 0
                End If
                ra_newAddr = False
            End If
            tmrRicercaAut.Start()
        End If
    End Sub

    ''' <summary>
    ''' Starts a new configuration at step 1, with both navigation buttons enabled, and loads the
    ''' default settings from file.
    ''' </summary>
    Private Sub btnNuovaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovaCfg.Click
        stato = 1
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
        loadCfgDefFromFile()
    End Sub

End Class
