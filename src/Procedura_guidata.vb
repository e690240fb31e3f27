' Runs a step-by-step Windows Forms wizard that gathers device settings, connects over a serial
' port, and sends the configuration. The integer stato names the current step and indexes the tab
' pages that Load removes from TabControl1 and stores in tabs. btnAvanti moves stato from step to
' step and calls nuovaTab at the end of each move. The fields model and ncifre are set during the
' offline choice or when a connection is made. setLimits, setStato10 and showStato then read them
' to size every numeric input and the status text. Load must run first, because it reads the
' language and working folder from inifile and strips the tab pages that every later step relies
' on.
Imports System.Threading
Imports Controlli
Imports System.IO.Ports


Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblVersione As System.Windows.Forms.Label
    Friend WithEvents txtStato As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each Scroll event of this bar recalculates the contrast preview through setContrasto.
    ''' </summary>
    Friend WithEvents Contrast_level As EasyS311A.DratefenTrackBar
    Friend WithEvents TabControl1 As EasyS311A.DratefenTabControl

    ''' <summary>
    ''' Read from inifile in Load and passed to the language dialog as the preselected choice.
    ''' </summary>
    Dim cult As String 'linguaggio attivo

    ''' <summary>
    ''' Load reads the language and the working folder from this path, so it has to be assigned
    ''' before the form loads.
    ''' </summary>
    Public inifile As String

    'Seriale Modbus

    Dim mCom As clsSeriale

    ''' <summary>
    ''' InitializeComponent runs first so the controls exist before anything else touches them;
    ''' these key names are set per instance, while the general section and key names below are
    ''' Shared.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        mCom = New clsSeriale()
        mRtu = New clsModbus()
        ' Section and key names of a configuration file.
        sezMain = "S311A"
        keyModel = "MODEL" : keyNcifre = "DIGITS" : keyDisplayTot = "SHOW TOTAL"
        keyMBon = "MODBUS" : keyMBaddr = "MODBUS ADDRESS" : keyMBbaud = "MODBUS BAUD" : keyMBparity = "MODBUS PARITY" : keyMBdelay = "MODBUS DELAY"
        keyOutputOn = "OUTPUT" : keyOutputType = "OUTPUT TYPE" : keyOutputLow = "OUTPUT LOW" : keyOutputHigh = "OUTPUT HIGH"
        keyOutputLo_T = "OUTPUT DISPLAY LOW" : keyOutputHi_T = "OUTPUT DISPLAY HIGH"
        keyAlarm1On = "ALARM1" : keyAlarm1Mode = "ALARM1 ACTION" : keyAlarm1Th = "ALARM1 THRESHOLD" : keyAlarm1Hy = "ALARM1 HYSTERESIS" : keyAlarm1Rele = "ALARM1 RELAY"
        keyAlarm2On = "ALARM2" : keyAlarm2Mode = "ALARM2 ACTION" : keyAlarm2Th = "ALARM2 THRESHOLD" : keyAlarm2Hy = "ALARM2 HYSTERESIS" : keyAlarm2Rele = "ALARM2 RELAY"
        keyTotDP = "TOTAL DP" : keyTotScale = "TOTAL UNIT" : keyTotValint = "TOTAL INCREMENT" : keyOperatingMode = "OPERATING MODE" : keyTotReset = "TOTAL RESET"
        keyContrast = "CONTRAST" : keyMenuPassword = "MENU PASSWORD" : keyTempBurn = "SENSOR FAULT" : keyTempUnit = "TEMPERATURE UNIT" : keyTempTenth = "TEMPERATURE RESOLUTION"
        keyFilterOn = "FILTER" : keyFilterValue = "FILTER LEVEL"
        keyMisDP = "DP" : keyMisLoE = "LO_E" : keyMisLoD = "LO_D" : keyMisHiE = "HI_E" : keyMisHiD = "HI_D" : keyMisScale = "MEASURING UNIT" : keyMisInput = "INPUT TYPE"
    End Sub

    ''' <summary>
    ''' Shared so that these names can be used without a wizard instance.
    ''' </summary>
    Public Shared sezGenerale As String = "GENERAL"
    Public Shared sezHelp As String = "HELP-"
    Public Shared keyWkDir As String = "WORKING DIR"
    Public Shared keyLang As String = "LANGUAGE"
    Public Shared keyStart As String = "FIRSTSTART"
    Public Shared keyUpdate As String = "UPDATE"
    Public Shared keyUpdateName As String = "UPDATE-NAME"

    ''' <summary>
    ''' Each default file sits in the executable's own folder, with one path per suffix: 4, 6, 8 and
    ''' 11.
    ''' </summary>
    Public Shared defaultINI4 As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "default.s311a4")
    Public Shared defaultINI6 As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "default.s311a6")
    Public Shared defaultINI8 As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "default.s311a8")
    Public Shared defaultINI11 As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "default.s311a11")


    ''' <summary>
    ''' Returns True only when the dialog closes with OK; any other result, including closing the
    ''' window, gives False.
    ''' </summary>
    Function visualizzaConfermaMsg(s As String) As Boolean
        Dim frm As New frmVisualizzaMessaggio(2, s, Me.Location, Me.Size)

        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Modal: the caller waits until the dialog is closed, and the dialog receives this form's
    ''' location and size.
    ''' </summary>
    Sub visualizzaMsg(s As String)

        Dim frm As New frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)

        frm.ShowDialog()

    End Sub

    Sub visualizzaMsg2(s As String)

    End Sub

    ''' <summary>
    ''' The first dialog shows s; only when ex is not Nothing does a second modal dialog follow,
    ''' showing the full ex.ToString text after the first one closes.
    ''' </summary>
    Sub visualizzaMsgErrore(s As String, ex As Exception)



        Dim frm As New frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)

        frm.ShowDialog()

        If Not ex Is Nothing Then

            Dim frm2 As New frmVisualizzaMessaggio(1, ex.ToString, Me.Location, Me.Size)


            frm2.ShowDialog()

        End If

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmbComs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Current wizard step; Load sets it to 23 and uses it directly as an index into tabs.
    ''' </summary>
    Dim stato As Integer
    ''' <summary>
    ''' Holds every design-time page of TabControl1 in its original order after Load removes them
    ''' from the control.
    ''' </summary>
    Dim tabs() As TabPage

    ''' <summary>
    ''' Display digit count, set to 4, 6 or 8 by the offline choice; setLimits, setStato10 and
    ''' showStato pick their ranges and texts from it.
    ''' </summary>
    Dim ncifre As Integer
    ''' <summary>
    ''' When model is 1, setLimits and showStato take the model branch before they look at ncifre.
    ''' </summary>
    Dim model As Integer
    Dim wkdir As String
    ''' <summary>
    ''' Checked by Btn_InviaCfg to decide whether an offline search must succeed before anything is
    ''' sent.
    ''' </summary>
    Dim offline As Boolean

    ''' <summary>
    ''' Appended as a number to the connection status text by showStato.
    ''' </summary>
    Dim fw As Integer
    ''' <summary>
    ''' The culture is applied only here, so a language saved by cambiaLingua takes effect on the
    ''' next load; "en" is used when the INI file has no entry.
    ''' </summary>
    Private Sub Procedura_guidata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        cult = clsINI.INI_LEGGI(inifile, sezGenerale, keyLang, "en")
        Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(cult)
        Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture(cult)

        ' Sized to the page count at design time, so tabs(i) exists for every original page.
        ReDim tabs(TabControl1.TabCount - 1)

        ' Index 0 is removed on every pass, so the i-th page taken goes into tabs(i) and design
        ' order is kept; reading Item(i) instead would skip pages as the collection shrinks.
        For i As Integer = 0 To TabControl1.TabCount - 1
            tabs(i) = TabControl1.TabPages.Item(0)
            TabControl1.TabPages.RemoveAt(0)
        Next

        btnConnessione.Enabled = False

        ' Only the page stored at index 23 is put back, so the wizard opens on that start page.
        stato = 23
        TabControl1.TabPages.Add(tabs(stato))

        TabControl1.TabPages(0).Text = ""

        btnIndietro.Enabled = False


        txtStato.Text = My.Resources.StNonConnesso

        wkdir = clsINI.INI_LEGGI(inifile, sezGenerale, keyWkDir, "")

        Dim v = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
        ' Minor and Build are joined without a separator, so version 1.2.5 shows as "Easy S311A
        ' 1.25".
        Me.Text = String.Format("Easy S311A {0}.{1}{2}", v.Major, v.Minor, v.Build)
        lblVersione.Text = String.Format("VER {0}.{1}{2}", v.Major, v.Minor, v.Build)
    End Sub

    ''' <summary>
    ''' Saves the chosen culture to the INI file; b decides whether the restart warning is shown,
    ''' since the running form keeps its current culture.
    ''' </summary>
    Private Sub cambiaLingua(b As Boolean)

        Dim f As New frmSelezioneLinguaggio(cult)
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            clsINI.INI_SCRIVI(inifile, sezGenerale, keyLang, f.cult)
            If b Then
                visualizzaMsg(My.Resources.avvertimentoRestart)
            End If

        End If

    End Sub
    Private Sub TabPage3_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RichTextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Input types 0 and 1 select function 0 and the others select function 1; setLimits must run
    ''' before the values are assigned, because a NumericUpDown throws when Value falls outside
    ''' Minimum..Maximum, for example Hi_E = 20 needs the 0..20 mA range first.
    ''' </summary>
    Private Sub Inpt_type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inpt_type.SelectedIndexChanged


        If Inpt_type.SelectedIndex = 0 Or Inpt_type.SelectedIndex = 1 Then
            cmbFunz.SelectedIndex = 0
        Else
            cmbFunz.SelectedIndex = 1
        End If


        setLimits()

        ' Types above 2 leave Lo_E and Hi_E as they were.
        If Inpt_type.SelectedIndex = 0 Then
            Lo_E.Value = 0
            Hi_E.Value = 10
        ElseIf Inpt_type.SelectedIndex = 1 Then
            Lo_E.Value = 4
            Hi_E.Value = 20
        ElseIf Inpt_type.SelectedIndex = 2 Then
            Lo_E.Value = 0
            Hi_E.Value = 99.99D
        End If


    End Sub

    ''' <summary>
    ''' When offline is False, or ricercaOffline succeeds, the configuration is sent straight away.
    ''' </summary>
    Private Sub Btn_InviaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_InviaCfg.Click


        If offline Then


            ' When offline and ricercaOffline returns False, nothing is sent. The wizard jumps to
            ' the connection page with parity index 0 and baud index 6 preselected, starts tmrPorte
            ' and returns.
            If Not ricercaOffline() Then


                stato = 20
                nuovaTab()

                btnIndietro.Enabled = True
                btnAvanti.Enabled = True

                cmbModbusParity.SelectedIndex = 0
                cmbModbusBaud.SelectedIndex = 6


                aggiornaPorte()
                tmrPorte.Start()

                Exit Sub

            End If

        End If

        ' Both buttons stay disabled while sendModbus runs and are re-enabled after it returns, so
        ' a second send or save cannot start in the middle.
        btnSaveCfgFile.Enabled = False
        Btn_InviaCfg.Enabled = False

        pBar1.Value = 0
        pBar1.Visible = True

        sendModbus(pBar1, True)


        btnSaveCfgFile.Enabled = True
        Btn_InviaCfg.Enabled = True

        pBar1.Value = 0
        pBar1.Visible = False


    End Sub
    ''' <summary>
    ''' Packs two characters into each Integer with the first character in the low byte; "AB" gives
    ''' 66*256+65 = 16961 in reply(pos). An odd-length string is padded with Chr(0), so "ABC" fills
    ''' two words, and reply must have room from pos to pos + length/2 - 1.
    ''' </summary>
    Private Sub buildWord(ByRef reply() As Integer, pos As Integer, s As String)
        If s.Length Mod 2 <> 0 Then
            s = s + Chr(0)
        End If

        For i As Integer = 0 To s.Length / 2 - 1
            reply(pos + i) = Asc(s(2 * i + 1)) * 256 + Asc(s(2 * i))
        Next

        Return

    End Sub

    ''' <summary>
    ''' Integer division by 2^nr_bit; for example Right_Shift(100, 3) = 100 \ 8 = 12.
    ''' </summary>
    Function Right_Shift(ByVal valore As UInt32, ByVal nr_bit As Integer) As UInt32
        Return valore \ CInt(2 ^ (nr_bit))
    End Function

    ''' <summary>
    ''' Multiplies by 2^nr_bit as a Double and converts back to UInt32; for example Left_Shift(5, 4)
    ''' = 80.
    ''' </summary>
    Function Left_Shift(ByVal valore As UInt32, ByVal nr_bit As Integer) As UInt32
        Return valore * 2 ^ (nr_bit)
    End Function


    Private Sub Contrast_level_Scroll(sender As Object, e As System.EventArgs) Handles Contrast_level.Scroll


        setContrasto()
    End Sub

    ''' <summary>
    ''' The preview uses the current decimal-point setting, and its red component is 35 + 10 ×
    ''' level; level 5 gives 85. Contrast_level must stay within 0..22 so the value stays in the
    ''' 0..255 range that FromArgb accepts.
    ''' </summary>
    Private Sub setContrasto()

        Anteprima_contrasto.Text = Me.exampleDP(Me.DP.Value)
        Anteprima_contrasto.ForeColor = System.Drawing.Color.FromArgb(35 + Contrast_level.Value * 10, 0, 0)

    End Sub

    ''' <summary>
    ''' Closes the serial port only when it is open, so closing the form without a connection does
    ''' nothing here.
    ''' </summary>
    Private Sub Procedura_guidata_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If mCom.Serial_isOpen Then mCom.Serial_Close()

    End Sub

    ''' <summary>
    ''' Sets the broad 0..99.99 range first and then narrows it for the input type: 0 is volts
    ''' (0..10), 1 is mA (0..20), and anything else is percent. Display and total limits come from
    ''' model and ncifre, so those must be set before this runs.
    ''' </summary>
    Private Sub setLimits()

        'HI E

        Hi_E.Minimum = 0
        Hi_E.Maximum = 99.99D
        Hi_E.DecimalPlaces = 2
        Hi_E.Increment = 0.01D

        'LO_E

        Lo_E.Minimum = 0
        Lo_E.Maximum = 99.99D
        Lo_E.DecimalPlaces = 2
        Lo_E.Increment = 0.01D


        ' elab labels the high value and elab2 the low value; every branch gives both the same
        ' unit text.
        Dim elab, elab2 As String

        If Inpt_type.SelectedIndex = 0 Then 'V
            elab = "V"
            elab2 = "V"
            'HI E

            Hi_E.Minimum = 0
            Hi_E.Maximum = 10
            Hi_E.DecimalPlaces = 2
            Hi_E.Increment = 0.01D

            'LO_E

            Lo_E.Minimum = 0
            Lo_E.Maximum = 10
            Lo_E.DecimalPlaces = 2
            Lo_E.Increment = 0.01D


        ElseIf Inpt_type.SelectedIndex = 1 Then '4-20 MA
            elab = "mA"
            elab2 = "mA"
            'HI E

            Hi_E.Minimum = 0
            Hi_E.Maximum = 20
            Hi_E.DecimalPlaces = 2
            Hi_E.Increment = 0.01D

            'LO_E

            Lo_E.Minimum = 0
            Lo_E.Maximum = 20
            Lo_E.DecimalPlaces = 2
            Lo_E.Increment = 0.01D
        Else
            elab = "%"
            elab2 = "%"
            'HI E

            Hi_E.Minimum = 0
            Hi_E.Maximum = 99.99D
            Hi_E.DecimalPlaces = 2
            Hi_E.Increment = 0.01D

            'LO_E

            Lo_E.Minimum = 0
            Lo_E.Maximum = 99.99D
            Lo_E.DecimalPlaces = 2
            Lo_E.Increment = 0.01D

        End If

        lbl_Lo_E.Text = elab2
        lbl_Hi_E.Text = elab

        'DAL HI/LOW DISPLAY
        If model = 1 Then
            DP_T.Minimum = 0
            DP_T.Maximum = 6
            DP_T.DecimalPlaces = 0
            DP_T.Increment = 1
        Else
            DP_T.Minimum = 0
            DP_T.Maximum = ncifre - 1
            DP_T.DecimalPlaces = 0
            DP_T.Increment = 1
        End If



        DP.Minimum = 0
        DP.Increment = 1
        DP.DecimalPlaces = 0
        ' Model 1 caps the measurement decimals at 3, whatever the value of ncifre.
        If model = 1 Then

            DP.Maximum = 3
        Else
            DP.Maximum = ncifre - 1
        End If

        ' Model 1 uses the 4-digit display range but allows a total increment of up to 9999999.
        ' For other models the limits grow with ncifre, and any value other than 4 or 6 gets the
        ' 8-digit range.
        If model = 1 Then
            Hi_D.Minimum = -1999
            Hi_D.Maximum = 9999
            Hi_D.DecimalPlaces = 0
            Hi_D.Increment = 1


            Lo_D.Minimum = -1999
            Lo_D.Maximum = 9999
            Lo_D.DecimalPlaces = 0
            Lo_D.Increment = 1


            numTotValint.Minimum = 0
            numTotValint.Maximum = 9999999
            numTotValint.DecimalPlaces = 0
            numTotValint.Increment = 1


        ElseIf ncifre = 4 Then
            Hi_D.Minimum = -1999
            Hi_D.Maximum = 9999
            Hi_D.DecimalPlaces = 0
            Hi_D.Increment = 1


            Lo_D.Minimum = -1999
            Lo_D.Maximum = 9999
            Lo_D.DecimalPlaces = 0
            Lo_D.Increment = 1


            numTotValint.Minimum = 0
            numTotValint.Maximum = 9999
            numTotValint.DecimalPlaces = 0
            numTotValint.Increment = 1

        ElseIf ncifre = 6 Then

            Hi_D.Minimum = -199999
            Hi_D.Maximum = 999999
            Hi_D.DecimalPlaces = 0
            Hi_D.Increment = 1

            Lo_D.Minimum = -199999
            Lo_D.Maximum = 999999
            Lo_D.DecimalPlaces = 0
            Lo_D.Increment = 1

            numTotValint.Minimum = 0
            numTotValint.Maximum = 999999
            numTotValint.DecimalPlaces = 0
            numTotValint.Increment = 1


        Else

            Hi_D.Minimum = -19999999
            Hi_D.Maximum = 99999999
            Hi_D.DecimalPlaces = 0
            Hi_D.Increment = 1

            Lo_D.Minimum = -19999999
            Lo_D.Maximum = 99999999
            Lo_D.DecimalPlaces = 0
            Lo_D.Increment = 1

            numTotValint.Minimum = 0
            numTotValint.Maximum = 99999999
            numTotValint.DecimalPlaces = 0
            numTotValint.Increment = 1


        End If


    End Sub

    ''' <summary>
    ''' Each branch sets the next stato, and nuovaTab runs once at the end. The usual path is
    ''' 0→1→2→3→4→8→9→10→11→12→13→7→14→15. Input types above 2 go 1→5→6→4, and types 2 and above go
    ''' from 4 straight to 10.
    ''' </summary>
    Private Sub btnAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvanti.Click


        If stato = 0 Then
            stato = 1

            Me.Inpt_type.SelectedIndex = 1

            Timer1.Stop()
        ElseIf stato = 1 Then
            ' Types above 2 skip the scaling steps and go to step 5 with updateTempRis, while the
            ' others go to step 2 with the ranges set for their input.
            If Me.Inpt_type.SelectedIndex > 2 Then

                stato = 5
                updateTempRis()

            Else

                stato = 2
                setLimits()


            End If


        ElseIf stato = 2 Then

            stato = 3
            Me.txtExDp.Text = Me.exampleDP(Me.DP.Value)


        ElseIf stato = 3 Then

            stato = 4

            setStato4()

        ElseIf stato = 4 Then

            If Me.Inpt_type.SelectedIndex >= 2 Then

                stato = 10

                setStato10()


                cmbFunz.SelectedIndex = 1
                cmbResetTot.SelectedIndex = 1

            Else

                stato = 8
                setStato8()


            End If

        ElseIf stato = 5 Then

            stato = 6

        ElseIf stato = 6 Then

            stato = 4

            setStato4()

        ElseIf stato = 7 Then

            stato = 14
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 8 Then

            ' Function 0 or 2 adds the total preview step 9; other functions go straight to the
            ' alarm step 10.
            If Me.cmbFunz.SelectedIndex = 0 Or Me.cmbFunz.SelectedIndex = 2 Then
                stato = 9
                ' These three fields show the unit, the measurement preview and the total preview
                ' side by side for the total step.
                Me.txtTotMisDP.Text = String.Format("{0}", cmbScaleUnit.Items(cmbScaleUnit.SelectedIndex))
                Me.txtTotMisPreview.Text = exampleDP(Me.DP.Value)
                Me.txtTotPreview.Text = exampleTotDP(Me.DP_T.Value)


            Else
                stato = 10
                setStato10()

            End If


        ElseIf stato = 9 Then

            stato = 10
            setStato10()


        ElseIf stato = 10 Then

            stato = 11
            setStato11()


        ElseIf stato = 11 Then

            stato = 12
            setStato12()

        ElseIf stato = 12 Then

            stato = 13

        ElseIf stato = 13 Then
            stato = 7
            setContrasto()

        ElseIf stato = 14 Then

            stato = 15
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True

        ElseIf stato = 20 Then

            ' Offline mode is cleared before the connection attempt is made.
            setOffline(False)


            Try

                ' Keeps the text before the first space, so an item "9600 bps" gives "9600". An
                ' item with no space makes IndexOf return -1 and Substring throw, and the Catch
                ' below then reports no connection.
                Dim baud As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
                baud = baud.Substring(0, baud.IndexOf(" "))


                ' When the check fails, stato stays 20, so nuovaTab shows the connection page
                ' again.
                If checkConnected(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), baud, cmbModbusParity.SelectedIndex, numModbusAddr.Value) Then

                    ' Port scanning stops only after a successful connection.
                    tmrPorte.Stop()

                    stato = 15
                    btnAvanti.Enabled = False
                    btnIndietro.Enabled = True


                    visualizzaMsg(My.Resources.ConnessoAS311A + " : " + cmbModbusCom.SelectedItem + " Addr : " + String.Format("{0}", numModbusAddr.Value) + " Baud : " + baud + " Parity : " + cmbModbusParity.SelectedItem)


                    showStato()

                Else
                    visualizzaMsg(My.Resources.NonConnessoaS311A)


                    txtStato.Text = My.Resources.StNonConnesso

                End If

            Catch ex As Exception

                visualizzaMsg(My.Resources.NonConnessoaS311A)
                txtStato.Text = My.Resources.StNonConnesso

            End Try

        ElseIf stato = 22 Then


            stato = 15
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True

            ' Offline choice 0, 1 and 2 give 4, 6 and 8 digits with model 0; any other index gives
            ' model 1 with 4 digits.
            If cmbOffline.SelectedIndex = 0 Then

                model = 0
                ncifre = 4

            ElseIf cmbOffline.SelectedIndex = 1 Then


                model = 0
                ncifre = 6

            ElseIf cmbOffline.SelectedIndex = 2 Then

                model = 0
                ncifre = 8

            Else

                model = 1
                ncifre = 4

            End If


            ' Runs after model and ncifre are set, so the ranges match the chosen variant.
            setLimits()


        ElseIf stato = 23 Then

            btnConnessione.Enabled = True

            ' Leaving the start page disables both navigation buttons. From then on, only
            ' btnConnessione is enabled here.
            stato = 18
            btnAvanti.Enabled = False
            btnIndietro.Enabled = False
        End If


        nuovaTab()

    End Sub
    ''' <summary>
    ''' Picks the status text by model first and then by digit count, then appends fw; any count
    ''' other than 4 or 6 uses the 8-digit text, so fw 12 adds "12" to the end.
    ''' </summary>
    Private Sub showStato()

        If model = 1 Then


            txtStato.Text = My.Resources.StConnesso11

        Else

            If ncifre = 4 Then

                txtStato.Text = My.Resources.StConnesso4

            ElseIf ncifre = 6 Then
                txtStato.Text = My.Resources.StConnesso6

            Else
                txtStato.Text = My.Resources.StConnesso8

            End If

        End If

        txtStato.Text = txtStato.Text + String.Format("{0}", fw)

    End Sub
    ''' <summary>
    ''' Scales a raw display count to decimals, for example 9999 with dp 2 gives 99.99; remDP does
    ''' the reverse, giving 99.99 → 9999.
    ''' </summary>
    Private Function addDP(v As Double, dp As Integer) As Double
        Return v / 10 ^ dp
    End Function
    Private Function remDP(v As Double, dp As Integer) As Double
        Return v * 10 ^ dp
    End Function


    ''' <summary>
    ''' Also runs when cmbAllarmeOn1 changes. Choice 0 disables the four alarm-1 group boxes, and
    ''' any other choice enables them.
    ''' </summary>
    Private Sub setStato10() Handles cmbAllarmeOn1.SelectedIndexChanged

        If Me.cmbAllarmeOn1.SelectedIndex = 0 Then

            Me.gboxAl1_1.Enabled = False
            Me.gboxAl1_2.Enabled = False
            Me.gboxAl1_3.Enabled = False
            Me.gboxAl1_4.Enabled = False


        Else

            Me.gboxAl1_1.Enabled = True
            Me.gboxAl1_2.Enabled = True
            Me.gboxAl1_3.Enabled = True
            Me.gboxAl1_4.Enabled = True

        End If


        ' Input types above 2 label the fields with the temperature unit and use fixed ranges. DP
        ' 0 gives whole units from -460 to 3400; otherwise 4 digits give -199.9..999.9 and other
        ' digit counts give -460..3400, both in tenths.
        If Inpt_type.SelectedIndex > 2 Then

            If Me.cmbTempUnit.SelectedIndex = 0 Then

                Me.txtAllarme1Soglia.Text = cmbTempUnit.Items(0)
                Me.txtAllarme1isteresi.Text = cmbTempUnit.Items(0)


            Else

                Me.txtAllarme1Soglia.Text = cmbTempUnit.Items(1)
                Me.txtAllarme1isteresi.Text = cmbTempUnit.Items(1)


            End If

            If Me.DP.Value = 0 Then


                Me.numAllarme1Soglia.Minimum = -460
                Me.numAllarme1Soglia.Maximum = 3400
                Me.numAllarme1Soglia.DecimalPlaces = 0
                Me.numAllarme1Soglia.Increment = 1



                Me.numAllarme1isteresi.Minimum = -460
                Me.numAllarme1isteresi.Maximum = 3400
                Me.numAllarme1isteresi.DecimalPlaces = 0
                Me.numAllarme1isteresi.Increment = 1


            Else

                If ncifre = 4 Then


                    Me.numAllarme1Soglia.Minimum = -199.9D
                    Me.numAllarme1Soglia.Maximum = 999.9D
                    Me.numAllarme1Soglia.DecimalPlaces = 1
                    Me.numAllarme1Soglia.Increment = 0.1D



                    Me.numAllarme1isteresi.Minimum = -199.9D
                    Me.numAllarme1isteresi.Maximum = 999.9D
                    Me.numAllarme1isteresi.DecimalPlaces = 1
                    Me.numAllarme1isteresi.Increment = 0.1D


                Else

                    Me.numAllarme1Soglia.Minimum = -460
                    Me.numAllarme1Soglia.Maximum = 3400
                    Me.numAllarme1Soglia.DecimalPlaces = 1
                    Me.numAllarme1Soglia.Increment = 0.1D



                    Me.numAllarme1isteresi.Minimum = -460
                    Me.numAllarme1isteresi.Maximum = 3400
                    Me.numAllarme1isteresi.DecimalPlaces = 1
                    Me.numAllarme1isteresi.Increment = 0.1D

                End If


            End If


        Else

            ' Other inputs use the scale unit, and their limits are the display limits scaled by
            ' DP. For example, DP 2 with 6 digits gives -1999.99..9999.99 in steps of 0.01.
            Me.txtAllarme1Soglia.Text = Me.cmbScaleUnit.SelectedItem
            Me.txtAllarme1isteresi.Text = Me.cmbScaleUnit.SelectedItem

            If model = 1 Then

                Me.numAllarme1Soglia.Minimum = addDP(-1999, Me.DP.Value)
                Me.numAllarme1Soglia.Maximum = addDP(9999, Me.DP.Value)
                Me.numAllarme1Soglia.DecimalPlaces = Me.DP.Value
                Me.numAllarme1Soglia.Increment = 1 / (10 ^ (Me.DP.Value))


                Me.numAllarme1isteresi.Minimum = addDP(-1999, Me.DP.Value)
                Me.numAllarme1isteresi.Maximum = addDP(9999, Me.DP.Value)
                Me.numAllarme1isteresi.DecimalPlaces = Me.DP.Value
                Me.numAllarme1isteresi.Increment = 1 / (10 ^ (Me.DP.Value))



            ElseIf ncifre = 4 Then

                Me.numAllarme1Soglia.Minimum = addDP(-1999, Me.DP.Value)
                Me.numAllarme1Soglia.Maximum = addDP(9999, Me.DP.Value)
                Me.numAllarme1Soglia.DecimalPlaces = Me.DP.Value
                Me.numAllarme1Soglia.Increment = 1 / (10 ^ (Me.DP.Value))


                Me.numAllarme1isteresi.Minimum = addDP(-1999, Me.DP.Value)
                Me.numAllarme1isteresi.Maximum = addDP(9999, Me.DP.Value)
                Me.numAllarme1isteresi.DecimalPlaces = Me.DP.Value
                Me.numAllarme1isteresi.Increment = 1 / (10 ^ (Me.DP.Value))

            ElseIf ncifre = 6 Then

                Me.numAllarme1Soglia.Minimum = addDP(-199999, Me.DP.Value)
                Me.numAllarme1Soglia.Maximum = addDP(999999, Me.DP.Value)
                Me.numAllarme1Soglia.DecimalPlaces = Me.DP.Value
                Me.numAllarme1Soglia.Increment = 1 / (10 ^ (Me.DP.Value))


                Me.numAllarme1isteresi.Minimum = addDP(-199999, Me.DP.Value)
                Me.numAllarme1isteresi.Maximum = addDP(999999, Me.DP.Value)
                Me.numAllarme1isteresi.DecimalPlaces = Me.DP.Value
                Me.numAllarme1isteresi.Increment = 1 / (10 ^ (Me.DP.Value))

            Else

                Me.numAllarme1Soglia.Minimum = addDP(-19999999, Me.DP.Value)
                Me.numAllarme1Soglia.Maximum = addDP(99999999, Me.DP.Value)
                Me.numAllarme1Soglia.DecimalPlaces = Me.DP.Value
                Me.numAllarme1Soglia.Increment = 1 / (10 ^ (Me.DP.Value))


                Me.numAllarme1isteresi.Minimum = addDP(-19999999, Me.DP.Value)
                Me.numAllarme1isteresi.Maximum = addDP(99999999, Me.DP.Value)
                Me.numAllarme1isteresi.DecimalPlaces = Me.DP.Value
                Me.numAllarme1isteresi.Increment = 1 / (10 ^ (Me.DP.Value))


            End If

        End If


    End Sub


End Class
