Imports System.Windows.Forms

''' <summary>
''' Online save (frmPrincipal.fcSalvarProjeto): writes the data over the project it was opened
''' from (text 301) or saves it as a new project under the name typed (text 302). Both go through
''' the offline save.
''' </summary>
Public Class frmEscolhaSalvar
    Inherits System.Windows.Forms.Form

    Friend WithEvents rdBtSobrescrever As New RadioButton
    Friend WithEvents rdBtRenomear As New RadioButton
    Friend WithEvents txtBxNomeProjeto As New TextBox
    Friend WithEvents btOK As New Button
    Friend WithEvents btCancelar As New Button

    Public Sub New()
        Text = vetTextosIdioma(3)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Drawing.Size(320, 130)

        rdBtSobrescrever.Text = vetTextosIdioma(301)
        rdBtSobrescrever.SetBounds(12, 12, 296, 20)
        rdBtRenomear.Text = vetTextosIdioma(302)
        rdBtRenomear.SetBounds(12, 38, 296, 20)
        txtBxNomeProjeto.SetBounds(30, 62, 278, 20)
        txtBxNomeProjeto.MaxLength = 50
        btOK.Text = vetTextosIdioma(27)
        btOK.SetBounds(152, 97, 75, 23)
        btCancelar.Text = vetTextosIdioma(28)
        btCancelar.SetBounds(233, 97, 75, 23)
        btCancelar.DialogResult = DialogResult.Cancel
        AcceptButton = btOK
        CancelButton = btCancelar

        Controls.AddRange(New Control() {rdBtSobrescrever, rdBtRenomear, txtBxNomeProjeto, btOK, btCancelar})

        ' Only a panel opened from a saved project has one to overwrite. The open panel keeps the
        ' project's name also while the project window closes (fcFecharProjeto clears ProjetoAtual).
        rdBtSobrescrever.Enabled = vetAnunciadoresAberto(intAnunciadorAtual).NomeProjeto <> ""
        rdBtSobrescrever.Checked = rdBtSobrescrever.Enabled
        rdBtRenomear.Checked = Not rdBtSobrescrever.Enabled
        txtBxNomeProjeto.Text = vetAnunciadoresAberto(intAnunciadorAtual).NomeProjeto
    End Sub

    Private Sub rdBtRenomear_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdBtRenomear.CheckedChanged
        txtBxNomeProjeto.Enabled = rdBtRenomear.Checked
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        If rdBtSobrescrever.Checked Then
            isOnline = False
            frmPrincipalEX.fcSalvarProjeto()
            isOnline = True
        ElseIf txtBxNomeProjeto.Text.Trim = "" Then
            MsgBox(vetTextosIdioma(29), MsgBoxStyle.Exclamation, strNomeSoftware)
            Exit Sub
        ElseIf Not frmPrincipalEX.fcSalvarComoProjeto(txtBxNomeProjeto.Text.Trim) Then
            ' The name is taken (text 13): another one can be typed.
            Exit Sub
        End If
        DialogResult = DialogResult.OK
    End Sub

End Class
