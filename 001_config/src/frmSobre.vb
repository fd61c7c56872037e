''' <summary>
''' About window: the program's name and its version (Ajuda > Sobre).
''' </summary>
Public Class frmSobre
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblNomeSoftware As System.Windows.Forms.Label
    Friend WithEvents lblVersao As System.Windows.Forms.Label
    Friend WithEvents btOK As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.lblNomeSoftware = New System.Windows.Forms.Label
        Me.lblVersao = New System.Windows.Forms.Label
        Me.btOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblNomeSoftware
        '
        Me.lblNomeSoftware.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblNomeSoftware.Location = New System.Drawing.Point(16, 16)
        Me.lblNomeSoftware.Size = New System.Drawing.Size(288, 24)
        Me.lblNomeSoftware.Text = strNomeSoftware
        '
        'lblVersao
        '
        Me.lblVersao.Location = New System.Drawing.Point(16, 48)
        Me.lblVersao.Size = New System.Drawing.Size(288, 16)
        Me.lblVersao.Text = vetTextosIdioma(335) & " " & strVersaoSoftware
        '
        'btOK
        '
        Me.btOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btOK.Location = New System.Drawing.Point(120, 80)
        Me.btOK.Size = New System.Drawing.Size(80, 24)
        Me.btOK.Text = vetTextosIdioma(27)
        '
        'frmSobre
        '
        Me.AcceptButton = Me.btOK
        Me.ClientSize = New System.Drawing.Size(320, 116)
        Me.Controls.Add(Me.lblNomeSoftware)
        Me.Controls.Add(Me.lblVersao)
        Me.Controls.Add(Me.btOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = vetTextosIdioma(17)
        Me.ResumeLayout(False)
    End Sub

End Class
