''' <summary>
''' Finding the meter: automatic search, manual connection and offline work.
''' </summary>
Public Class ConnectionTests

    <Fact>
    Public Sub AutomaticSearchFindsTheMeterAtItsAddress()
        ' The meter answers only at address 7, so the search has to try addresses until it reaches
        ' 7 and report it with the line settings it found.
        Using m As New Meter("--address 7 --digits 6 --fw 107"), w As New Wizard()
            w.Avanti()
            w.Click(w.Form.btnRicercaAut)
            Assert.Equal(My.Resources.ConnessoAS311A & " : " & Meter.Line & " Addr : 7 Baud : 38400 Parity : None", w.Message())
            w.WaitPage(w.Form.TabPage27)
            ' The status text ends with the firmware number the meter was started with.
            Assert.Equal(My.Resources.StConnesso6 & "107", w.UI(Function() w.Form.txtStato.Text))
        End Using
    End Sub

    <Fact>
    Public Sub AutomaticSearchWithoutMeterEndsOnTheConnectionPage()
        Using w As New Wizard()
            w.Avanti()
            w.Click(w.Form.btnRicercaAut)
            ' With nothing on the line, the search reports failure and leaves the wizard on the
            ' connection page with the status unchanged.
            Assert.Equal(My.Resources.NonTrovatoS311A, w.Message())
            w.WaitPage(w.Form.TabPage20)
            Assert.Equal(My.Resources.StNonConnesso, w.UI(Function() w.Form.txtStato.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ManualConnectionNeedsTheMeterAddress()
        Using w As New Wizard()
            w.Avanti()
            w.Press(w.Form.btnRicercaMan)
            ' Before the meter starts, its line is not in the list; the sleep below gives the list
            ' time to include it.
            Assert.DoesNotContain(Meter.Line, w.UI(Function() w.Form.cmbModbusCom.Items.Cast(Of String).ToArray()))
            Using m As New Meter("--address 3 --model 1 --fw 110 --baud 9600 --parity E")
                ' tmrPorte keeps the port list current.
                Threading.Thread.Sleep(2500)
                w.Act(Sub()
                          ' The message asserted below expects these indexes to give 9600 baud and
                          ' even parity, the settings the meter was started with.
                          w.Form.cmbModbusBaud.SelectedIndex = 3
                          w.Form.cmbModbusParity.SelectedIndex = 1
                      End Sub)
                ' At address 5 nothing answers, and the wizard stays on the manual connection
                ' page, so the same page can try again at address 3.
                Assert.Equal(My.Resources.NonConnessoaS311A, w.Connect(5, False))
                Assert.Same(w.Form.TabPage22, w.Page)
                Assert.Equal(My.Resources.ConnessoAS311A & " : " & Meter.Line & " Addr : 3 Baud : 9600 Parity : Even", w.Connect(3, False))
                w.WaitPage(w.Form.TabPage27)
                Assert.Equal(My.Resources.StConnesso11 & "110", w.UI(Function() w.Form.txtStato.Text))
                ' The port opens again with the same parity.
                Assert.Equal(My.Resources.ReadOk, w.ReadMeter())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OfflineSendFindsTheMeterAtItsFactorySettings()
        Using w As New Wizard()
            w.Avanti()
            w.Press(w.Form.btnOffline)
            w.Act(Sub() w.Form.cmbOffline.SelectedIndex = 2)
            w.Avanti()
            ' With offline index 2 the display maximum is eight nines, and the new configuration
            ' is written from the 8-digit default file.
            Assert.Equal(99999999D, w.UI(Function() w.Form.Hi_D.Maximum))
            w.Press(w.Form.btnNuovaCfg)
            Assert.Equal("8", w.UI(Function() clsINI.INI_LEGGI(Procedura_guidata.defaultINI8, "S311A", "DIGITS", "")))
            w.Avanti(11)
            Assert.Same(w.Form.TabPage26, w.Page)
            ' No meter: the connection page, set for the factory settings.
            w.Press(w.Form.Btn_InviaCfg)
            ' The send finds no meter, and the wizard moves to the connection page instead of
            ' reporting success.
            Assert.Same(w.Form.TabPage22, w.Page)
            Assert.Equal(6, w.UI(Function() w.Form.cmbModbusBaud.SelectedIndex))
            ' Back to the start, and the same offline configuration is built again, this time with
            ' a meter on the line.
            w.Press(w.Form.btnConnessione)
            Using m As New Meter("--digits 8")
                w.Press(w.Form.btnOffline)
                w.Act(Sub() w.Form.cmbOffline.SelectedIndex = 2)
                w.Avanti()
                w.Press(w.Form.btnNuovaCfg)
                w.Avanti(11)
                w.Click(w.Form.Btn_InviaCfg)
                Assert.Equal(My.Resources.SendOk, w.Message())
                ' The meter was started with no --fw, and the status expects firmware 105.
                Assert.Equal(My.Resources.StConnesso8 & "105", w.UI(Function() w.Form.txtStato.Text))
                ' Writes holds every write printed, so Contains finds this one among all those
                ' sent.
                Assert.Contains("write 24 0 1000 0 0", m.Writes)
            End Using
        End Using
    End Sub

End Class
