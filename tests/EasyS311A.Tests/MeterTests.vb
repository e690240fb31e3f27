''' <summary>
''' The jobs that talk to a connected meter: send, read, live test.
''' </summary>
Public Class MeterTests

    ''' <summary>Waits until the meter has printed n writes.</summary>
    Private Function Writes(m As Meter, n As Integer) As String()
        ' The meter process prints its writes asynchronously, so the queue is polled, up to a
        ' minute, before a snapshot is taken.
        Wizard.Until(Function() m.Writes.Count >= n, "fewer writes than " & n)
        Return m.Writes.ToArray()
    End Function

    <Fact>
    Public Sub SendWritesWhatThePagesShowAndReadsBackTheSame()
        Using m As New Meter("--digits 6"), w As New Wizard()
            w.Connect(1)
            w.Press(w.Form.btnNuovaCfg)
            ' Values on several pages are changed before sending; read back below, they must come
            ' out the same.
            w.Act(Sub()
                      w.Form.Lo_E.Value = 4.5D
                      w.Form.cmbAllarmeOn1.SelectedIndex = 1
                      w.Form.numAllarme1Soglia.Value = 250
                      w.Form.cmbUscitaOn.SelectedIndex = 1
                      w.Form.numLO_T.Value = 100
                  End Sub)
            w.Avanti(11)
            w.Click(w.Form.Btn_InviaCfg)
            Assert.Equal(My.Resources.SendOk, w.Message())
            ' The snapshot must equal these ten writes in this order, so a missing, extra or
            ' reordered write fails.
            Assert.Equal({"write 2 512 2000 450", "write 5 0 1 0 2 10", "write 10 0 250 0 0", "write 14 0 0 0 0 0",
                          "write 20 0 1000 0 100", "write 24 0 1000 0 0", "write 28 0 9999", "write 63 171",
                          "write 60 32774", "write 63 49568"}, Writes(m, 10))
            ' Next from the send page leads to the menu page that ReadMeter starts from.
            w.Avanti()
            Assert.Equal(My.Resources.ReadOk, w.ReadMeter())
            Assert.Equal({4.5D, 250D, 100D}, w.UI(Function() {w.Form.Lo_E.Value, w.Form.numAllarme1Soglia.Value, w.Form.numLO_T.Value}))
        End Using
    End Sub

    <Fact>
    Public Sub ReadShowsTheMeterValuesAndSendsThemBack()
        ' Not in a Using, because the meter is replaced halfway; each instance is disposed by
        ' hand.
        Dim m As New Meter("--address 2 --digits 8")
        Using w As New Wizard()
            w.Connect(2)
            Assert.Equal(My.Resources.ReadOk, w.ReadMeter())
            ' Selected indexes and the trackbar value are turned to Decimal, so that all eight
            ' compare in one array.
            Assert.Equal({1D, 4D, 20D, 1000D, 1000D, 10D, 2D, 6D},
                         w.UI(Function() {CDec(w.Form.Inpt_type.SelectedIndex), w.Form.Lo_E.Value, w.Form.Hi_E.Value, w.Form.Hi_D.Value,
                                          w.Form.numHI_T.Value, CDec(w.Form.Contrast_level.Value), w.Form.numMBaddr.Value, CDec(w.Form.cmbMBbaud.SelectedIndex)}))
            w.Click(w.Form.btnSendS311A)
            Assert.Equal(My.Resources.SendOk, w.Message())
            ' Sending right after a read writes back what was read; only the first write is
            ' checked.
            Assert.Equal("write 2 512 2000 400", Writes(m, 1)(0))
            ' A meter that does not answer at the address connected to.
            m.Dispose()
            ' A meter at address 4 does not answer requests sent to address 2, so both the send
            ' and the read must fail.
            m = New Meter("--address 4")
            w.Click(w.Form.btnSendS311A)
            Assert.Equal(My.Resources.SendErr, w.Message())
            w.Indietro()
            w.Click(w.Form.btnLoadS311A)
            Assert.Equal(My.Resources.ReadErr, w.Message())
            ' A failed read leaves the wizard on the page the read was started from.
            Assert.Same(w.Form.TabPage28, w.Page)
        End Using
        m.Dispose()
    End Sub

    <Fact>
    Public Sub LiveTestShowsTheMeterValuesUntilLeft()
        Using m As New Meter("--measure 12.25 --total 345.5 --output 5"), w As New Wizard()
            w.Connect(1)
            Assert.Equal(My.Resources.ReadOk, w.ReadMeter())
            w.Act(Sub()
                      w.Form.DP.Value = 2
                      w.Form.DP_T.Value = 1
                  End Sub)
            ' Two pages back from the read's result page is the menu page that holds the test
            ' button.
            w.Indietro(2)
            w.Press(w.Form.btnTestCfg)
            ' Live values arrive on a timer, so the test polls until the first one shows.
            Wizard.Until(Function() w.UI(Function() w.Form.txtMisuraIstantanea.Text) <> "", "no live values")
            Assert.Equal({"12.25", "345.5", "5.0", "V", "50"},
                         w.UI(Function() {w.Form.txtMisuraIstantanea.Text, w.Form.txtMisuraTot.Text, w.Form.txtUscitaValore.Text,
                                          w.Form.txtUscitaUnitaMisura.Text, CStr(w.Form.pbarUscita.Value)}))
            w.Press(w.Form.btnConnessione)
            Assert.Same(w.Form.TabPage20, w.Page)
            ' Leaving for the connection page must stop the timer that polls the meter.
            Assert.False(w.UI(Function() w.Form.tmrTest.Enabled))
        End Using
    End Sub

End Class
