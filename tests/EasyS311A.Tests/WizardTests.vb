''' <summary>
''' The wizard's pages and rules, and configurations kept in files.
''' </summary>
Public Class WizardTests

    <Fact>
    Public Sub NewConfigurationLoadsTheDefaultFileOfTheModel()
        Using w As New Wizard()
            ' Model index 1 is passed here, and the first assertion shows the wizard opening on
            ' TabPage14 with the values the default file set for that model.
            w.NewOffline(1)
            Assert.Same(w.Form.TabPage14, w.Page)
            ' Each value goes through CDec or is already Decimal, so the expected Decimal array is
            ' compared element by element. Inpt_type index 1 pairs with Lo_E 4, Hi_E 20, Hi_D
            ' 1000, and a totaliser maximum of 999999 holding 9999.
            Assert.Equal({1D, 4D, 20D, 1000D, 999999D, 9999D},
                         w.UI(Function() {CDec(w.Form.Inpt_type.SelectedIndex), w.Form.Lo_E.Value, w.Form.Hi_E.Value, w.Form.Hi_D.Value,
                                          w.Form.numTotValint.Maximum, w.Form.numTotValint.Value}))
            ' A default file of another model.
            Procedura_guidata.defaultINI6 = Procedura_guidata.defaultINI4
            ' Going back to TabPage14 makes btnNuovaCfg usable again. Because defaultINI6 now
            ' holds the other model's default file, the same button must reject it with
            ' ErrLoadFileNotValid.
            w.Indietro()
            w.Click(w.Form.btnNuovaCfg)
            Assert.Equal(My.Resources.ErrLoadFileNotValid, w.Message())
        End Using
    End Sub

    ''' <summary>
    ''' Records the starting page, then the page after each step. A walk of n steps therefore yields
    ''' n + 1 names joined by spaces.
    ''' </summary>
    Private Function Walk(w As Wizard, forward As Boolean, pages As Integer) As String
        Dim seen As New List(Of String) From {w.Page.Name}
        For i As Integer = 1 To pages
            If forward Then w.Avanti() Else w.Indietro()
            seen.Add(w.Page.Name)
        Next
        Return String.Join(" ", seen)
    End Function

    <Fact>
    Public Sub NextAndBackFollowThePagesOfTheInputType()
        Using w As New Wizard()
            w.NewOffline(0)
            w.Act(Sub() w.Form.Inpt_type.SelectedIndex = 0)
            ' Twelve names for eleven steps with Inpt_type at 0, from TabPage14 to TabPage26.
            Dim mA = "TabPage14 TabPage15 TabPage16 TabPage17 TabPage9 TabPage10 TabPage11 TabPage12 TabPage24 TabPage25 TabPage8 TabPage26"
            Assert.Equal(mA, Walk(w, True, 11))
            ' Walking back eleven steps from TabPage26 must give exactly the reverse list, ending
            ' on TabPage14 where the next step starts.
            Assert.Equal(String.Join(" ", mA.Split(" "c).Reverse()), Walk(w, False, 11))
            w.Act(Sub() w.Form.Inpt_type.SelectedIndex = 3)
            ' With Inpt_type 3, TabPage18 and TabPage19 replace TabPage15 and TabPage16, and
            ' TabPage9 and TabPage10 are skipped. That leaves ten names for nine steps.
            Assert.Equal("TabPage14 TabPage18 TabPage19 TabPage17 TabPage11 TabPage12 TabPage24 TabPage25 TabPage8 TabPage26", Walk(w, True, 9))
            ' Eight steps back end on TabPage14, so the return path mirrors the forward one for
            ' this input type too.
            Assert.Equal("TabPage26 TabPage8 TabPage25 TabPage24 TabPage12 TabPage11 TabPage19 TabPage18 TabPage14", Walk(w, False, 8))
        End Using
    End Sub

    <Fact>
    Public Sub InputTypeAndDecimalsSetTheRangesOfThePages()
        Using w As New Wizard()
            w.NewOffline(0)
            w.Act(Sub() w.Form.Inpt_type.SelectedIndex = 0)
            ' Inpt_type 0 sets the input range to 0 to 10 and cmbFunz to 0. Inpt_type 2, below,
            ' sets 0 to 99.99 and cmbFunz to 1.
            Assert.Equal({0D, 10D, 0D}, w.UI(Function() {w.Form.Lo_E.Value, w.Form.Hi_E.Value, CDec(w.Form.cmbFunz.SelectedIndex)}))
            Assert.Equal("V", w.UI(Function() w.Form.lbl_Hi_E.Text))
            w.Act(Sub() w.Form.Inpt_type.SelectedIndex = 2)
            Assert.Equal({0D, 99.99D, 1D}, w.UI(Function() {w.Form.Lo_E.Value, w.Form.Hi_E.Value, CDec(w.Form.cmbFunz.SelectedIndex)}))
            ' Decimals rescale thresholds and output range and rebuild the totaliser units.
            w.Act(Sub()
                      ' All four changes run inside one Act, so only the results after DP is set
                      ' are observed.
                      w.Form.Inpt_type.SelectedIndex = 1
                      w.Form.numAllarme1Soglia.Value = 500
                      w.Form.numLO_T.Value = 200
                      w.Form.DP.Value = 2
                  End Sub)
            ' Setting DP to 2 divides the earlier values by 100: the alarm threshold goes from 500
            ' to 5 and numLO_T from 200 to 2. The totaliser increment becomes 100.
            Assert.Equal({5D, 2D, 100D}, w.UI(Function() {w.Form.numAllarme1Soglia.Value, w.Form.numLO_T.Value, w.Form.numTotValint.Value}))
            ' The example text shows two decimals to match DP 2.
            Assert.Equal("10.00", w.UI(Function() w.Form.txtExDp.Text))
            ' The scale unit rebuilds the totaliser units from Hi_D, as does Hi_D itself.
            w.Act(Sub()
                      w.Form.DP.Value = 0
                      w.Form.cmbScaleUnit.SelectedIndex = 4
                  End Sub)
            ' With DP 0 and scale unit 4, the unit list is rebuilt as the custom "Unit" followed
            ' by two scaled litre units, and the increment becomes 5999.
            Assert.Equal({"Unit", "l*100", "l*1000"}, w.UI(Function() w.Form.cmbTotUnit.Items.Cast(Of String).ToArray()))
            Assert.Equal(5999D, w.UI(Function() w.Form.numTotValint.Value))
            ' The custom unit, first in the list, takes a typed increment.
            w.Act(Sub() w.Form.cmbTotUnit.SelectedIndex = 0)
            Assert.True(w.UI(Function() w.Form.numTotValint.Enabled))
            w.Act(Sub() w.Form.cmbTotUnit.SelectedIndex = 1)
            ' cmbTotUnit is moved off the custom unit first, so the list rebuilt by Hi_D = 0 is
            ' seen replacing a scaled choice. That list holds only "Unit", and the increment stays
            ' editable.
            w.Act(Sub() w.Form.Hi_D.Value = 0)
            Assert.Equal({"Unit"}, w.UI(Function() w.Form.cmbTotUnit.Items.Cast(Of String).ToArray()))
            Assert.True(w.UI(Function() w.Form.numTotValint.Enabled))
            Assert.Equal("0", w.UI(Function() w.Form.txtExDp.Text))
            ' The output type fixes the output range.
            w.Act(Sub()
                      ' The output must be switched on before its type matters. Type 2 gives 0 to
                      ' 20 and enables gboxUscita2, while type 3 disables it.
                      w.Form.cmbUscitaOn.SelectedIndex = 1
                      w.Form.cmbUscitaTipo.SelectedIndex = 2
                  End Sub)
            Assert.Equal({0D, 20D}, w.UI(Function() {w.Form.numUscitaMin.Value, w.Form.numUscitaMax.Value}))
            Assert.True(w.UI(Function() w.Form.gboxUscita2.Enabled))
            w.Act(Sub() w.Form.cmbUscitaTipo.SelectedIndex = 3)
            Assert.False(w.UI(Function() w.Form.gboxUscita2.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub SwitchesAndPreviewsFollowTheirControls()
        Using w As New Wizard()
            w.NewOffline(0)
            ' A lambda rather than a value, so each call re-reads the six Enabled flags after the
            ' latest changes.
            Dim groups = Function() w.UI(Function() {w.Form.gboxFiltro.Enabled, w.Form.gboxVisAcc.Enabled, w.Form.gboxAl1_3.Enabled,
                                                     w.Form.gBoxAl2_4.Enabled, w.Form.gboxUscita1.Enabled, w.Form.gboxModbus.Enabled})
            ' On a new configuration only gboxVisAcc starts enabled.
            Assert.Equal({False, True, False, False, False, False}, groups())
            w.Act(Sub()
                      w.Form.cmbFiltro.SelectedIndex = 1
                      w.Form.cmbFunz.SelectedIndex = 1
                      w.Form.cmbAllarmeOn1.SelectedIndex = 1
                      w.Form.cmbAllarme2on.SelectedIndex = 1
                      w.Form.cmbUscitaOn.SelectedIndex = 1
                      w.Form.cmbMBon.SelectedIndex = 1
                  End Sub)
            ' Each switch set to 1 enables its group. cmbFunz at 1 instead disables gboxVisAcc.
            Assert.Equal({True, False, True, True, True, True}, groups())
            w.Act(Sub() w.Form.cmbTempUnit.SelectedIndex = 1)
            ' The temperature preview changes text when cmbTempUnit changes, and again below when
            ' cmbTempRis adds a decimal digit.
            Assert.Equal("68", w.UI(Function() w.Form.Anteprima_gradi.Text))
            w.Act(Sub() w.Form.cmbTempRis.SelectedIndex = 1)
            Assert.Equal("68.1", w.UI(Function() w.Form.Anteprima_gradi.Text))
            ' The contrast preview follows the track bar as it is scrolled.
            w.Act(Sub()
                      w.Form.Contrast_level.Value = 22
                      ' Setting Value does not raise Scroll. OnScroll is protected, so reflection
                      ' invokes it to raise the event the preview listens to.
                      GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w.Form.Contrast_level, {EventArgs.Empty})
                  End Sub)
            Assert.Equal(255, w.UI(Function() w.Form.Anteprima_contrasto.ForeColor.R))
        End Using
    End Sub

    ''' <summary>Every value that a configuration file keeps.</summary>
    Private Function Valori(w As Wizard) As String
        ' Builds one space-separated string of every kept value, so a single string comparison
        ' detects any value that differs.
        Return w.UI(Function()
                        Dim f = w.Form
                        Dim c() As Control = {f.Inpt_type, f.Lo_E, f.Hi_E, f.Lo_D, f.Hi_D, f.DP, f.cmbScaleUnit, f.cmbFiltro, f.filter, f.cmbTempUnit,
                            f.cmbTempRis, f.cmbTempGuasto, f.Contrast_level, f.cmbPasswordOn, f.cmbFunz, f.cmbVisAcc, f.DP_T, f.cmbTotUnit, f.numTotValint,
                            f.cmbResetTot, f.cmbAllarmeOn1, f.cmbAllarme1Action, f.cmbAllarme1Rele, f.numAllarme1Soglia, f.numAllarme1isteresi,
                            f.cmbAllarme2on, f.cmbAllarme2action, f.cmbAllarme2rele, f.numAllarme2Soglia, f.numAllarme2isteresi, f.cmbUscitaOn,
                            f.cmbUscitaTipo, f.numUscitaMin, f.numUscitaMax, f.numLO_T, f.numHI_T, f.cmbMBon, f.numMBaddr, f.cmbMBbaud, f.cmbMBparity, f.numMBdelay}
                        ' ComboBoxes contribute SelectedIndex and TrackBars their Value. Any other
                        ' control is cast to NumericUpDown, so adding a control of another type
                        ' here would throw. Decimal.ToString keeps the scale, so 4.5 appears as
                        ' "4.5".
                        Return String.Join(" ", c.Select(Function(k) If(TypeOf k Is ComboBox, CType(k, ComboBox).SelectedIndex.ToString(),
                            If(TypeOf k Is TrackBar, CType(k, TrackBar).Value.ToString(), CType(k, NumericUpDown).Value.ToString()))))
                    End Function)
    End Function

    <Fact>
    Public Sub SavedFileLoadsBackEveryValue()
        Using w As New Wizard()
            Dim file = IO.Path.Combine(w.Folder, "prova.s311a4")
            w.NewOffline(0)
            w.Act(Sub()
                      Dim f = w.Form
                      f.Lo_E.Value = 4.5D : f.DP.Value = 1 : f.cmbScaleUnit.SelectedIndex = 3 : f.cmbFiltro.SelectedIndex = 1 : f.filter.Value = 7
                      f.cmbTempUnit.SelectedIndex = 1 : f.cmbTempGuasto.SelectedIndex = 1 : f.Contrast_level.Value = 5 : f.cmbPasswordOn.SelectedIndex = 0
                      f.cmbVisAcc.SelectedIndex = 0 : f.DP_T.Value = 2 : f.cmbResetTot.SelectedIndex = 1
                      f.cmbAllarmeOn1.SelectedIndex = 1 : f.cmbAllarme1Action.SelectedIndex = 1 : f.numAllarme1Soglia.Value = 12.3D : f.numAllarme1isteresi.Value = 0.5D
                      f.cmbAllarme2on.SelectedIndex = 1 : f.cmbAllarme2rele.SelectedIndex = 1 : f.numAllarme2Soglia.Value = -3.5D
                      f.cmbUscitaOn.SelectedIndex = 1 : f.cmbUscitaTipo.SelectedIndex = 0 : f.numLO_T.Value = 10.5D : f.numHI_T.Value = 99.9D
                      f.cmbMBon.SelectedIndex = 1 : f.numMBaddr.Value = 17 : f.cmbMBbaud.SelectedIndex = 3 : f.cmbMBparity.SelectedIndex = 2 : f.numMBdelay.Value = 20
                  End Sub)
            ' The values are snapshotted only after eleven pages forward, so that any adjustments
            ' made by the pages are part of what is saved.
            w.Avanti(11)
            Dim saved = Valori(w)
            w.Click(w.Form.btnSaveCfgFile)
            w.ChooseFile(file)
            ' Reads the FILTER key of section S311A straight from the file, checking the written
            ' text independently of the wizard's own loading.
            Assert.Equal("On,1", clsINI.INI_LEGGI(file, "S311A", "FILTER", ""))
            w.Act(Sub()
                      ' Four values are changed after saving, so the later comparison only passes
                      ' if loading restores them.
                      w.Form.Lo_E.Value = 5 : w.Form.numLO_T.Value = 0 : w.Form.cmbMBbaud.SelectedIndex = 6 : w.Form.Contrast_level.Value = 10
                  End Sub)
            w.Avanti()
            w.Press(w.Form.btnModCfg)
            w.Click(w.Form.btnLoadFile)
            w.ChooseFile(file)
            ' The load is complete only once TabPage29 is shown, and Valori must not read the
            ' controls before that.
            w.WaitPage(w.Form.TabPage29)
            Assert.Equal(saved, Valori(w))
            ' A file of another model changes nothing.
            Dim other = IO.Path.Combine(w.Folder, "other.s311a4")
            ' A copy that differs only in MODEL, so rejection can only come from the model check.
            IO.File.WriteAllText(other, IO.File.ReadAllText(file).Replace("MODEL = 0", "MODEL = 1"))
            ' Lo_E is set to 5 so that an ignored file leaves a visible difference from the saved
            ' 4.5.
            w.Act(Sub() w.Form.Lo_E.Value = 5)
            w.Indietro()
            w.Click(w.Form.btnLoadFile)
            w.ChooseFile(other)
            Assert.Equal(My.Resources.ErrLoadFileNotValid, w.Message())
            ' Lo_E is second in Valori, so " 4.5 " sits between spaces and is the only part
            ' replaced. Every other value must still match the saved state.
            Assert.Equal(saved.Replace(" 4.5 ", " 5 "), Valori(w))
        End Using
    End Sub

End Class
