Partial Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox38 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox39 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox40 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox41 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox42 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox43 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox44 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox45 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox46 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox19 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox47 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox48 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox49 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox20 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox50 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox51 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox52 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox53 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox54 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox55 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox56 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox57 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox22 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox58 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox23 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox59 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox60 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox61 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox24 As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents LinguaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnRicercaAut As System.Windows.Forms.Button
    Friend WithEvents btnRicercaMan As System.Windows.Forms.Button
    Friend WithEvents btnOffline As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.LinguaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControllaAggiornamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New EasyS311A.DratefenTabControl()
        Me.TabPage13 = New EasyS311A.DratefenTabPage()
        Me.TabPage14 = New EasyS311A.DratefenTabPage()
        Me.GroupBox17 = New EasyS311A.DratefenGroupBox()
        Me.Inpt_type = New System.Windows.Forms.ComboBox()
        Me.TabPage15 = New EasyS311A.DratefenTabPage()
        Me.GroupBox18 = New EasyS311A.DratefenGroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lo_E = New EasyS311A.DratefenNumericUpDown()
        Me.lbl_Lo_E = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Hi_E = New EasyS311A.DratefenNumericUpDown()
        Me.lbl_Hi_E = New System.Windows.Forms.Label()
        Me.GroupBox19 = New EasyS311A.DratefenGroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Lo_D = New EasyS311A.DratefenNumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Hi_D = New EasyS311A.DratefenNumericUpDown()
        Me.TabPage16 = New EasyS311A.DratefenTabPage()
        Me.GroupBox20 = New EasyS311A.DratefenGroupBox()
        Me.DP = New EasyS311A.DratefenNumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtExDp = New System.Windows.Forms.TextBox()
        Me.GroupBox21 = New EasyS311A.DratefenGroupBox()
        Me.cmbScaleUnit = New System.Windows.Forms.ComboBox()
        Me.TabPage17 = New EasyS311A.DratefenTabPage()
        Me.GroupBox22 = New EasyS311A.DratefenGroupBox()
        Me.cmbFiltro = New System.Windows.Forms.ComboBox()
        Me.gboxFiltro = New EasyS311A.DratefenGroupBox()
        Me.filter = New EasyS311A.DratefenTrackBar()
        Me.TabPage18 = New EasyS311A.DratefenTabPage()
        Me.GroupBox24 = New EasyS311A.DratefenGroupBox()
        Me.cmbTempUnit = New System.Windows.Forms.ComboBox()
        Me.GroupBox25 = New EasyS311A.DratefenGroupBox()
        Me.cmbTempRis = New System.Windows.Forms.ComboBox()
        Me.Anteprima_gradi = New System.Windows.Forms.TextBox()
        Me.TabPage19 = New EasyS311A.DratefenTabPage()
        Me.GroupBox26 = New EasyS311A.DratefenGroupBox()
        Me.cmbTempGuasto = New System.Windows.Forms.ComboBox()
        Me.TabPage8 = New EasyS311A.DratefenTabPage()
        Me.Contrasto = New EasyS311A.DratefenGroupBox()
        Me.Contrast_level = New EasyS311A.DratefenTrackBar()
        Me.Anteprima_contrasto = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New EasyS311A.DratefenGroupBox()
        Me.cmbPasswordOn = New System.Windows.Forms.ComboBox()
        Me.TabPage9 = New EasyS311A.DratefenTabPage()
        Me.GroupBox8 = New EasyS311A.DratefenGroupBox()
        Me.cmbFunz = New System.Windows.Forms.ComboBox()
        Me.gboxVisAcc = New EasyS311A.DratefenGroupBox()
        Me.cmbVisAcc = New System.Windows.Forms.ComboBox()
        Me.TabPage10 = New EasyS311A.DratefenTabPage()
        Me.GroupBox10 = New EasyS311A.DratefenGroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtTotMisDP = New System.Windows.Forms.TextBox()
        Me.txtTotMisPreview = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DP_T = New EasyS311A.DratefenNumericUpDown()
        Me.txtTotPreview = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New EasyS311A.DratefenGroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbTotUnit = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.numTotValint = New EasyS311A.DratefenNumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbResetTot = New System.Windows.Forms.ComboBox()
        Me.TabPage11 = New EasyS311A.DratefenTabPage()
        Me.gBoxAl1 = New EasyS311A.DratefenGroupBox()
        Me.cmbAllarmeOn1 = New System.Windows.Forms.ComboBox()
        Me.gboxAl1_1 = New EasyS311A.DratefenGroupBox()
        Me.cmbAllarme1Action = New System.Windows.Forms.ComboBox()
        Me.gboxAl1_2 = New EasyS311A.DratefenGroupBox()
        Me.cmbAllarme1Rele = New System.Windows.Forms.ComboBox()
        Me.gboxAl1_3 = New EasyS311A.DratefenGroupBox()
        Me.numAllarme1Soglia = New EasyS311A.DratefenNumericUpDown()
        Me.txtAllarme1Soglia = New System.Windows.Forms.TextBox()
        Me.gboxAl1_4 = New EasyS311A.DratefenGroupBox()
        Me.numAllarme1isteresi = New EasyS311A.DratefenNumericUpDown()
        Me.txtAllarme1isteresi = New System.Windows.Forms.TextBox()
        Me.TabPage12 = New EasyS311A.DratefenTabPage()
        Me.GroupBox38 = New EasyS311A.DratefenGroupBox()
        Me.cmbAllarme2on = New System.Windows.Forms.ComboBox()
        Me.gboxAl2_1 = New EasyS311A.DratefenGroupBox()
        Me.cmbAllarme2action = New System.Windows.Forms.ComboBox()
        Me.gboxAl2_2 = New EasyS311A.DratefenGroupBox()
        Me.cmbAllarme2rele = New System.Windows.Forms.ComboBox()
        Me.gboxAl2_3 = New EasyS311A.DratefenGroupBox()
        Me.numAllarme2Soglia = New EasyS311A.DratefenNumericUpDown()
        Me.txtAllarme2soglia = New System.Windows.Forms.TextBox()
        Me.gBoxAl2_4 = New EasyS311A.DratefenGroupBox()
        Me.numAllarme2isteresi = New EasyS311A.DratefenNumericUpDown()
        Me.txtAllarme2isteresi = New System.Windows.Forms.TextBox()
        Me.TabPage24 = New EasyS311A.DratefenTabPage()
        Me.GroupBox39 = New EasyS311A.DratefenGroupBox()
        Me.cmbUscitaOn = New System.Windows.Forms.ComboBox()
        Me.gboxUscita1 = New EasyS311A.DratefenGroupBox()
        Me.cmbUscitaTipo = New System.Windows.Forms.ComboBox()
        Me.gboxUscita2 = New EasyS311A.DratefenGroupBox()
        Me.numUscitaMin = New EasyS311A.DratefenNumericUpDown()
        Me.txtUscitaMin = New System.Windows.Forms.TextBox()
        Me.numUscitaMax = New EasyS311A.DratefenNumericUpDown()
        Me.txtUscitaMax = New System.Windows.Forms.TextBox()
        Me.gboxUscita3 = New EasyS311A.DratefenGroupBox()
        Me.numLO_T = New EasyS311A.DratefenNumericUpDown()
        Me.txtLO_T = New System.Windows.Forms.TextBox()
        Me.numHI_T = New EasyS311A.DratefenNumericUpDown()
        Me.txtHI_T = New System.Windows.Forms.TextBox()
        Me.TabPage25 = New EasyS311A.DratefenTabPage()
        Me.GroupBox43 = New EasyS311A.DratefenGroupBox()
        Me.cmbMBon = New System.Windows.Forms.ComboBox()
        Me.gboxModbus = New EasyS311A.DratefenGroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.numMBaddr = New EasyS311A.DratefenNumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbMBbaud = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbMBparity = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.numMBdelay = New EasyS311A.DratefenNumericUpDown()
        Me.TabPage26 = New EasyS311A.DratefenTabPage()
        Me.GroupBox27 = New EasyS311A.DratefenGroupBox()
        Me.Btn_InviaCfg = New System.Windows.Forms.Button()
        Me.btnSaveCfgFile = New System.Windows.Forms.Button()
        Me.pBar1 = New System.Windows.Forms.ProgressBar()
        Me.TabPage27 = New EasyS311A.DratefenTabPage()
        Me.GroupBox28 = New EasyS311A.DratefenGroupBox()
        Me.btnNuovaCfg = New System.Windows.Forms.Button()
        Me.btnModCfg = New System.Windows.Forms.Button()
        Me.btnTestCfg = New System.Windows.Forms.Button()
        Me.TabPage28 = New EasyS311A.DratefenTabPage()
        Me.GroupBox29 = New EasyS311A.DratefenGroupBox()
        Me.btnLoadS311A = New System.Windows.Forms.Button()
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.pBar2 = New System.Windows.Forms.ProgressBar()
        Me.TabPage29 = New EasyS311A.DratefenTabPage()
        Me.GroupBox30 = New EasyS311A.DratefenGroupBox()
        Me.btnChangeCfg = New System.Windows.Forms.Button()
        Me.btnSendS311A = New System.Windows.Forms.Button()
        Me.pBar3 = New System.Windows.Forms.ProgressBar()
        Me.TabPage20 = New EasyS311A.DratefenTabPage()
        Me.GroupBox31 = New EasyS311A.DratefenGroupBox()
        Me.btnRicercaAut = New System.Windows.Forms.Button()
        Me.btnRicercaMan = New System.Windows.Forms.Button()
        Me.btnOffline = New System.Windows.Forms.Button()
        Me.TabPage21 = New EasyS311A.DratefenTabPage()
        Me.GroupBox32 = New EasyS311A.DratefenGroupBox()
        Me.pBarRicercaAut = New System.Windows.Forms.ProgressBar()
        Me.TabPage22 = New EasyS311A.DratefenTabPage()
        Me.GroupBox33 = New EasyS311A.DratefenGroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbModbusCom = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbModbusBaud = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbModbusParity = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.numModbusAddr = New EasyS311A.DratefenNumericUpDown()
        Me.TabPage23 = New EasyS311A.DratefenTabPage()
        Me.GroupBox45 = New EasyS311A.DratefenGroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtMisuraIstantanea = New System.Windows.Forms.TextBox()
        Me.pboxMisuraIstantanea = New System.Windows.Forms.PictureBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtMisuraTot = New System.Windows.Forms.TextBox()
        Me.pBoxMisuraTot = New System.Windows.Forms.PictureBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.pbarUscita = New System.Windows.Forms.ProgressBar()
        Me.txtUscitaValore = New System.Windows.Forms.TextBox()
        Me.txtUscitaUnitaMisura = New System.Windows.Forms.RichTextBox()
        Me.TabPage31 = New EasyS311A.DratefenTabPage()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmbOffline = New System.Windows.Forms.ComboBox()
        Me.TabPage32 = New EasyS311A.DratefenTabPage()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.TabPage33 = New EasyS311A.DratefenTabPage()
        Me.btnIndietro = New System.Windows.Forms.Button()
        Me.btnAvanti = New System.Windows.Forms.Button()
        Me.btnConnessione = New System.Windows.Forms.Button()
        Me.txtStato = New System.Windows.Forms.TextBox()
        Me.lblVersione = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPorte = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRicercaAut = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTest = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.gboxFiltro.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Contrasto.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.gboxVisAcc.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.gBoxAl1.SuspendLayout()
        Me.gboxAl1_1.SuspendLayout()
        Me.gboxAl1_2.SuspendLayout()
        Me.gboxAl1_3.SuspendLayout()
        Me.gboxAl1_4.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.gboxAl2_1.SuspendLayout()
        Me.gboxAl2_2.SuspendLayout()
        Me.gboxAl2_3.SuspendLayout()
        Me.gBoxAl2_4.SuspendLayout()
        Me.TabPage24.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.gboxUscita1.SuspendLayout()
        Me.gboxUscita2.SuspendLayout()
        Me.gboxUscita3.SuspendLayout()
        Me.TabPage25.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        Me.gboxModbus.SuspendLayout()
        Me.TabPage26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.TabPage27.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.TabPage28.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.TabPage29.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.TabPage23.SuspendLayout()
        Me.GroupBox45.SuspendLayout()
        Me.TabPage31.SuspendLayout()
        Me.TabPage32.SuspendLayout()
        Me.TabPage33.SuspendLayout()
        CType(Me.Lo_E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Hi_E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lo_D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Hi_D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.filter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Contrast_level, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DP_T, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTotValint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAllarme1Soglia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAllarme1isteresi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAllarme2Soglia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAllarme2isteresi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUscitaMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUscitaMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLO_T, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHI_T, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMBaddr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMBdelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numModbusAddr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboxMisuraIstantanea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pBoxMisuraTot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LinguaToolStripMenuItem, Me.ControllaAggiornamentoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(640, 24)
        '
        'LinguaToolStripMenuItem
        '
        Me.LinguaToolStripMenuItem.Name = "LinguaToolStripMenuItem"
        Me.LinguaToolStripMenuItem.Text = "Language"
        '
        'ControllaAggiornamentoToolStripMenuItem
        '
        Me.ControllaAggiornamentoToolStripMenuItem.Name = "ControllaAggiornamentoToolStripMenuItem"
        Me.ControllaAggiornamentoToolStripMenuItem.Text = "Check for updates"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 36)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(150, 330)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage13)
        Me.TabControl1.Controls.Add(Me.TabPage14)
        Me.TabControl1.Controls.Add(Me.TabPage15)
        Me.TabControl1.Controls.Add(Me.TabPage16)
        Me.TabControl1.Controls.Add(Me.TabPage17)
        Me.TabControl1.Controls.Add(Me.TabPage18)
        Me.TabControl1.Controls.Add(Me.TabPage19)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Controls.Add(Me.TabPage24)
        Me.TabControl1.Controls.Add(Me.TabPage25)
        Me.TabControl1.Controls.Add(Me.TabPage26)
        Me.TabControl1.Controls.Add(Me.TabPage27)
        Me.TabControl1.Controls.Add(Me.TabPage28)
        Me.TabControl1.Controls.Add(Me.TabPage29)
        Me.TabControl1.Controls.Add(Me.TabPage20)
        Me.TabControl1.Controls.Add(Me.TabPage21)
        Me.TabControl1.Controls.Add(Me.TabPage22)
        Me.TabControl1.Controls.Add(Me.TabPage23)
        Me.TabControl1.Controls.Add(Me.TabPage31)
        Me.TabControl1.Controls.Add(Me.TabPage32)
        Me.TabControl1.Controls.Add(Me.TabPage33)
        Me.TabControl1.Location = New System.Drawing.Point(170, 36)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(458, 330)
        Me.TabControl1.TabIndex = 76
        '
        'TabPage13
        '
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(450, 304)
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.GroupBox17)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(450, 304)
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Inpt_type)
        Me.GroupBox17.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(420, 60)
        Me.GroupBox17.Text = "Input type"
        '
        'Inpt_type
        '
        Me.Inpt_type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Inpt_type.Items.AddRange(New Object() {"0-10 V", "4-20 mA", "Potentiometer (%)", "Pt100", "Thermocouple J", "Thermocouple K"})
        Me.Inpt_type.Location = New System.Drawing.Point(15, 25)
        Me.Inpt_type.Name = "Inpt_type"
        Me.Inpt_type.Size = New System.Drawing.Size(250, 21)
        Me.Inpt_type.TabIndex = 0
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.GroupBox18)
        Me.TabPage15.Controls.Add(Me.GroupBox19)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(450, 304)
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label4)
        Me.GroupBox18.Controls.Add(Me.Lo_E)
        Me.GroupBox18.Controls.Add(Me.lbl_Lo_E)
        Me.GroupBox18.Controls.Add(Me.Label12)
        Me.GroupBox18.Controls.Add(Me.Hi_E)
        Me.GroupBox18.Controls.Add(Me.lbl_Hi_E)
        Me.GroupBox18.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(420, 90)
        Me.GroupBox18.Text = "Input range"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.Text = "Low"
        '
        'Lo_E
        '
        Me.Lo_E.Location = New System.Drawing.Point(90, 25)
        Me.Lo_E.Name = "Lo_E"
        Me.Lo_E.Size = New System.Drawing.Size(100, 20)
        Me.Lo_E.TabIndex = 1
        '
        'lbl_Lo_E
        '
        Me.lbl_Lo_E.AutoSize = True
        Me.lbl_Lo_E.Location = New System.Drawing.Point(200, 28)
        Me.lbl_Lo_E.Name = "lbl_Lo_E"
        Me.lbl_Lo_E.Size = New System.Drawing.Size(60, 13)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 58)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.Text = "High"
        '
        'Hi_E
        '
        Me.Hi_E.Location = New System.Drawing.Point(90, 55)
        Me.Hi_E.Name = "Hi_E"
        Me.Hi_E.Size = New System.Drawing.Size(100, 20)
        Me.Hi_E.TabIndex = 2
        '
        'lbl_Hi_E
        '
        Me.lbl_Hi_E.AutoSize = True
        Me.lbl_Hi_E.Location = New System.Drawing.Point(200, 58)
        Me.lbl_Hi_E.Name = "lbl_Hi_E"
        Me.lbl_Hi_E.Size = New System.Drawing.Size(60, 13)
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label11)
        Me.GroupBox19.Controls.Add(Me.Lo_D)
        Me.GroupBox19.Controls.Add(Me.Label8)
        Me.GroupBox19.Controls.Add(Me.Hi_D)
        Me.GroupBox19.Location = New System.Drawing.Point(12, 110)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(420, 90)
        Me.GroupBox19.Text = "Display range"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.Text = "Low"
        '
        'Lo_D
        '
        Me.Lo_D.Location = New System.Drawing.Point(90, 25)
        Me.Lo_D.Name = "Lo_D"
        Me.Lo_D.Size = New System.Drawing.Size(100, 20)
        Me.Lo_D.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.Text = "High"
        '
        'Hi_D
        '
        Me.Hi_D.Location = New System.Drawing.Point(90, 55)
        Me.Hi_D.Name = "Hi_D"
        Me.Hi_D.Size = New System.Drawing.Size(100, 20)
        Me.Hi_D.TabIndex = 4
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.GroupBox20)
        Me.TabPage16.Controls.Add(Me.GroupBox21)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(450, 304)
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.DP)
        Me.GroupBox20.Controls.Add(Me.Label15)
        Me.GroupBox20.Controls.Add(Me.txtExDp)
        Me.GroupBox20.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(420, 60)
        Me.GroupBox20.Text = "Decimals"
        '
        'DP
        '
        Me.DP.Location = New System.Drawing.Point(15, 25)
        Me.DP.Name = "DP"
        Me.DP.Size = New System.Drawing.Size(60, 20)
        Me.DP.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(100, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.Text = "Example"
        '
        'txtExDp
        '
        Me.txtExDp.Location = New System.Drawing.Point(180, 25)
        Me.txtExDp.Name = "txtExDp"
        Me.txtExDp.ReadOnly = True
        Me.txtExDp.Size = New System.Drawing.Size(120, 20)
        Me.txtExDp.TabIndex = 6
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.cmbScaleUnit)
        Me.GroupBox21.Location = New System.Drawing.Point(12, 80)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(420, 60)
        Me.GroupBox21.Text = "Measuring unit"
        '
        'cmbScaleUnit
        '
        Me.cmbScaleUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScaleUnit.Items.AddRange(New Object() {"unit/h", "unit/min", "unit/s", "l/h", "l/min", "l/s", "m3/h", "m3/min", "m3/s", "kg/h", "kg/min", "kg/s"})
        Me.cmbScaleUnit.Location = New System.Drawing.Point(15, 25)
        Me.cmbScaleUnit.Name = "cmbScaleUnit"
        Me.cmbScaleUnit.Size = New System.Drawing.Size(200, 21)
        Me.cmbScaleUnit.TabIndex = 7
        '
        'TabPage17
        '
        Me.TabPage17.Controls.Add(Me.GroupBox22)
        Me.TabPage17.Controls.Add(Me.gboxFiltro)
        Me.TabPage17.Location = New System.Drawing.Point(4, 22)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Size = New System.Drawing.Size(450, 304)
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.cmbFiltro)
        Me.GroupBox22.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(420, 60)
        Me.GroupBox22.Text = "Filter"
        '
        'cmbFiltro
        '
        Me.cmbFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFiltro.Items.AddRange(New Object() {"Off", "On"})
        Me.cmbFiltro.Location = New System.Drawing.Point(15, 25)
        Me.cmbFiltro.Name = "cmbFiltro"
        Me.cmbFiltro.Size = New System.Drawing.Size(200, 21)
        Me.cmbFiltro.TabIndex = 8
        '
        'gboxFiltro
        '
        Me.gboxFiltro.Controls.Add(Me.filter)
        Me.gboxFiltro.Location = New System.Drawing.Point(12, 80)
        Me.gboxFiltro.Name = "gboxFiltro"
        Me.gboxFiltro.Size = New System.Drawing.Size(420, 75)
        Me.gboxFiltro.Text = "Filter level"
        '
        'filter
        '
        Me.filter.Location = New System.Drawing.Point(15, 20)
        Me.filter.Maximum = 20
        Me.filter.Minimum = 1
        Me.filter.Name = "filter"
        Me.filter.Size = New System.Drawing.Size(390, 45)
        Me.filter.TabIndex = 9
        Me.filter.Value = 1
        '
        'TabPage18
        '
        Me.TabPage18.Controls.Add(Me.GroupBox24)
        Me.TabPage18.Controls.Add(Me.GroupBox25)
        Me.TabPage18.Location = New System.Drawing.Point(4, 22)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Size = New System.Drawing.Size(450, 304)
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.cmbTempUnit)
        Me.GroupBox24.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(420, 60)
        Me.GroupBox24.Text = "Temperature unit"
        '
        'cmbTempUnit
        '
        Me.cmbTempUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTempUnit.Items.AddRange(New Object() {"°C", "°F"})
        Me.cmbTempUnit.Location = New System.Drawing.Point(15, 25)
        Me.cmbTempUnit.Name = "cmbTempUnit"
        Me.cmbTempUnit.Size = New System.Drawing.Size(200, 21)
        Me.cmbTempUnit.TabIndex = 10
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.cmbTempRis)
        Me.GroupBox25.Controls.Add(Me.Anteprima_gradi)
        Me.GroupBox25.Location = New System.Drawing.Point(12, 80)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(420, 60)
        Me.GroupBox25.Text = "Resolution"
        '
        'cmbTempRis
        '
        Me.cmbTempRis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTempRis.Items.AddRange(New Object() {"1°", "0.1°"})
        Me.cmbTempRis.Location = New System.Drawing.Point(15, 25)
        Me.cmbTempRis.Name = "cmbTempRis"
        Me.cmbTempRis.Size = New System.Drawing.Size(120, 21)
        Me.cmbTempRis.TabIndex = 11
        '
        'Anteprima_gradi
        '
        Me.Anteprima_gradi.Location = New System.Drawing.Point(150, 25)
        Me.Anteprima_gradi.Name = "Anteprima_gradi"
        Me.Anteprima_gradi.ReadOnly = True
        Me.Anteprima_gradi.Size = New System.Drawing.Size(80, 20)
        Me.Anteprima_gradi.TabIndex = 12
        '
        'TabPage19
        '
        Me.TabPage19.Controls.Add(Me.GroupBox26)
        Me.TabPage19.Location = New System.Drawing.Point(4, 22)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Size = New System.Drawing.Size(450, 304)
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.cmbTempGuasto)
        Me.GroupBox26.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(420, 60)
        Me.GroupBox26.Text = "Sensor fault"
        '
        'cmbTempGuasto
        '
        Me.cmbTempGuasto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTempGuasto.Items.AddRange(New Object() {"On", "Off"})
        Me.cmbTempGuasto.Location = New System.Drawing.Point(15, 25)
        Me.cmbTempGuasto.Name = "cmbTempGuasto"
        Me.cmbTempGuasto.Size = New System.Drawing.Size(200, 21)
        Me.cmbTempGuasto.TabIndex = 13
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Contrasto)
        Me.TabPage8.Controls.Add(Me.GroupBox7)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(450, 304)
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Contrasto
        '
        Me.Contrasto.Controls.Add(Me.Contrast_level)
        Me.Contrasto.Controls.Add(Me.Anteprima_contrasto)
        Me.Contrasto.Location = New System.Drawing.Point(12, 12)
        Me.Contrasto.Name = "Contrasto"
        Me.Contrasto.Size = New System.Drawing.Size(420, 80)
        Me.Contrasto.Text = "Display contrast"
        '
        'Contrast_level
        '
        Me.Contrast_level.Location = New System.Drawing.Point(15, 20)
        Me.Contrast_level.Maximum = 22
        Me.Contrast_level.Minimum = 0
        Me.Contrast_level.Name = "Contrast_level"
        Me.Contrast_level.Size = New System.Drawing.Size(280, 45)
        Me.Contrast_level.TabIndex = 14
        Me.Contrast_level.Value = 0
        '
        'Anteprima_contrasto
        '
        Me.Anteprima_contrasto.BackColor = System.Drawing.Color.Black
        Me.Anteprima_contrasto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Anteprima_contrasto.Location = New System.Drawing.Point(310, 25)
        Me.Anteprima_contrasto.Name = "Anteprima_contrasto"
        Me.Anteprima_contrasto.ReadOnly = True
        Me.Anteprima_contrasto.Size = New System.Drawing.Size(90, 20)
        Me.Anteprima_contrasto.TabIndex = 15
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmbPasswordOn)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 100)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(420, 60)
        Me.GroupBox7.Text = "Menu password"
        '
        'cmbPasswordOn
        '
        Me.cmbPasswordOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPasswordOn.Items.AddRange(New Object() {"Locked", "Free"})
        Me.cmbPasswordOn.Location = New System.Drawing.Point(15, 25)
        Me.cmbPasswordOn.Name = "cmbPasswordOn"
        Me.cmbPasswordOn.Size = New System.Drawing.Size(200, 21)
        Me.cmbPasswordOn.TabIndex = 16
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GroupBox8)
        Me.TabPage9.Controls.Add(Me.gboxVisAcc)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(450, 304)
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmbFunz)
        Me.GroupBox8.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(420, 60)
        Me.GroupBox8.Text = "Operating mode"
        '
        'cmbFunz
        '
        Me.cmbFunz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunz.Items.AddRange(New Object() {"Measure and total", "Measure", "Total", "Mode 4"})
        Me.cmbFunz.Location = New System.Drawing.Point(15, 25)
        Me.cmbFunz.Name = "cmbFunz"
        Me.cmbFunz.Size = New System.Drawing.Size(250, 21)
        Me.cmbFunz.TabIndex = 17
        '
        'gboxVisAcc
        '
        Me.gboxVisAcc.Controls.Add(Me.cmbVisAcc)
        Me.gboxVisAcc.Location = New System.Drawing.Point(12, 80)
        Me.gboxVisAcc.Name = "gboxVisAcc"
        Me.gboxVisAcc.Size = New System.Drawing.Size(420, 60)
        Me.gboxVisAcc.Text = "Show the total"
        '
        'cmbVisAcc
        '
        Me.cmbVisAcc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVisAcc.Items.AddRange(New Object() {"Off", "On"})
        Me.cmbVisAcc.Location = New System.Drawing.Point(15, 25)
        Me.cmbVisAcc.Name = "cmbVisAcc"
        Me.cmbVisAcc.Size = New System.Drawing.Size(200, 21)
        Me.cmbVisAcc.TabIndex = 18
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.GroupBox10)
        Me.TabPage10.Controls.Add(Me.GroupBox11)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(450, 304)
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label17)
        Me.GroupBox10.Controls.Add(Me.txtTotMisDP)
        Me.GroupBox10.Controls.Add(Me.txtTotMisPreview)
        Me.GroupBox10.Controls.Add(Me.Label18)
        Me.GroupBox10.Controls.Add(Me.DP_T)
        Me.GroupBox10.Controls.Add(Me.txtTotPreview)
        Me.GroupBox10.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(420, 80)
        Me.GroupBox10.Text = "Totaliser"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(15, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 13)
        Me.Label17.Text = "Measure"
        '
        'txtTotMisDP
        '
        Me.txtTotMisDP.Location = New System.Drawing.Point(100, 20)
        Me.txtTotMisDP.Name = "txtTotMisDP"
        Me.txtTotMisDP.ReadOnly = True
        Me.txtTotMisDP.Size = New System.Drawing.Size(80, 20)
        Me.txtTotMisDP.TabIndex = 19
        '
        'txtTotMisPreview
        '
        Me.txtTotMisPreview.Location = New System.Drawing.Point(190, 20)
        Me.txtTotMisPreview.Name = "txtTotMisPreview"
        Me.txtTotMisPreview.ReadOnly = True
        Me.txtTotMisPreview.Size = New System.Drawing.Size(120, 20)
        Me.txtTotMisPreview.TabIndex = 20
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(15, 51)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 13)
        Me.Label18.Text = "Decimals"
        '
        'DP_T
        '
        Me.DP_T.Location = New System.Drawing.Point(100, 48)
        Me.DP_T.Name = "DP_T"
        Me.DP_T.Size = New System.Drawing.Size(80, 20)
        Me.DP_T.TabIndex = 21
        '
        'txtTotPreview
        '
        Me.txtTotPreview.Location = New System.Drawing.Point(190, 48)
        Me.txtTotPreview.Name = "txtTotPreview"
        Me.txtTotPreview.ReadOnly = True
        Me.txtTotPreview.Size = New System.Drawing.Size(120, 20)
        Me.txtTotPreview.TabIndex = 22
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label16)
        Me.GroupBox11.Controls.Add(Me.cmbTotUnit)
        Me.GroupBox11.Controls.Add(Me.Label19)
        Me.GroupBox11.Controls.Add(Me.numTotValint)
        Me.GroupBox11.Controls.Add(Me.Label20)
        Me.GroupBox11.Controls.Add(Me.cmbResetTot)
        Me.GroupBox11.Location = New System.Drawing.Point(12, 100)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(420, 110)
        Me.GroupBox11.Text = "Total unit"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 13)
        Me.Label16.Text = "Unit"
        '
        'cmbTotUnit
        '
        Me.cmbTotUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTotUnit.Location = New System.Drawing.Point(100, 20)
        Me.cmbTotUnit.Name = "cmbTotUnit"
        Me.cmbTotUnit.Size = New System.Drawing.Size(150, 21)
        Me.cmbTotUnit.TabIndex = 23
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(15, 51)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 13)
        Me.Label19.Text = "Increment"
        '
        'numTotValint
        '
        Me.numTotValint.Location = New System.Drawing.Point(100, 48)
        Me.numTotValint.Name = "numTotValint"
        Me.numTotValint.Size = New System.Drawing.Size(150, 20)
        Me.numTotValint.TabIndex = 24
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(15, 79)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 13)
        Me.Label20.Text = "Reset"
        '
        'cmbResetTot
        '
        Me.cmbResetTot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResetTot.Items.AddRange(New Object() {"Off", "On"})
        Me.cmbResetTot.Location = New System.Drawing.Point(100, 76)
        Me.cmbResetTot.Name = "cmbResetTot"
        Me.cmbResetTot.Size = New System.Drawing.Size(150, 21)
        Me.cmbResetTot.TabIndex = 25
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.gBoxAl1)
        Me.TabPage11.Controls.Add(Me.gboxAl1_1)
        Me.TabPage11.Controls.Add(Me.gboxAl1_2)
        Me.TabPage11.Controls.Add(Me.gboxAl1_3)
        Me.TabPage11.Controls.Add(Me.gboxAl1_4)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(450, 304)
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'gBoxAl1
        '
        Me.gBoxAl1.Controls.Add(Me.cmbAllarmeOn1)
        Me.gBoxAl1.Location = New System.Drawing.Point(12, 6)
        Me.gBoxAl1.Name = "gBoxAl1"
        Me.gBoxAl1.Size = New System.Drawing.Size(420, 52)
        Me.gBoxAl1.Text = "Alarm 1"
        '
        'cmbAllarmeOn1
        '
        Me.cmbAllarmeOn1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAllarmeOn1.Items.AddRange(New Object() {"Off", "On"})
        Me.cmbAllarmeOn1.Location = New System.Drawing.Point(15, 20)
        Me.cmbAllarmeOn1.Name = "cmbAllarmeOn1"
        Me.cmbAllarmeOn1.Size = New System.Drawing.Size(200, 21)
        Me.cmbAllarmeOn1.TabIndex = 26
        '
        'gboxAl1_1
        '
        Me.gboxAl1_1.Controls.Add(Me.cmbAllarme1Action)
        Me.gboxAl1_1.Location = New System.Drawing.Point(12, 64)
        Me.gboxAl1_1.Name = "gboxAl1_1"
        Me.gboxAl1_1.Size = New System.Drawing.Size(205, 52)
        Me.gboxAl1_1.Text = "Action"
        '
        'cmbAllarme1Action
        '
        Me.cmbAllarme1Action.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAllarme1Action.Items.AddRange(New Object() {"High", "Low"})
        Me.cmbAllarme1Action.Location = New System.Drawing.Point(10, 20)
        Me.cmbAllarme1Action.Name = "cmbAllarme1Action"
        Me.cmbAllarme1Action.Size = New System.Drawing.Size(185, 21)
        Me.cmbAllarme1Action.TabIndex = 27
        '
        'gboxAl1_2
        '
        Me.gboxAl1_2.Controls.Add(Me.cmbAllarme1Rele)
        Me.gboxAl1_2.Location = New System.Drawing.Point(227, 64)
        Me.gboxAl1_2.Name = "gboxAl1_2"
        Me.gboxAl1_2.Size = New System.Drawing.Size(205, 52)
        Me.gboxAl1_2.Text = "Relay"
        '
        'cmbAllarme1Rele
        '
        Me.cmbAllarme1Rele.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAllarme1Rele.Items.AddRange(New Object() {"Normally open", "Normally closed"})
        Me.cmbAllarme1Rele.Location = New System.Drawing.Point(10, 20)
        Me.cmbAllarme1Rele.Name = "cmbAllarme1Rele"
        Me.cmbAllarme1Rele.Size = New System.Drawing.Size(185, 21)
        Me.cmbAllarme1Rele.TabIndex = 28
        '
        'gboxAl1_3
        '
        Me.gboxAl1_3.Controls.Add(Me.numAllarme1Soglia)
        Me.gboxAl1_3.Controls.Add(Me.txtAllarme1Soglia)
        Me.gboxAl1_3.Location = New System.Drawing.Point(12, 122)
        Me.gboxAl1_3.Name = "gboxAl1_3"
        Me.gboxAl1_3.Size = New System.Drawing.Size(205, 52)
        Me.gboxAl1_3.Text = "Threshold"
        '
        'numAllarme1Soglia
        '
        Me.numAllarme1Soglia.Location = New System.Drawing.Point(10, 20)
        Me.numAllarme1Soglia.Name = "numAllarme1Soglia"
        Me.numAllarme1Soglia.Size = New System.Drawing.Size(110, 20)
        Me.numAllarme1Soglia.TabIndex = 29
        '
        'txtAllarme1Soglia
        '
        Me.txtAllarme1Soglia.Location = New System.Drawing.Point(130, 20)
        Me.txtAllarme1Soglia.Name = "txtAllarme1Soglia"
        Me.txtAllarme1Soglia.ReadOnly = True
        Me.txtAllarme1Soglia.Size = New System.Drawing.Size(60, 20)
        Me.txtAllarme1Soglia.TabIndex = 30
        '
        'gboxAl1_4
        '
        Me.gboxAl1_4.Controls.Add(Me.numAllarme1isteresi)
        Me.gboxAl1_4.Controls.Add(Me.txtAllarme1isteresi)
        Me.gboxAl1_4.Location = New System.Drawing.Point(227, 122)
        Me.gboxAl1_4.Name = "gboxAl1_4"
        Me.gboxAl1_4.Size = New System.Drawing.Size(205, 52)
        Me.gboxAl1_4.Text = "Hysteresis"
        '
        'numAllarme1isteresi
        '
        Me.numAllarme1isteresi.Location = New System.Drawing.Point(10, 20)
        Me.numAllarme1isteresi.Name = "numAllarme1isteresi"
        Me.numAllarme1isteresi.Size = New System.Drawing.Size(110, 20)
        Me.numAllarme1isteresi.TabIndex = 31
        '
        'txtAllarme1isteresi
        '
        Me.txtAllarme1isteresi.Location = New System.Drawing.Point(130, 20)
        Me.txtAllarme1isteresi.Name = "txtAllarme1isteresi"
        Me.txtAllarme1isteresi.ReadOnly = True
        Me.txtAllarme1isteresi.Size = New System.Drawing.Size(60, 20)
        Me.txtAllarme1isteresi.TabIndex = 32
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.GroupBox38)
        Me.TabPage12.Controls.Add(Me.gboxAl2_1)
        Me.TabPage12.Controls.Add(Me.gboxAl2_2)
        Me.TabPage12.Controls.Add(Me.gboxAl2_3)
        Me.TabPage12.Controls.Add(Me.gBoxAl2_4)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(450, 304)
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.cmbAllarme2on)
        Me.GroupBox38.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(420, 52)
        Me.GroupBox38.Text = "Alarm 2"
        '
        'cmbAllarme2on
        '
        Me.cmbAllarme2on.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAllarme2on.Items.AddRange(New Object() {"Off", "On"})
        Me.cmbAllarme2on.Location = New System.Drawing.Point(15, 20)
        Me.cmbAllarme2on.Name = "cmbAllarme2on"
        Me.cmbAllarme2on.Size = New System.Drawing.Size(200, 21)
        Me.cmbAllarme2on.TabIndex = 33
        '
        'gboxAl2_1
        '
        Me.gboxAl2_1.Controls.Add(Me.cmbAllarme2action)
        Me.gboxAl2_1.Location = New System.Drawing.Point(12, 64)
        Me.gboxAl2_1.Name = "gboxAl2_1"
        Me.gboxAl2_1.Size = New System.Drawing.Size(205, 52)
        Me.gboxAl2_1.Text = "Action"
        '
        'cmbAllarme2action
        '
        Me.cmbAllarme2action.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAllarme2action.Items.AddRange(New Object() {"High", "Low"})
        Me.cmbAllarme2action.Location = New System.Drawing.Point(10, 20)
        Me.cmbAllarme2action.Name = "cmbAllarme2action"
        Me.cmbAllarme2action.Size = New System.Drawing.Size(185, 21)
        Me.cmbAllarme2action.TabIndex = 34
        '
        'gboxAl2_2
        '
        Me.gboxAl2_2.Controls.Add(Me.cmbAllarme2rele)
        Me.gboxAl2_2.Location = New System.Drawing.Point(227, 64)
        Me.gboxAl2_2.Name = "gboxAl2_2"
        Me.gboxAl2_2.Size = New System.Drawing.Size(205, 52)
        Me.gboxAl2_2.Text = "Relay"
        '
        'cmbAllarme2rele
        '
        Me.cmbAllarme2rele.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAllarme2rele.Items.AddRange(New Object() {"Normally open", "Normally closed"})
        Me.cmbAllarme2rele.Location = New System.Drawing.Point(10, 20)
        Me.cmbAllarme2rele.Name = "cmbAllarme2rele"
        Me.cmbAllarme2rele.Size = New System.Drawing.Size(185, 21)
        Me.cmbAllarme2rele.TabIndex = 35
        '
        'gboxAl2_3
        '
        Me.gboxAl2_3.Controls.Add(Me.numAllarme2Soglia)
        Me.gboxAl2_3.Controls.Add(Me.txtAllarme2soglia)
        Me.gboxAl2_3.Location = New System.Drawing.Point(12, 122)
        Me.gboxAl2_3.Name = "gboxAl2_3"
        Me.gboxAl2_3.Size = New System.Drawing.Size(205, 52)
        Me.gboxAl2_3.Text = "Threshold"
        '
        'numAllarme2Soglia
        '
        Me.numAllarme2Soglia.Location = New System.Drawing.Point(10, 20)
        Me.numAllarme2Soglia.Name = "numAllarme2Soglia"
        Me.numAllarme2Soglia.Size = New System.Drawing.Size(110, 20)
        Me.numAllarme2Soglia.TabIndex = 36
        '
        'txtAllarme2soglia
        '
        Me.txtAllarme2soglia.Location = New System.Drawing.Point(130, 20)
        Me.txtAllarme2soglia.Name = "txtAllarme2soglia"
        Me.txtAllarme2soglia.ReadOnly = True
        Me.txtAllarme2soglia.Size = New System.Drawing.Size(60, 20)
        Me.txtAllarme2soglia.TabIndex = 37
        '
        'gBoxAl2_4
        '
        Me.gBoxAl2_4.Controls.Add(Me.numAllarme2isteresi)
        Me.gBoxAl2_4.Controls.Add(Me.txtAllarme2isteresi)
        Me.gBoxAl2_4.Location = New System.Drawing.Point(227, 122)
        Me.gBoxAl2_4.Name = "gBoxAl2_4"
        Me.gBoxAl2_4.Size = New System.Drawing.Size(205, 52)
        Me.gBoxAl2_4.Text = "Hysteresis"
        '
        'numAllarme2isteresi
        '
        Me.numAllarme2isteresi.Location = New System.Drawing.Point(10, 20)
        Me.numAllarme2isteresi.Name = "numAllarme2isteresi"
        Me.numAllarme2isteresi.Size = New System.Drawing.Size(110, 20)
        Me.numAllarme2isteresi.TabIndex = 38
        '
        'txtAllarme2isteresi
        '
        Me.txtAllarme2isteresi.Location = New System.Drawing.Point(130, 20)
        Me.txtAllarme2isteresi.Name = "txtAllarme2isteresi"
        Me.txtAllarme2isteresi.ReadOnly = True
        Me.txtAllarme2isteresi.Size = New System.Drawing.Size(60, 20)
        Me.txtAllarme2isteresi.TabIndex = 39
        '
        'TabPage24
        '
        Me.TabPage24.Controls.Add(Me.GroupBox39)
        Me.TabPage24.Controls.Add(Me.gboxUscita1)
        Me.TabPage24.Controls.Add(Me.gboxUscita2)
        Me.TabPage24.Controls.Add(Me.gboxUscita3)
        Me.TabPage24.Location = New System.Drawing.Point(4, 22)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.Size = New System.Drawing.Size(450, 304)
        Me.TabPage24.UseVisualStyleBackColor = True
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.cmbUscitaOn)
        Me.GroupBox39.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(420, 52)
        Me.GroupBox39.Text = "Analogue output"
        '
        'cmbUscitaOn
        '
        Me.cmbUscitaOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUscitaOn.Items.AddRange(New Object() {"Off", "On"})
        Me.cmbUscitaOn.Location = New System.Drawing.Point(15, 20)
        Me.cmbUscitaOn.Name = "cmbUscitaOn"
        Me.cmbUscitaOn.Size = New System.Drawing.Size(200, 21)
        Me.cmbUscitaOn.TabIndex = 40
        '
        'gboxUscita1
        '
        Me.gboxUscita1.Controls.Add(Me.cmbUscitaTipo)
        Me.gboxUscita1.Location = New System.Drawing.Point(12, 64)
        Me.gboxUscita1.Name = "gboxUscita1"
        Me.gboxUscita1.Size = New System.Drawing.Size(420, 52)
        Me.gboxUscita1.Text = "Output type"
        '
        'cmbUscitaTipo
        '
        Me.cmbUscitaTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUscitaTipo.Items.AddRange(New Object() {"0-10 V", "4-20 mA", "0-20 mA", "Digital"})
        Me.cmbUscitaTipo.Location = New System.Drawing.Point(15, 20)
        Me.cmbUscitaTipo.Name = "cmbUscitaTipo"
        Me.cmbUscitaTipo.Size = New System.Drawing.Size(200, 21)
        Me.cmbUscitaTipo.TabIndex = 41
        '
        'gboxUscita2
        '
        Me.gboxUscita2.Controls.Add(Me.numUscitaMin)
        Me.gboxUscita2.Controls.Add(Me.txtUscitaMin)
        Me.gboxUscita2.Controls.Add(Me.numUscitaMax)
        Me.gboxUscita2.Controls.Add(Me.txtUscitaMax)
        Me.gboxUscita2.Location = New System.Drawing.Point(12, 122)
        Me.gboxUscita2.Name = "gboxUscita2"
        Me.gboxUscita2.Size = New System.Drawing.Size(205, 80)
        Me.gboxUscita2.Text = "Output range"
        '
        'numUscitaMin
        '
        Me.numUscitaMin.Location = New System.Drawing.Point(10, 20)
        Me.numUscitaMin.Name = "numUscitaMin"
        Me.numUscitaMin.Size = New System.Drawing.Size(110, 20)
        Me.numUscitaMin.TabIndex = 42
        '
        'txtUscitaMin
        '
        Me.txtUscitaMin.Location = New System.Drawing.Point(130, 20)
        Me.txtUscitaMin.Name = "txtUscitaMin"
        Me.txtUscitaMin.ReadOnly = True
        Me.txtUscitaMin.Size = New System.Drawing.Size(60, 20)
        Me.txtUscitaMin.TabIndex = 43
        '
        'numUscitaMax
        '
        Me.numUscitaMax.Location = New System.Drawing.Point(10, 48)
        Me.numUscitaMax.Name = "numUscitaMax"
        Me.numUscitaMax.Size = New System.Drawing.Size(110, 20)
        Me.numUscitaMax.TabIndex = 44
        '
        'txtUscitaMax
        '
        Me.txtUscitaMax.Location = New System.Drawing.Point(130, 48)
        Me.txtUscitaMax.Name = "txtUscitaMax"
        Me.txtUscitaMax.ReadOnly = True
        Me.txtUscitaMax.Size = New System.Drawing.Size(60, 20)
        Me.txtUscitaMax.TabIndex = 45
        '
        'gboxUscita3
        '
        Me.gboxUscita3.Controls.Add(Me.numLO_T)
        Me.gboxUscita3.Controls.Add(Me.txtLO_T)
        Me.gboxUscita3.Controls.Add(Me.numHI_T)
        Me.gboxUscita3.Controls.Add(Me.txtHI_T)
        Me.gboxUscita3.Location = New System.Drawing.Point(227, 122)
        Me.gboxUscita3.Name = "gboxUscita3"
        Me.gboxUscita3.Size = New System.Drawing.Size(205, 80)
        Me.gboxUscita3.Text = "Display at the range ends"
        '
        'numLO_T
        '
        Me.numLO_T.Location = New System.Drawing.Point(10, 20)
        Me.numLO_T.Name = "numLO_T"
        Me.numLO_T.Size = New System.Drawing.Size(110, 20)
        Me.numLO_T.TabIndex = 46
        '
        'txtLO_T
        '
        Me.txtLO_T.Location = New System.Drawing.Point(130, 20)
        Me.txtLO_T.Name = "txtLO_T"
        Me.txtLO_T.ReadOnly = True
        Me.txtLO_T.Size = New System.Drawing.Size(60, 20)
        Me.txtLO_T.TabIndex = 47
        '
        'numHI_T
        '
        Me.numHI_T.Location = New System.Drawing.Point(10, 48)
        Me.numHI_T.Name = "numHI_T"
        Me.numHI_T.Size = New System.Drawing.Size(110, 20)
        Me.numHI_T.TabIndex = 48
        '
        'txtHI_T
        '
        Me.txtHI_T.Location = New System.Drawing.Point(130, 48)
        Me.txtHI_T.Name = "txtHI_T"
        Me.txtHI_T.ReadOnly = True
        Me.txtHI_T.Size = New System.Drawing.Size(60, 20)
        Me.txtHI_T.TabIndex = 49
        '
        'TabPage25
        '
        Me.TabPage25.Controls.Add(Me.GroupBox43)
        Me.TabPage25.Controls.Add(Me.gboxModbus)
        Me.TabPage25.Location = New System.Drawing.Point(4, 22)
        Me.TabPage25.Name = "TabPage25"
        Me.TabPage25.Size = New System.Drawing.Size(450, 304)
        Me.TabPage25.UseVisualStyleBackColor = True
        '
        'GroupBox43
        '
        Me.GroupBox43.Controls.Add(Me.cmbMBon)
        Me.GroupBox43.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(420, 52)
        Me.GroupBox43.Text = "Modbus"
        '
        'cmbMBon
        '
        Me.cmbMBon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBon.Items.AddRange(New Object() {"Off", "On"})
        Me.cmbMBon.Location = New System.Drawing.Point(15, 20)
        Me.cmbMBon.Name = "cmbMBon"
        Me.cmbMBon.Size = New System.Drawing.Size(200, 21)
        Me.cmbMBon.TabIndex = 50
        '
        'gboxModbus
        '
        Me.gboxModbus.Controls.Add(Me.Label21)
        Me.gboxModbus.Controls.Add(Me.numMBaddr)
        Me.gboxModbus.Controls.Add(Me.Label22)
        Me.gboxModbus.Controls.Add(Me.cmbMBbaud)
        Me.gboxModbus.Controls.Add(Me.Label23)
        Me.gboxModbus.Controls.Add(Me.cmbMBparity)
        Me.gboxModbus.Controls.Add(Me.Label24)
        Me.gboxModbus.Controls.Add(Me.numMBdelay)
        Me.gboxModbus.Location = New System.Drawing.Point(12, 64)
        Me.gboxModbus.Name = "gboxModbus"
        Me.gboxModbus.Size = New System.Drawing.Size(420, 130)
        Me.gboxModbus.Text = "Modbus settings"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(15, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 13)
        Me.Label21.Text = "Address"
        '
        'numMBaddr
        '
        Me.numMBaddr.Location = New System.Drawing.Point(100, 20)
        Me.numMBaddr.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.numMBaddr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMBaddr.Name = "numMBaddr"
        Me.numMBaddr.Size = New System.Drawing.Size(80, 20)
        Me.numMBaddr.TabIndex = 51
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(15, 51)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 13)
        Me.Label22.Text = "Baud"
        '
        'cmbMBbaud
        '
        Me.cmbMBbaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBbaud.Items.AddRange(New Object() {"1200 baud", "2400 baud", "4800 baud", "9600 baud", "14400 baud", "19200 baud", "38400 baud", "57600 baud", "115200 baud"})
        Me.cmbMBbaud.Location = New System.Drawing.Point(100, 48)
        Me.cmbMBbaud.Name = "cmbMBbaud"
        Me.cmbMBbaud.Size = New System.Drawing.Size(150, 21)
        Me.cmbMBbaud.TabIndex = 52
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(15, 79)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 13)
        Me.Label23.Text = "Parity"
        '
        'cmbMBparity
        '
        Me.cmbMBparity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBparity.Items.AddRange(New Object() {"None", "Even", "Odd"})
        Me.cmbMBparity.Location = New System.Drawing.Point(100, 76)
        Me.cmbMBparity.Name = "cmbMBparity"
        Me.cmbMBparity.Size = New System.Drawing.Size(150, 21)
        Me.cmbMBparity.TabIndex = 53
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(15, 107)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 13)
        Me.Label24.Text = "Delay"
        '
        'numMBdelay
        '
        Me.numMBdelay.Location = New System.Drawing.Point(100, 104)
        Me.numMBdelay.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numMBdelay.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numMBdelay.Name = "numMBdelay"
        Me.numMBdelay.Size = New System.Drawing.Size(80, 20)
        Me.numMBdelay.TabIndex = 54
        '
        'TabPage26
        '
        Me.TabPage26.Controls.Add(Me.GroupBox27)
        Me.TabPage26.Location = New System.Drawing.Point(4, 22)
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.Size = New System.Drawing.Size(450, 304)
        Me.TabPage26.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.Btn_InviaCfg)
        Me.GroupBox27.Controls.Add(Me.btnSaveCfgFile)
        Me.GroupBox27.Controls.Add(Me.pBar1)
        Me.GroupBox27.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(420, 140)
        Me.GroupBox27.Text = "The configuration is ready"
        '
        'Btn_InviaCfg
        '
        Me.Btn_InviaCfg.Location = New System.Drawing.Point(15, 25)
        Me.Btn_InviaCfg.Name = "Btn_InviaCfg"
        Me.Btn_InviaCfg.Size = New System.Drawing.Size(200, 30)
        Me.Btn_InviaCfg.TabIndex = 55
        Me.Btn_InviaCfg.Text = "Send to the S311A"
        '
        'btnSaveCfgFile
        '
        Me.btnSaveCfgFile.Location = New System.Drawing.Point(15, 65)
        Me.btnSaveCfgFile.Name = "btnSaveCfgFile"
        Me.btnSaveCfgFile.Size = New System.Drawing.Size(200, 30)
        Me.btnSaveCfgFile.TabIndex = 56
        Me.btnSaveCfgFile.Text = "Save to a file"
        '
        'pBar1
        '
        Me.pBar1.Location = New System.Drawing.Point(15, 105)
        Me.pBar1.Name = "pBar1"
        Me.pBar1.Size = New System.Drawing.Size(390, 20)
        Me.pBar1.Visible = False
        '
        'TabPage27
        '
        Me.TabPage27.Controls.Add(Me.GroupBox28)
        Me.TabPage27.Location = New System.Drawing.Point(4, 22)
        Me.TabPage27.Name = "TabPage27"
        Me.TabPage27.Size = New System.Drawing.Size(450, 304)
        Me.TabPage27.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.btnNuovaCfg)
        Me.GroupBox28.Controls.Add(Me.btnModCfg)
        Me.GroupBox28.Controls.Add(Me.btnTestCfg)
        Me.GroupBox28.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(420, 140)
        Me.GroupBox28.Text = "Configuration"
        '
        'btnNuovaCfg
        '
        Me.btnNuovaCfg.Location = New System.Drawing.Point(15, 25)
        Me.btnNuovaCfg.Name = "btnNuovaCfg"
        Me.btnNuovaCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnNuovaCfg.TabIndex = 57
        Me.btnNuovaCfg.Text = "New configuration"
        '
        'btnModCfg
        '
        Me.btnModCfg.Location = New System.Drawing.Point(15, 62)
        Me.btnModCfg.Name = "btnModCfg"
        Me.btnModCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnModCfg.TabIndex = 58
        Me.btnModCfg.Text = "Change a configuration"
        '
        'btnTestCfg
        '
        Me.btnTestCfg.Location = New System.Drawing.Point(15, 99)
        Me.btnTestCfg.Name = "btnTestCfg"
        Me.btnTestCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnTestCfg.TabIndex = 59
        Me.btnTestCfg.Text = "Test the S311A"
        '
        'TabPage28
        '
        Me.TabPage28.Controls.Add(Me.GroupBox29)
        Me.TabPage28.Location = New System.Drawing.Point(4, 22)
        Me.TabPage28.Name = "TabPage28"
        Me.TabPage28.Size = New System.Drawing.Size(450, 304)
        Me.TabPage28.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.btnLoadS311A)
        Me.GroupBox29.Controls.Add(Me.btnLoadFile)
        Me.GroupBox29.Controls.Add(Me.pBar2)
        Me.GroupBox29.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(420, 140)
        Me.GroupBox29.Text = "Change a configuration"
        '
        'btnLoadS311A
        '
        Me.btnLoadS311A.Location = New System.Drawing.Point(15, 25)
        Me.btnLoadS311A.Name = "btnLoadS311A"
        Me.btnLoadS311A.Size = New System.Drawing.Size(200, 30)
        Me.btnLoadS311A.TabIndex = 60
        Me.btnLoadS311A.Text = "Read from the S311A"
        '
        'btnLoadFile
        '
        Me.btnLoadFile.Location = New System.Drawing.Point(15, 65)
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.btnLoadFile.Size = New System.Drawing.Size(200, 30)
        Me.btnLoadFile.TabIndex = 61
        Me.btnLoadFile.Text = "Open a file"
        '
        'pBar2
        '
        Me.pBar2.Location = New System.Drawing.Point(15, 105)
        Me.pBar2.Name = "pBar2"
        Me.pBar2.Size = New System.Drawing.Size(390, 20)
        Me.pBar2.Visible = False
        '
        'TabPage29
        '
        Me.TabPage29.Controls.Add(Me.GroupBox30)
        Me.TabPage29.Location = New System.Drawing.Point(4, 22)
        Me.TabPage29.Name = "TabPage29"
        Me.TabPage29.Size = New System.Drawing.Size(450, 304)
        Me.TabPage29.UseVisualStyleBackColor = True
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.btnChangeCfg)
        Me.GroupBox30.Controls.Add(Me.btnSendS311A)
        Me.GroupBox30.Controls.Add(Me.pBar3)
        Me.GroupBox30.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(420, 140)
        Me.GroupBox30.Text = "Configuration loaded"
        '
        'btnChangeCfg
        '
        Me.btnChangeCfg.Location = New System.Drawing.Point(15, 25)
        Me.btnChangeCfg.Name = "btnChangeCfg"
        Me.btnChangeCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnChangeCfg.TabIndex = 62
        Me.btnChangeCfg.Text = "Change it"
        '
        'btnSendS311A
        '
        Me.btnSendS311A.Location = New System.Drawing.Point(15, 65)
        Me.btnSendS311A.Name = "btnSendS311A"
        Me.btnSendS311A.Size = New System.Drawing.Size(200, 30)
        Me.btnSendS311A.TabIndex = 63
        Me.btnSendS311A.Text = "Send to the S311A"
        '
        'pBar3
        '
        Me.pBar3.Location = New System.Drawing.Point(15, 105)
        Me.pBar3.Name = "pBar3"
        Me.pBar3.Size = New System.Drawing.Size(390, 20)
        Me.pBar3.Visible = False
        '
        'TabPage20
        '
        Me.TabPage20.Controls.Add(Me.GroupBox31)
        Me.TabPage20.Location = New System.Drawing.Point(4, 22)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Size = New System.Drawing.Size(450, 304)
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.btnRicercaAut)
        Me.GroupBox31.Controls.Add(Me.btnRicercaMan)
        Me.GroupBox31.Controls.Add(Me.btnOffline)
        Me.GroupBox31.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(420, 140)
        Me.GroupBox31.Text = "Connection"
        '
        'btnRicercaAut
        '
        Me.btnRicercaAut.Location = New System.Drawing.Point(15, 25)
        Me.btnRicercaAut.Name = "btnRicercaAut"
        Me.btnRicercaAut.Size = New System.Drawing.Size(200, 30)
        Me.btnRicercaAut.TabIndex = 64
        Me.btnRicercaAut.Text = "Automatic search"
        '
        'btnRicercaMan
        '
        Me.btnRicercaMan.Location = New System.Drawing.Point(15, 62)
        Me.btnRicercaMan.Name = "btnRicercaMan"
        Me.btnRicercaMan.Size = New System.Drawing.Size(200, 30)
        Me.btnRicercaMan.TabIndex = 65
        Me.btnRicercaMan.Text = "Manual connection"
        '
        'btnOffline
        '
        Me.btnOffline.Location = New System.Drawing.Point(15, 99)
        Me.btnOffline.Name = "btnOffline"
        Me.btnOffline.Size = New System.Drawing.Size(200, 30)
        Me.btnOffline.TabIndex = 66
        Me.btnOffline.Text = "Work offline"
        '
        'TabPage21
        '
        Me.TabPage21.Controls.Add(Me.GroupBox32)
        Me.TabPage21.Location = New System.Drawing.Point(4, 22)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Size = New System.Drawing.Size(450, 304)
        Me.TabPage21.UseVisualStyleBackColor = True
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.pBarRicercaAut)
        Me.GroupBox32.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(420, 60)
        Me.GroupBox32.Text = "Searching for the S311A"
        '
        'pBarRicercaAut
        '
        Me.pBarRicercaAut.Location = New System.Drawing.Point(15, 25)
        Me.pBarRicercaAut.Name = "pBarRicercaAut"
        Me.pBarRicercaAut.Size = New System.Drawing.Size(390, 20)
        '
        'TabPage22
        '
        Me.TabPage22.Controls.Add(Me.GroupBox33)
        Me.TabPage22.Location = New System.Drawing.Point(4, 22)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Size = New System.Drawing.Size(450, 304)
        Me.TabPage22.UseVisualStyleBackColor = True
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.Label25)
        Me.GroupBox33.Controls.Add(Me.cmbModbusCom)
        Me.GroupBox33.Controls.Add(Me.Label26)
        Me.GroupBox33.Controls.Add(Me.cmbModbusBaud)
        Me.GroupBox33.Controls.Add(Me.Label27)
        Me.GroupBox33.Controls.Add(Me.cmbModbusParity)
        Me.GroupBox33.Controls.Add(Me.Label28)
        Me.GroupBox33.Controls.Add(Me.numModbusAddr)
        Me.GroupBox33.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(420, 130)
        Me.GroupBox33.Text = "Manual connection"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(15, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(80, 13)
        Me.Label25.Text = "Port"
        '
        'cmbModbusCom
        '
        Me.cmbModbusCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusCom.Location = New System.Drawing.Point(100, 20)
        Me.cmbModbusCom.Name = "cmbModbusCom"
        Me.cmbModbusCom.Size = New System.Drawing.Size(200, 21)
        Me.cmbModbusCom.TabIndex = 67
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(15, 51)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 13)
        Me.Label26.Text = "Baud"
        '
        'cmbModbusBaud
        '
        Me.cmbModbusBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusBaud.Items.AddRange(New Object() {"1200 baud", "2400 baud", "4800 baud", "9600 baud", "14400 baud", "19200 baud", "38400 baud", "57600 baud", "115200 baud"})
        Me.cmbModbusBaud.Location = New System.Drawing.Point(100, 48)
        Me.cmbModbusBaud.Name = "cmbModbusBaud"
        Me.cmbModbusBaud.Size = New System.Drawing.Size(150, 21)
        Me.cmbModbusBaud.TabIndex = 68
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(15, 79)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 13)
        Me.Label27.Text = "Parity"
        '
        'cmbModbusParity
        '
        Me.cmbModbusParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusParity.Items.AddRange(New Object() {"None", "Even", "Odd"})
        Me.cmbModbusParity.Location = New System.Drawing.Point(100, 76)
        Me.cmbModbusParity.Name = "cmbModbusParity"
        Me.cmbModbusParity.Size = New System.Drawing.Size(150, 21)
        Me.cmbModbusParity.TabIndex = 69
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(15, 107)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 13)
        Me.Label28.Text = "Address"
        '
        'numModbusAddr
        '
        Me.numModbusAddr.Location = New System.Drawing.Point(100, 104)
        Me.numModbusAddr.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.numModbusAddr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numModbusAddr.Name = "numModbusAddr"
        Me.numModbusAddr.Size = New System.Drawing.Size(80, 20)
        Me.numModbusAddr.TabIndex = 70
        '
        'TabPage23
        '
        Me.TabPage23.Controls.Add(Me.GroupBox45)
        Me.TabPage23.Location = New System.Drawing.Point(4, 22)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Size = New System.Drawing.Size(450, 304)
        Me.TabPage23.UseVisualStyleBackColor = True
        '
        'GroupBox45
        '
        Me.GroupBox45.Controls.Add(Me.Label29)
        Me.GroupBox45.Controls.Add(Me.txtMisuraIstantanea)
        Me.GroupBox45.Controls.Add(Me.pboxMisuraIstantanea)
        Me.GroupBox45.Controls.Add(Me.Label30)
        Me.GroupBox45.Controls.Add(Me.txtMisuraTot)
        Me.GroupBox45.Controls.Add(Me.pBoxMisuraTot)
        Me.GroupBox45.Controls.Add(Me.Label31)
        Me.GroupBox45.Controls.Add(Me.pbarUscita)
        Me.GroupBox45.Controls.Add(Me.txtUscitaValore)
        Me.GroupBox45.Controls.Add(Me.txtUscitaUnitaMisura)
        Me.GroupBox45.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Size = New System.Drawing.Size(420, 130)
        Me.GroupBox45.Text = "Live values"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(15, 23)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(80, 13)
        Me.Label29.Text = "Measure"
        '
        'txtMisuraIstantanea
        '
        Me.txtMisuraIstantanea.Location = New System.Drawing.Point(100, 20)
        Me.txtMisuraIstantanea.Name = "txtMisuraIstantanea"
        Me.txtMisuraIstantanea.ReadOnly = True
        Me.txtMisuraIstantanea.Size = New System.Drawing.Size(150, 20)
        Me.txtMisuraIstantanea.TabIndex = 71
        '
        'pboxMisuraIstantanea
        '
        Me.pboxMisuraIstantanea.Location = New System.Drawing.Point(260, 18)
        Me.pboxMisuraIstantanea.Name = "pboxMisuraIstantanea"
        Me.pboxMisuraIstantanea.Size = New System.Drawing.Size(24, 24)
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(15, 53)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 13)
        Me.Label30.Text = "Total"
        '
        'txtMisuraTot
        '
        Me.txtMisuraTot.Location = New System.Drawing.Point(100, 50)
        Me.txtMisuraTot.Name = "txtMisuraTot"
        Me.txtMisuraTot.ReadOnly = True
        Me.txtMisuraTot.Size = New System.Drawing.Size(150, 20)
        Me.txtMisuraTot.TabIndex = 72
        '
        'pBoxMisuraTot
        '
        Me.pBoxMisuraTot.Location = New System.Drawing.Point(260, 48)
        Me.pBoxMisuraTot.Name = "pBoxMisuraTot"
        Me.pBoxMisuraTot.Size = New System.Drawing.Size(24, 24)
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(15, 83)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(80, 13)
        Me.Label31.Text = "Output"
        '
        'pbarUscita
        '
        Me.pbarUscita.Location = New System.Drawing.Point(100, 80)
        Me.pbarUscita.Name = "pbarUscita"
        Me.pbarUscita.Size = New System.Drawing.Size(150, 20)
        '
        'txtUscitaValore
        '
        Me.txtUscitaValore.Location = New System.Drawing.Point(260, 80)
        Me.txtUscitaValore.Name = "txtUscitaValore"
        Me.txtUscitaValore.ReadOnly = True
        Me.txtUscitaValore.Size = New System.Drawing.Size(80, 20)
        Me.txtUscitaValore.TabIndex = 73
        '
        'txtUscitaUnitaMisura
        '
        Me.txtUscitaUnitaMisura.Location = New System.Drawing.Point(345, 80)
        Me.txtUscitaUnitaMisura.Name = "txtUscitaUnitaMisura"
        Me.txtUscitaUnitaMisura.ReadOnly = True
        Me.txtUscitaUnitaMisura.Size = New System.Drawing.Size(50, 20)
        Me.txtUscitaUnitaMisura.TabIndex = 74
        '
        'TabPage31
        '
        Me.TabPage31.Controls.Add(Me.Label32)
        Me.TabPage31.Controls.Add(Me.cmbOffline)
        Me.TabPage31.Location = New System.Drawing.Point(4, 22)
        Me.TabPage31.Name = "TabPage31"
        Me.TabPage31.Size = New System.Drawing.Size(450, 304)
        Me.TabPage31.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(15, 23)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 13)
        Me.Label32.Text = "Model"
        '
        'cmbOffline
        '
        Me.cmbOffline.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOffline.Items.AddRange(New Object() {"4 digits", "6 digits", "8 digits", "model 11"})
        Me.cmbOffline.Location = New System.Drawing.Point(140, 20)
        Me.cmbOffline.Name = "cmbOffline"
        Me.cmbOffline.Size = New System.Drawing.Size(200, 21)
        Me.cmbOffline.TabIndex = 75
        '
        'TabPage32
        '
        Me.TabPage32.Controls.Add(Me.Label105)
        Me.TabPage32.Location = New System.Drawing.Point(4, 22)
        Me.TabPage32.Name = "TabPage32"
        Me.TabPage32.Size = New System.Drawing.Size(450, 304)
        Me.TabPage32.UseVisualStyleBackColor = True
        '
        'Label105
        '
        Me.Label105.Location = New System.Drawing.Point(15, 20)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(420, 60)
        Me.Label105.Text = "Easy S311A prepares, sends, reads and saves the configuration of an S311A panel meter. Press Next to connect to it."
        '
        'TabPage33
        '
        Me.TabPage33.Location = New System.Drawing.Point(4, 22)
        Me.TabPage33.Name = "TabPage33"
        Me.TabPage33.Size = New System.Drawing.Size(450, 304)
        Me.TabPage33.UseVisualStyleBackColor = True
        '
        'btnConnessione
        '
        Me.btnConnessione.Location = New System.Drawing.Point(12, 376)
        Me.btnConnessione.Name = "btnConnessione"
        Me.btnConnessione.Size = New System.Drawing.Size(150, 25)
        Me.btnConnessione.TabIndex = 77
        Me.btnConnessione.Text = "Connection"
        '
        'btnIndietro
        '
        Me.btnIndietro.Location = New System.Drawing.Point(472, 376)
        Me.btnIndietro.Name = "btnIndietro"
        Me.btnIndietro.Size = New System.Drawing.Size(75, 25)
        Me.btnIndietro.TabIndex = 78
        Me.btnIndietro.Text = "< Back"
        '
        'btnAvanti
        '
        Me.btnAvanti.Location = New System.Drawing.Point(553, 376)
        Me.btnAvanti.Name = "btnAvanti"
        Me.btnAvanti.Size = New System.Drawing.Size(75, 25)
        Me.btnAvanti.TabIndex = 79
        Me.btnAvanti.Text = "Next >"
        '
        'txtStato
        '
        Me.txtStato.Location = New System.Drawing.Point(12, 412)
        Me.txtStato.Name = "txtStato"
        Me.txtStato.ReadOnly = True
        Me.txtStato.Size = New System.Drawing.Size(450, 20)
        Me.txtStato.TabStop = False
        '
        'lblVersione
        '
        Me.lblVersione.AutoSize = True
        Me.lblVersione.Location = New System.Drawing.Point(560, 415)
        Me.lblVersione.Name = "lblVersione"
        Me.lblVersione.Size = New System.Drawing.Size(60, 13)
        '
        'tmrPorte
        '
        Me.tmrPorte.Interval = 1000
        '
        'tmrRicercaAut
        '
        Me.tmrRicercaAut.Interval = 10
        '
        'tmrTest
        '
        Me.tmrTest.Interval = 1000
        '
        'Procedura_guidata
        '
        Me.ClientSize = New System.Drawing.Size(640, 444)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnConnessione)
        Me.Controls.Add(Me.btnIndietro)
        Me.Controls.Add(Me.btnAvanti)
        Me.Controls.Add(Me.txtStato)
        Me.Controls.Add(Me.lblVersione)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Procedura_guidata"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Easy S311A"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage14.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.TabPage15.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.TabPage16.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.TabPage17.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.gboxFiltro.ResumeLayout(False)
        Me.TabPage18.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.TabPage19.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.Contrasto.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.gboxVisAcc.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.gBoxAl1.ResumeLayout(False)
        Me.gboxAl1_1.ResumeLayout(False)
        Me.gboxAl1_2.ResumeLayout(False)
        Me.gboxAl1_3.ResumeLayout(False)
        Me.gboxAl1_4.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.GroupBox38.ResumeLayout(False)
        Me.gboxAl2_1.ResumeLayout(False)
        Me.gboxAl2_2.ResumeLayout(False)
        Me.gboxAl2_3.ResumeLayout(False)
        Me.gBoxAl2_4.ResumeLayout(False)
        Me.TabPage24.ResumeLayout(False)
        Me.GroupBox39.ResumeLayout(False)
        Me.gboxUscita1.ResumeLayout(False)
        Me.gboxUscita2.ResumeLayout(False)
        Me.gboxUscita3.ResumeLayout(False)
        Me.TabPage25.ResumeLayout(False)
        Me.GroupBox43.ResumeLayout(False)
        Me.gboxModbus.ResumeLayout(False)
        Me.TabPage26.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.TabPage27.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.TabPage28.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.TabPage29.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.TabPage20.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.TabPage21.ResumeLayout(False)
        Me.GroupBox32.ResumeLayout(False)
        Me.TabPage22.ResumeLayout(False)
        Me.GroupBox33.ResumeLayout(False)
        Me.TabPage23.ResumeLayout(False)
        Me.GroupBox45.ResumeLayout(False)
        Me.TabPage31.ResumeLayout(False)
        Me.TabPage32.ResumeLayout(False)
        Me.TabPage33.ResumeLayout(False)
        CType(Me.Lo_E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Hi_E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lo_D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Hi_D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.filter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Contrast_level, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DP_T, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTotValint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAllarme1Soglia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAllarme1isteresi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAllarme2Soglia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAllarme2isteresi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUscitaMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUscitaMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLO_T, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHI_T, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMBaddr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMBdelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numModbusAddr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboxMisuraIstantanea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pBoxMisuraTot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
