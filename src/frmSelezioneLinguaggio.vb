''' <summary>
''' A modal choice among the languages the program has resources for; cult is the culture name
''' chosen, at first the one given.
''' </summary>
Public Class frmSelezioneLinguaggio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Follows every change of selection, so it holds the last language picked even when the dialog
    ''' is cancelled.
    ''' </summary>
    Public cult As String

    ''' <summary>
    ''' Culture names in combo order: item i of cmbLingua is lingue(i).
    ''' </summary>
    Private lingue() As String = {"en", "it"}

    Friend WithEvents cmbLingua As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button

    Public Sub New(ByVal cult As String)
        InitializeComponent()
        Me.cult = cult
        For Each c As String In lingue
            cmbLingua.Items.Add(Globalization.CultureInfo.GetCultureInfo(c).NativeName)
        Next
        ' Setting the index fires cmbLingua_SelectedIndexChanged, so an unknown culture such as
        ' "de" (IndexOf -1) turns cult into "en".
        cmbLingua.SelectedIndex = Math.Max(0, Array.IndexOf(lingue, cult))
    End Sub

    Private Sub cmbLingua_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLingua.SelectedIndexChanged
        cult = lingue(cmbLingua.SelectedIndex)
    End Sub

    Private Sub InitializeComponent()
        Me.cmbLingua = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmbLingua
        '
        Me.cmbLingua.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLingua.Location = New System.Drawing.Point(12, 12)
        Me.cmbLingua.Name = "cmbLingua"
        Me.cmbLingua.Size = New System.Drawing.Size(216, 21)
        Me.cmbLingua.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(72, 48)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Location = New System.Drawing.Point(153, 48)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.btnAnnulla.TabIndex = 2
        Me.btnAnnulla.Text = "Cancel"
        '
        'frmSelezioneLinguaggio
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(240, 85)
        Me.Controls.Add(Me.cmbLingua)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelezioneLinguaggio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Language"
        Me.ResumeLayout(False)
    End Sub

End Class
