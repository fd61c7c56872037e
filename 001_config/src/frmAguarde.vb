''' <summary>
''' Wait window (text 91) while the program is busy: shown modeless by the project window, or
''' modal on the wait thread of the save. fcFechar closes it from either thread.
''' </summary>
Public Class frmAguarde
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblAguarde As System.Windows.Forms.Label
    Friend WithEvents pgBrAguarde As System.Windows.Forms.ProgressBar

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.lblAguarde = New System.Windows.Forms.Label
        Me.pgBrAguarde = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'lblAguarde
        '
        Me.lblAguarde.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblAguarde.Location = New System.Drawing.Point(16, 12)
        Me.lblAguarde.Size = New System.Drawing.Size(228, 20)
        Me.lblAguarde.Text = vetTextosIdioma(91)
        Me.lblAguarde.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pgBrAguarde
        '
        Me.pgBrAguarde.Location = New System.Drawing.Point(16, 40)
        Me.pgBrAguarde.Size = New System.Drawing.Size(228, 14)
        Me.pgBrAguarde.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'frmAguarde
        '
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAguarde)
        Me.Controls.Add(Me.pgBrAguarde)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = strNomeSoftware
        Me.TopMost = True
        ' Set last: Mono sizes a form with no control box right only after its border and text.
        Me.ClientSize = New System.Drawing.Size(260, 68)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Closes the window on the thread that shows it.
    ''' </summary>
    Public Sub fcFechar()
        If Me.InvokeRequired Then
            Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf fcFechar))
        Else
            Me.Close()
        End If
    End Sub

End Class
