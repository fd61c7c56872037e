''' <summary>
''' Connection choice at start (texts 93 to 96): Online looks for a connected annunciator, Offline
''' opens the default project, if one is set. Sets isOnline.
''' </summary>
Public Class frmTipoConexao
    Inherits System.Windows.Forms.Form

    Friend WithEvents rdBtOnline As System.Windows.Forms.RadioButton
    Friend WithEvents lblOnline As System.Windows.Forms.Label
    Friend WithEvents rdBtOffline As System.Windows.Forms.RadioButton
    Friend WithEvents lblOffline As System.Windows.Forms.Label
    Friend WithEvents btOK As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.rdBtOnline = New System.Windows.Forms.RadioButton
        Me.lblOnline = New System.Windows.Forms.Label
        Me.rdBtOffline = New System.Windows.Forms.RadioButton
        Me.lblOffline = New System.Windows.Forms.Label
        Me.btOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'rdBtOnline
        '
        Me.rdBtOnline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rdBtOnline.Location = New System.Drawing.Point(16, 12)
        Me.rdBtOnline.Size = New System.Drawing.Size(368, 20)
        Me.rdBtOnline.Text = vetTextosIdioma(93)
        '
        'lblOnline
        '
        Me.lblOnline.Location = New System.Drawing.Point(34, 34)
        Me.lblOnline.Size = New System.Drawing.Size(350, 32)
        Me.lblOnline.Text = vetTextosIdioma(95)
        '
        'rdBtOffline
        '
        Me.rdBtOffline.Checked = True
        Me.rdBtOffline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rdBtOffline.Location = New System.Drawing.Point(16, 76)
        Me.rdBtOffline.Size = New System.Drawing.Size(368, 20)
        Me.rdBtOffline.Text = vetTextosIdioma(94)
        '
        'lblOffline
        '
        Me.lblOffline.Location = New System.Drawing.Point(34, 98)
        Me.lblOffline.Size = New System.Drawing.Size(350, 32)
        Me.lblOffline.Text = vetTextosIdioma(96)
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(160, 140)
        Me.btOK.Size = New System.Drawing.Size(80, 24)
        Me.btOK.Text = vetTextosIdioma(27)
        '
        'frmTipoConexao
        '
        Me.AcceptButton = Me.btOK
        Me.ControlBox = False
        Me.Controls.Add(Me.rdBtOnline)
        Me.Controls.Add(Me.lblOnline)
        Me.Controls.Add(Me.rdBtOffline)
        Me.Controls.Add(Me.lblOffline)
        Me.Controls.Add(Me.btOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = strNomeSoftware
        ' Set last: Mono sizes a form with no control box right only after its border and text.
        Me.ClientSize = New System.Drawing.Size(400, 176)
        Me.ResumeLayout(False)
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        isOnline = rdBtOnline.Checked
        Me.Close()
    End Sub

End Class
