Imports System.IO

''' <summary>
''' Start screen: the program's name and version while the start steps go by (texts 34 to 38,
''' under text 33); it closes itself after the last step.
''' </summary>
Public Class frmInicio
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblNomeSoftware As System.Windows.Forms.Label
    Friend WithEvents lblVersao As System.Windows.Forms.Label
    Friend WithEvents lblCarregando As System.Windows.Forms.Label
    Friend WithEvents lblEtapa As System.Windows.Forms.Label
    Friend WithEvents pgBrEtapas As System.Windows.Forms.ProgressBar
    Friend WithEvents tmrEtapas As System.Windows.Forms.Timer

    ' Index in vetTextosIdioma of the step shown
    Dim intEtapa As Integer = 34

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.lblNomeSoftware = New System.Windows.Forms.Label
        Me.lblVersao = New System.Windows.Forms.Label
        Me.lblCarregando = New System.Windows.Forms.Label
        Me.lblEtapa = New System.Windows.Forms.Label
        Me.pgBrEtapas = New System.Windows.Forms.ProgressBar
        Me.tmrEtapas = New System.Windows.Forms.Timer
        Me.SuspendLayout()
        '
        'lblNomeSoftware
        '
        Me.lblNomeSoftware.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblNomeSoftware.Location = New System.Drawing.Point(16, 20)
        Me.lblNomeSoftware.Size = New System.Drawing.Size(388, 32)
        Me.lblNomeSoftware.Text = strNomeSoftware
        '
        'lblVersao
        '
        Me.lblVersao.Location = New System.Drawing.Point(16, 56)
        Me.lblVersao.Size = New System.Drawing.Size(388, 16)
        Me.lblVersao.Text = vetTextosIdioma(335) & " " & strVersaoSoftware
        '
        'lblCarregando
        '
        Me.lblCarregando.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCarregando.Location = New System.Drawing.Point(16, 100)
        Me.lblCarregando.Size = New System.Drawing.Size(388, 16)
        Me.lblCarregando.Text = vetTextosIdioma(33)
        '
        'lblEtapa
        '
        Me.lblEtapa.Location = New System.Drawing.Point(16, 120)
        Me.lblEtapa.Size = New System.Drawing.Size(388, 16)
        Me.lblEtapa.Text = vetTextosIdioma(34)
        '
        'pgBrEtapas
        '
        Me.pgBrEtapas.Location = New System.Drawing.Point(16, 144)
        Me.pgBrEtapas.Size = New System.Drawing.Size(388, 16)
        Me.pgBrEtapas.Minimum = 33
        Me.pgBrEtapas.Maximum = 38
        Me.pgBrEtapas.Value = 34
        '
        'tmrEtapas
        '
        Me.tmrEtapas.Interval = 400
        '
        'frmInicio
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(420, 180)
        Me.Controls.Add(Me.lblNomeSoftware)
        Me.Controls.Add(Me.lblVersao)
        Me.Controls.Add(Me.lblCarregando)
        Me.Controls.Add(Me.lblEtapa)
        Me.Controls.Add(Me.pgBrEtapas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = vetTextosIdioma(33)
        Me.ResumeLayout(False)
    End Sub

    Private Sub frmInicio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmrEtapas.Enabled = True
    End Sub

    ' Each tick shows the next step; after step 38 the screen closes and the start goes on.
    Private Sub tmrEtapas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrEtapas.Tick
        Try
            intEtapa = intEtapa + 1
            If intEtapa > 38 Then
                tmrEtapas.Enabled = False
                Me.Close()
            Else
                lblEtapa.Text = vetTextosIdioma(intEtapa)
                pgBrEtapas.Value = intEtapa
            End If
        Catch ex As Exception
            tmrEtapas.Enabled = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim swTextWriter As New StreamWriter(g_DataFilesFolder & "\" & "error.log", True, New System.Text.UnicodeEncoding)
            swTextWriter.WriteLine(Now & "  -  " & ex.ToString)
            swTextWriter.Close()
            Me.Close()
        End Try
    End Sub

End Class
