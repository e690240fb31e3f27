''' <summary>
''' A modal message centred on the caller's location and size: kind 1 has OK, kind 2 OK and
''' Cancel.
''' </summary>
Public Class frmVisualizzaMessaggio
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtMessaggio As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button

    Public Sub New(ByVal kind As Integer, ByVal text As String, ByVal location As Point, ByVal size As Size)
        InitializeComponent()
        txtMessaggio.Text = text
        ' Any kind other than 2 leaves OK as the only answer.
        btnAnnulla.Visible = (kind = 2)
        ' Centres on the caller's rectangle: caller X 100 and width 800, with this form W wide,
        ' gives X = 100 + (800 - W) \ 2.
        Me.Location = New Point(location.X + (size.Width - Me.Width) \ 2, location.Y + (size.Height - Me.Height) \ 2)
    End Sub

    Private Sub InitializeComponent()
        Me.txtMessaggio = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtMessaggio
        '
        Me.txtMessaggio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMessaggio.Location = New System.Drawing.Point(12, 12)
        Me.txtMessaggio.Multiline = True
        Me.txtMessaggio.Name = "txtMessaggio"
        Me.txtMessaggio.ReadOnly = True
        Me.txtMessaggio.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessaggio.Size = New System.Drawing.Size(376, 100)
        Me.txtMessaggio.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(232, 124)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Location = New System.Drawing.Point(313, 124)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Cancel"
        '
        'frmVisualizzaMessaggio
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(400, 160)
        Me.Controls.Add(Me.txtMessaggio)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVisualizzaMessaggio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Easy S311A"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
