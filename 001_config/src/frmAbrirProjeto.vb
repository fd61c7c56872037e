Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Open project: lists the saved projects and shows the data of the selected one. It deletes a
''' project, edits its description, and marks it as the project opened at start ("Projeto
''' Default"). Open closes with DialogResult.OK and the caller (frmPrincipal.mnuItAbrir_Click)
''' loads the project selected in lstBxProjetos.
''' </summary>
Public Class frmAbrirProjeto
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstBxProjetos As New ListBox
    Friend WithEvents lblRespNomeProjeto As New Label
    Friend WithEvents txtBxDescricao As New TextBox
    Friend WithEvents lblRespDataCriacao As New Label
    Friend WithEvents lblRespUsuarioCriacao As New Label
    Friend WithEvents chkBxProjetoPadrao As New CheckBox
    Friend WithEvents btAbrir As New Button
    Friend WithEvents btExcluir As New Button
    Friend WithEvents btEditar As New Button
    Friend WithEvents btAplicar As New Button
    Friend WithEvents btCancelar As New Button

    'Projeto selecionado, com os dados lidos por fcObterProjeto
    Private objProjeto As Projeto

    Public Sub New()
        Dim grpBxProjetos As New GroupBox
        Dim grpBxDados As New GroupBox
        Dim lblNomeProjeto As New Label
        Dim lblDescricao As New Label
        Dim lblDataCriacao As New Label
        Dim lblUsuarioCriacao As New Label

        Text = vetTextosIdioma(2)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Drawing.Size(520, 300)

        grpBxProjetos.Text = vetTextosIdioma(40)
        grpBxProjetos.SetBounds(12, 12, 180, 240)
        lstBxProjetos.SetBounds(10, 20, 160, 210)
        grpBxProjetos.Controls.Add(lstBxProjetos)

        grpBxDados.Text = vetTextosIdioma(45)
        grpBxDados.SetBounds(200, 12, 308, 240)
        lblNomeProjeto.Text = vetTextosIdioma(41) & ":"
        lblNomeProjeto.SetBounds(10, 24, 110, 16)
        lblRespNomeProjeto.SetBounds(124, 24, 176, 16)
        lblDescricao.Text = vetTextosIdioma(46) & ":"
        lblDescricao.SetBounds(10, 50, 290, 16)
        txtBxDescricao.SetBounds(10, 68, 290, 60)
        txtBxDescricao.Multiline = True
        txtBxDescricao.MaxLength = 255
        txtBxDescricao.ReadOnly = True
        lblDataCriacao.Text = vetTextosIdioma(47) & ":"
        lblDataCriacao.SetBounds(10, 140, 110, 16)
        lblRespDataCriacao.SetBounds(124, 140, 176, 16)
        lblUsuarioCriacao.Text = vetTextosIdioma(48) & ":"
        lblUsuarioCriacao.SetBounds(10, 164, 110, 16)
        lblRespUsuarioCriacao.SetBounds(124, 164, 176, 16)
        chkBxProjetoPadrao.Text = vetTextosIdioma(42)
        chkBxProjetoPadrao.SetBounds(10, 190, 200, 20)
        chkBxProjetoPadrao.Enabled = False
        btAplicar.Text = vetTextosIdioma(50)
        btAplicar.SetBounds(225, 208, 75, 23)
        btAplicar.Enabled = False
        grpBxDados.Controls.AddRange(New Control() {lblNomeProjeto, lblRespNomeProjeto, lblDescricao, txtBxDescricao, lblDataCriacao, lblRespDataCriacao, lblUsuarioCriacao, lblRespUsuarioCriacao, chkBxProjetoPadrao, btAplicar})

        btAbrir.Text = vetTextosIdioma(2)
        btAbrir.SetBounds(12, 265, 90, 23)
        btExcluir.Text = vetTextosIdioma(43)
        btExcluir.SetBounds(108, 265, 90, 23)
        btEditar.Text = vetTextosIdioma(44)
        btEditar.SetBounds(204, 265, 90, 23)
        btCancelar.Text = vetTextosIdioma(28)
        btCancelar.SetBounds(418, 265, 90, 23)
        btCancelar.DialogResult = DialogResult.Cancel
        AcceptButton = btAbrir
        CancelButton = btCancelar

        Controls.AddRange(New Control() {grpBxProjetos, grpBxDados, btAbrir, btExcluir, btEditar, btCancelar})

        ' A right enables its action only when it equals 1, as for the menus.
        If UsuarioAtual.ExcluirProjeto = 1 Then
            btExcluir.Enabled = True
        Else
            btExcluir.Enabled = False
        End If
        If UsuarioAtual.EditarProjeto = 1 Or UsuarioAtual.EditarProjetoPadrao = 1 Then
            btEditar.Enabled = True
        Else
            btEditar.Enabled = False
        End If

        fcListarProjetos()
    End Sub

    Private Sub fcListarProjetos()
        Dim drProjeto As DataRow

        lstBxProjetos.Items.Clear()
        For Each drProjeto In Projeto.fcObterProjetos().Tables("Projeto").Rows
            lstBxProjetos.Items.Add(CStr(drProjeto("NomeProjeto")))
        Next
        If lstBxProjetos.Items.Count > 0 Then
            lstBxProjetos.SelectedIndex = 0
        Else
            lstBxProjetos_SelectedIndexChanged(lstBxProjetos, EventArgs.Empty)
        End If
    End Sub

    Private Sub lstBxProjetos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBxProjetos.SelectedIndexChanged
        Try
            objProjeto = New Projeto(lstBxProjetos.Text)
            If lstBxProjetos.SelectedIndex < 0 OrElse Not objProjeto.fcObterProjeto Then objProjeto = New Projeto("")

            lblRespNomeProjeto.Text = objProjeto.NomeProjeto
            txtBxDescricao.Text = objProjeto.DescricaoProjeto
            lblRespDataCriacao.Text = objProjeto.DataCriacao
            lblRespUsuarioCriacao.Text = objProjeto.UsuarioCriacao
            chkBxProjetoPadrao.Checked = objProjeto.NomeProjeto <> "" And xml.obterConfig("Projeto Default") = objProjeto.NomeProjeto

            ' A change not applied is dropped with the selection.
            txtBxDescricao.ReadOnly = True
            chkBxProjetoPadrao.Enabled = False
            btAplicar.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        End Try
    End Sub

    Private Sub btAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAbrir.Click
        If objProjeto.NomeProjeto <> "" Then DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' fcExcluirProjeto deletes the Projeto row; the database deletes its annunciators and their
    ''' points with it. A deleted default project is no longer opened at start.
    ''' </summary>
    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        Try
            If objProjeto.NomeProjeto = "" Then Exit Sub
            If MsgBox(vetTextosIdioma(51), MsgBoxStyle.YesNo + MsgBoxStyle.Question, strNomeSoftware) <> MsgBoxResult.Yes Then
                MsgBox(vetTextosIdioma(53), MsgBoxStyle.Information, strNomeSoftware)
                Exit Sub
            End If
            If objProjeto.fcExcluirProjeto Then
                If xml.obterConfig("Projeto Default") = objProjeto.NomeProjeto Then
                    xml.alterarConfig("Projeto Default", "")
                    xml.alterarConfig("IDAnunciador Default", "")
                End If
                MsgBox(vetTextosIdioma(52), MsgBoxStyle.Information, strNomeSoftware)
                fcListarProjetos()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        End Try
    End Sub

    'Libera os dados que o usuário tem direito de editar
    Private Sub btEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEditar.Click
        If objProjeto.NomeProjeto = "" Then Exit Sub
        txtBxDescricao.ReadOnly = UsuarioAtual.EditarProjeto <> 1
        chkBxProjetoPadrao.Enabled = UsuarioAtual.EditarProjetoPadrao = 1
        btAplicar.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the description with fcAtualizarProjeto and the default project setting. The
    ''' default project opens on its first annunciator ("IDAnunciador Default" is cleared).
    ''' </summary>
    Private Sub btAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAplicar.Click
        Try
            objProjeto.DescricaoProjeto = txtBxDescricao.Text
            If Not objProjeto.fcAtualizarProjeto Then Exit Sub

            If chkBxProjetoPadrao.Checked Then
                xml.alterarConfig("Projeto Default", objProjeto.NomeProjeto)
                xml.alterarConfig("IDAnunciador Default", "")
            ElseIf xml.obterConfig("Projeto Default") = objProjeto.NomeProjeto Then
                xml.alterarConfig("Projeto Default", "")
                xml.alterarConfig("IDAnunciador Default", "")
            End If

            txtBxDescricao.ReadOnly = True
            chkBxProjetoPadrao.Enabled = False
            btAplicar.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        End Try
    End Sub

End Class
