' Keeps a meter's settings consistent when the measurement decimal count changes, and saves or
' loads all of them through an INI-style file. When DP changes, the alarm thresholds, hysteresis
' values and output range are multiplied by 10^oldDP/10^DP, the limits are refreshed, and the
' totaliser unit list is rebuilt. Saving writes the model, the digit count and every setting into
' one section; each combo box is stored as "item text,index" and restored by index alone. Loading
' rejects a file whose model or digit count differ from the current ones, then restores settings
' in a fixed order and jumps to step 17. oldDP is shared state and must equal DP.Value after every
' change.
Imports System.Windows.Forms.NumericUpDown
Imports System.IO.File

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    Private Sub DP_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DP.ValueChanged
        ' All six values are read before setLimits and the setStato calls run, so what gets
        ' rescaled is the set of values under the old decimal count.
        Dim allarme1 As Double = numAllarme1Soglia.Value
        Dim allarme1_hy As Double = numAllarme1isteresi.Value
        Dim allarme2 As Double = numAllarme2Soglia.Value
        Dim allarme2_hy As Double = numAllarme2isteresi.Value
        Dim loT As Double = numLO_T.Value
        Dim hiT As Double = numHI_T.Value
        ' Each value is scaled by 10^oldDP/10^DP; for example oldDP 1, DP 2 and a threshold of 123
        ' gives 123*10/100 = 12.3.
        allarme1 = allarme1 * 10 ^ oldDP / 10 ^ DP.Value
        allarme1_hy = allarme1_hy * 10 ^ oldDP / 10 ^ DP.Value
        allarme2 = allarme2 * 10 ^ oldDP / 10 ^ DP.Value
        allarme2_hy = allarme2_hy * 10 ^ oldDP / 10 ^ DP.Value
        loT = loT * 10 ^ oldDP / 10 ^ DP.Value
        hiT = hiT * 10 ^ oldDP / 10 ^ DP.Value
        ' These fields already hold the rescaled range when setLimits and the setStato calls below
        ' run.
        LO_T_S311A = loT
        HI_T_S311A = hiT
        setLimits()

        'per aggiornare i limiti delle due soglie
        setStato10()
        setStato11()
        setStato12()

        ' The values are written back only after the limits are refreshed, because a NumericUpDown
        ' throws ArgumentOutOfRangeException when Value is outside Minimum..Maximum. Setting
        ' numLO_T and numHI_T also fires their handlers, which update the pending range.
        numAllarme1Soglia.Value = allarme1
        numAllarme1isteresi.Value = allarme1_hy
        numAllarme2Soglia.Value = allarme2
        numAllarme2isteresi.Value = allarme2_hy
        numLO_T.Value = loT
        numHI_T.Value = hiT

        txtExDp.Text = exampleDP(DP.Value)
        ' Updated last so the next DP change scales from this decimal count.
        oldDP = DP.Value

        ' Indexes 0-2, 3-5 and 6-8 map to three unit lists, and any other index (including -1)
        ' falls to the KG list. The factor is 60^(position within the group)/10^DP; for example
        ' index 4 with DP 2 gives 60^1/100 = 0.6.
        If cmbScaleUnit.SelectedIndex >= 0 And cmbScaleUnit.SelectedIndex <= 2 Then
            buildCmbTot(My.Resources.UnitaPers, 60 ^ cmbScaleUnit.SelectedIndex / (10 ^ DP.Value))
        ElseIf cmbScaleUnit.SelectedIndex >= 3 And cmbScaleUnit.SelectedIndex <= 5 Then
            buildCmbTot(My.Resources.UnitaLitri, 60 ^ (cmbScaleUnit.SelectedIndex - 3) / (10 ^ DP.Value))
        ElseIf cmbScaleUnit.SelectedIndex >= 6 And cmbScaleUnit.SelectedIndex <= 8 Then
            buildCmbTot(My.Resources.UnitaM3, 60 ^ (cmbScaleUnit.SelectedIndex - 6) / (10 ^ DP.Value))
        Else
            buildCmbTot(My.Resources.UnitaKG, 60 ^ (cmbScaleUnit.SelectedIndex - 9) / (10 ^ DP.Value))
        End If
        ' With more than one unit, the second entry is selected and the increment is fixed to
        ' VALIs(0). With a single unit, the increment is left for the user to enter.
        If cmbTotUnit.Items.Count > 1 Then
            cmbTotUnit.SelectedIndex = 1
            numTotValint.Enabled = False
            numTotValint.Value = VALIs(0)
        Else
            cmbTotUnit.SelectedIndex = 0
            numTotValint.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' An edited output range is what a send or a save then takes.
    ''' </summary>
    Private Sub numLO_T_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numLO_T.ValueChanged
        ' This also fires when DP_ValueChanged or a file load assigns numLO_T, so the pending
        ' value follows those changes as well as user edits.
        newLO_T_S311A = numLO_T.Value
    End Sub

    Private Sub numHI_T_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numHI_T.ValueChanged
        newHI_T_S311A = numHI_T.Value
    End Sub

    ''' <summary>
    ''' The decimals preview and the totaliser units and increments are computed from Hi_D.
    ''' </summary>
    Private Sub Hi_D_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Hi_D.ValueChanged
        ' Passes its own sender and arguments to the scale-unit handler, so that handler also runs
        ' whenever Hi_D is assigned during a load.
        txtExDp.Text = exampleDP(DP.Value)
        cmbScaleUnit_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The meter's Modbus settings apply only with its Modbus on.
    ''' </summary>
    Private Sub cmbMBon_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMBon.SelectedIndexChanged
        ' Index 0 disables the whole Modbus group; any other index enables it.
        If cmbMBon.SelectedIndex = 0 Then
            gboxModbus.Enabled = False
        Else
            gboxModbus.Enabled = True
        End If
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmbUscitaTipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUscitaTipo.SelectedIndexChanged
        ' An output type change refreshes the output limits through setStato12.
        setStato12()
    End Sub

    Private Sub btnSaveCfgFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCfgFile.Click
        Try
            ' The file extension depends on the current model and digit count: model 1 uses
            ' s311a11; otherwise 4 and 6 digits have their own extensions, and any other count
            ' uses s311a8.
            Dim dialog As New SaveFileDialog()
            dialog.Title = My.Resources.SelSaveFile
            dialog.InitialDirectory = wkdir
            If model = 1 Then
                dialog.Filter = "S311A-11 (*.s311a11) | *.s311a11"
            Else
                If ncifre = 4 Then
                    dialog.Filter = "S311A-4 (*.s311a4) | *.s311a4"
                ElseIf ncifre = 6 Then
                    dialog.Filter = "S311A-6 (*.s311a6) | *.s311a6"
                Else
                    dialog.Filter = "S311A-8 (*.s311a8) | *.s311a8"
                End If
            End If
            If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim fname$ = dialog.FileName
                ' Any existing file is removed and recreated empty, so it holds only the keys
                ' written below. Closing the returned stream releases the handle before the INI
                ' writes.
                If Exists(fname) Then Delete(fname)
                'si crea il file e poi lo si chiude
                Create(fname).Close()

                ' The model and digit count are written first; a load checks both before reading
                ' anything else.
                clsINI.INI_SCRIVI(fname, sezMain, keyModel, model)
                clsINI.INI_SCRIVI(fname, sezMain, keyNcifre, ncifre)


                ' encodeCmb stores text and index, for example "9600,3", though decodeCmb reads
                ' back only the index.
                clsINI.INI_SCRIVI(fname, sezMain, keyDisplayTot, encodeCmb(cmbVisAcc))
                clsINI.INI_SCRIVI(fname, sezMain, keyMBon, encodeCmb(cmbMBon))
                clsINI.INI_SCRIVI(fname, sezMain, keyMBbaud, encodeCmb(cmbMBbaud))
                clsINI.INI_SCRIVI(fname, sezMain, keyMBparity, encodeCmb(cmbMBparity))
                clsINI.INI_SCRIVI(fname, sezMain, keyMBaddr, numMBaddr.Value)
                clsINI.INI_SCRIVI(fname, sezMain, keyMBdelay, numMBdelay.Value)
                clsINI.INI_SCRIVI(fname, sezMain, keyOutputOn, encodeCmb(cmbUscitaOn))
                clsINI.INI_SCRIVI(fname, sezMain, keyOutputType, encodeCmb(cmbUscitaTipo))
                clsINI.INI_SCRIVI(fname, sezMain, keyOutputLow, toValueStr(numUscitaMin.Value))
                clsINI.INI_SCRIVI(fname, sezMain, keyOutputHigh, toValueStr(numUscitaMax.Value))
                ' The output range is taken from the pending values kept by the numLO_T/numHI_T
                ' handlers.
                clsINI.INI_SCRIVI(fname, sezMain, keyOutputLo_T, toValueStr(newLO_T_S311A))
                clsINI.INI_SCRIVI(fname, sezMain, keyOutputHi_T, toValueStr(newHI_T_S311A))

                clsINI.INI_SCRIVI(fname, sezMain, keyAlarm2On, encodeCmb(cmbAllarme2on))
                clsINI.INI_SCRIVI(fname, sezMain, keyAlarm2Mode, encodeCmb(cmbAllarme2action))
                clsINI.INI_SCRIVI(fname, sezMain, keyAlarm2Rele, encodeCmb(cmbAllarme2rele))
                clsINI.INI_SCRIVI(fname, sezMain, keyAlarm2Th, toValueStr(numAllarme2Soglia.Value))
                clsINI.INI_SCRIVI(fname, sezMain, keyAlarm2Hy, toValueStr(numAllarme2isteresi.Value))


                clsINI.INI_SCRIVI(fname, sezMain, keyAlarm1On, encodeCmb(cmbAllarmeOn1))
                clsINI.INI_SCRIVI(fname, sezMain, keyAlarm1Mode, encodeCmb(cmbAllarme1Action))
                clsINI.INI_SCRIVI(fname, sezMain, keyAlarm1Rele, encodeCmb(cmbAllarme1Rele))
                clsINI.INI_SCRIVI(fname, sezMain, keyAlarm1Th, toValueStr(numAllarme1Soglia.Value))
                clsINI.INI_SCRIVI(fname, sezMain, keyAlarm1Hy, toValueStr(numAllarme1isteresi.Value))
                ' The two decimal counts are written as plain values rather than through
                ' toValueStr, and a load assigns them back directly.
                clsINI.INI_SCRIVI(fname, sezMain, keyTotDP, DP_T.Value)
                clsINI.INI_SCRIVI(fname, sezMain, keyTotReset, encodeCmb(cmbResetTot))
                clsINI.INI_SCRIVI(fname, sezMain, keyTotScale, encodeCmb(cmbTotUnit))
                clsINI.INI_SCRIVI(fname, sezMain, keyTotValint, toValueStr(numTotValint.Value))
                clsINI.INI_SCRIVI(fname, sezMain, keyOperatingMode, encodeCmb(cmbFunz))
                clsINI.INI_SCRIVI(fname, sezMain, keyContrast, toValueStr(Contrast_level.Value))
                clsINI.INI_SCRIVI(fname, sezMain, keyMenuPassword, encodeCmb(cmbPasswordOn))
                clsINI.INI_SCRIVI(fname, sezMain, keyTempBurn, encodeCmb(cmbTempGuasto))
                clsINI.INI_SCRIVI(fname, sezMain, keyTempUnit, encodeCmb(cmbTempUnit))
                clsINI.INI_SCRIVI(fname, sezMain, keyTempTenth, encodeCmb(cmbTempRis))
                clsINI.INI_SCRIVI(fname, sezMain, keyFilterOn, encodeCmb(cmbFiltro))
                clsINI.INI_SCRIVI(fname, sezMain, keyFilterValue, toValueStr(filter.Value))
                clsINI.INI_SCRIVI(fname, sezMain, keyMisDP, DP.Value)
                clsINI.INI_SCRIVI(fname, sezMain, keyMisLoE, toValueStr(Lo_E.Value))
                clsINI.INI_SCRIVI(fname, sezMain, keyMisHiE, toValueStr(Hi_E.Value))
                clsINI.INI_SCRIVI(fname, sezMain, keyMisLoD, toValueStr(Lo_D.Value))
                clsINI.INI_SCRIVI(fname, sezMain, keyMisHiD, toValueStr(Hi_D.Value))
                clsINI.INI_SCRIVI(fname, sezMain, keyMisScale, encodeCmb(cmbScaleUnit))
                clsINI.INI_SCRIVI(fname, sezMain, keyMisInput, encodeCmb(Inpt_type))

            End If


        Catch ex As Exception
            ' An exception from the dialog, the file calls or any write is reported here; the keys
            ' written before it remain in the file.
            visualizzaMsgErrore(My.Resources.ErrSaveFile, ex)
        End Try
    End Sub

    ''' <summary>
    ''' With no selection, SelectedIndex is -1 and Items(-1) throws ArgumentOutOfRangeException,
    ''' which the save handler catches.
    ''' </summary>
    Private Function encodeCmb(ByRef c As ComboBox) As String
        Return c.Items(c.SelectedIndex) & "," & String.Format("{0}", c.SelectedIndex)
    End Function

    Private Sub decodeCmb(ByRef c As ComboBox, ByVal s As String)
        ' Takes the text after the first comma, so "9600,3" gives "3". With no comma, IndexOf
        ' returns -1 and the whole string is used. An empty or non-numeric string fails the
        ' implicit Integer conversion and throws.
        Dim selIndex As String = s.Substring(s.IndexOf(",") + 1)
        c.SelectedIndex = selIndex
    End Sub

    Private Sub btnLoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFile.Click
        Try
            Dim dialog As New OpenFileDialog With {.CheckFileExists = True, .Multiselect = False, .Title = My.Resources.SelLoadFile, .InitialDirectory = wkdir}
            If model = 1 Then
                dialog.Filter = "S311A-11 (*.s311a11) | *.s311a11"
            Else
                If ncifre = 4 Then
                    dialog.Filter = "S311A-4 (*.s311a4) | *.s311a4"
                ElseIf ncifre = 6 Then
                    dialog.Filter = "S311A-6 (*.s311a6) | *.s311a6"
                Else
                    dialog.Filter = "S311A-8 (*.s311a8) | *.s311a8"
                End If
            End If
            If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim fname$ = dialog.FileName
                'se il file è compatibile con le impostazioni 
                If CInt(clsINI.INI_LEGGI(fname, sezMain, keyModel, "")) <> model Then
                    visualizzaMsgErrore(My.Resources.ErrLoadFileNotValid, Nothing)
                    Exit Sub
                End If

                If CInt(clsINI.INI_LEGGI(fname, sezMain, keyNcifre, "")) <> ncifre Then
                    visualizzaMsgErrore(My.Resources.ErrLoadFileNotValid, Nothing)
                    Exit Sub
                End If

                ' The input type goes first and setLimits follows, so DP and the measure values
                ' below are assigned against that input's limits.
                decodeCmb(Inpt_type, clsINI.INI_LEGGI(fname, sezMain, keyMisInput, ""))
                setLimits()
                ' If the value differs, this fires DP_ValueChanged, which rescales the current
                ' values. oldDP is then synced, and the values loaded below replace the rescaled
                ' ones.
                DP.Value = clsINI.INI_LEGGI(fname, sezMain, keyMisDP, "")
                oldDP = DP.Value
                ' Derived from DP for now; the stored selection is decoded later and takes
                ' precedence.
                If DP.Value = 0 Then
                    cmbTempRis.SelectedIndex = 0
                Else
                    cmbTempRis.SelectedIndex = 1
                End If
                decodeCmb(cmbTempUnit, clsINI.INI_LEGGI(fname, sezMain, keyTempUnit, ""))
                decodeCmb(cmbAllarmeOn1, clsINI.INI_LEGGI(fname, sezMain, keyAlarm1On, ""))
                decodeCmb(cmbAllarme1Action, clsINI.INI_LEGGI(fname, sezMain, keyAlarm1Mode, ""))
                decodeCmb(cmbAllarme1Rele, clsINI.INI_LEGGI(fname, sezMain, keyAlarm1Rele, ""))
                ' setStato10 runs after the alarm 1 selections and before its threshold and
                ' hysteresis, so those values are checked against the limits of the chosen mode.
                setStato10()
                numAllarme1Soglia.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyAlarm1Th, ""))
                numAllarme1isteresi.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyAlarm1Hy, ""))
                decodeCmb(cmbAllarme2on, clsINI.INI_LEGGI(fname, sezMain, keyAlarm2On, ""))
                decodeCmb(cmbAllarme2action, clsINI.INI_LEGGI(fname, sezMain, keyAlarm2Mode, ""))
                decodeCmb(cmbAllarme2rele, clsINI.INI_LEGGI(fname, sezMain, keyAlarm2Rele, ""))
                setStato11()
                numAllarme2Soglia.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyAlarm2Th, ""))
                numAllarme2isteresi.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyAlarm2Hy, ""))
                decodeCmb(cmbVisAcc, clsINI.INI_LEGGI(fname, sezMain, keyDisplayTot, ""))

                decodeCmb(cmbMBon, clsINI.INI_LEGGI(fname, sezMain, keyMBon, ""))
                decodeCmb(cmbMBbaud, clsINI.INI_LEGGI(fname, sezMain, keyMBbaud, ""))
                decodeCmb(cmbMBparity, clsINI.INI_LEGGI(fname, sezMain, keyMBparity, ""))
                numMBaddr.Value = clsINI.INI_LEGGI(fname, sezMain, keyMBaddr, "")
                numMBdelay.Value = clsINI.INI_LEGGI(fname, sezMain, keyMBdelay, "")

                decodeCmb(cmbUscitaOn, clsINI.INI_LEGGI(fname, sezMain, keyOutputOn, ""))
                decodeCmb(cmbUscitaTipo, clsINI.INI_LEGGI(fname, sezMain, keyOutputType, ""))

                ' Same order as the alarms: the output type sets the limits before the output
                ' values are assigned.
                setStato12()

                numUscitaMin.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyOutputLow, ""))
                numUscitaMax.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyOutputHigh, ""))
                ' The current and pending ranges are made equal, so a send or save without further
                ' edits uses the loaded range.
                LO_T_S311A = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyOutputLo_T, ""))
                HI_T_S311A = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyOutputHi_T, ""))
                numLO_T.Value = LO_T_S311A
                numHI_T.Value = HI_T_S311A
                newLO_T_S311A = LO_T_S311A
                newHI_T_S311A = HI_T_S311A

                DP_T.Value = clsINI.INI_LEGGI(fname, sezMain, keyTotDP, "")
                decodeCmb(cmbResetTot, clsINI.INI_LEGGI(fname, sezMain, keyTotReset, ""))
                numTotValint.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyTotValint, ""))

                decodeCmb(cmbFunz, clsINI.INI_LEGGI(fname, sezMain, keyOperatingMode, ""))
                Contrast_level.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyContrast, ""))
                decodeCmb(cmbPasswordOn, clsINI.INI_LEGGI(fname, sezMain, keyMenuPassword, ""))
                decodeCmb(cmbTempGuasto, clsINI.INI_LEGGI(fname, sezMain, keyTempBurn, ""))
                ' Overrides the resolution chosen from DP above.
                decodeCmb(cmbTempRis, clsINI.INI_LEGGI(fname, sezMain, keyTempTenth, ""))
                decodeCmb(cmbFiltro, clsINI.INI_LEGGI(fname, sezMain, keyFilterOn, ""))
                filter.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyFilterValue, ""))


                Lo_E.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyMisLoE, ""))
                Hi_E.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyMisHiE, ""))
                Lo_D.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyMisLoD, ""))
                ' Assigning Hi_D can run the scale-unit handler. The scale unit is decoded next,
                ' and the totaliser unit is restored last so its stored selection comes after
                ' those changes.
                Hi_D.Value = fromValueStr(clsINI.INI_LEGGI(fname, sezMain, keyMisHiD, ""))
                decodeCmb(cmbScaleUnit, clsINI.INI_LEGGI(fname, sezMain, keyMisScale, ""))
                decodeCmb(cmbTotUnit, clsINI.INI_LEGGI(fname, sezMain, keyTotScale, ""))

                ' Jumps to step 17 with only the back button enabled.
                stato = 17
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = False
            End If

        Catch ex As Exception
            ' Covers dialog errors, missing keys and failed conversions; controls already assigned
            ' keep their new values.
            visualizzaMsgErrore(My.Resources.ErrLoadFile, ex)
        End Try
    End Sub

End Class
