Imports System.IO

Partial Public Class frmPrincipal
	Inherits System.Windows.Forms.Form

#Region "Usuários"

	''' <summary>
	''' The current user's own window; leaving it through log off shows the login again.
	''' </summary>
	Private Sub mnuItUsuarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItUsuarios.Click
		Dim frmUsuariosEX As New frmUsuarios
		If frmUsuariosEX.ShowDialog() = System.Windows.Forms.DialogResult.Abort Then fcLogoff()
	End Sub

	Private Sub mnuItConfigUsuarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItConfigUsuarios.Click
		Dim frmConfigUsuariosEX As New frmConfigUsuarios
		frmConfigUsuariosEX.ShowDialog()
	End Sub

	''' <summary>
	''' The menus that follow the current user's rights, as set at login.
	''' </summary>
	Public Sub fcAplicarDireitosUsuario()
		Try
			' The admin tools menu is enabled if any one of the three user-management rights is 1.
			' Any other value counts as no right.
			If ([Global].UsuarioAtual.NovoUsuario = 1) Or ([Global].UsuarioAtual.EditarUsuario = 1) Or ([Global].UsuarioAtual.ExcluirUsuario = 1) Then
				[Global].frmPrincipalEX.mnuItFerramentasAdmin.Enabled = True
			Else
				[Global].frmPrincipalEX.mnuItFerramentasAdmin.Enabled = False
			End If
			If [Global].UsuarioAtual.NovoProjeto = 1 Then
				[Global].frmPrincipalEX.mnuItNovo.Enabled = True
				' Toolbar button 0 mirrors the new-project menu item, and the two must be enabled
				' or disabled together.
				[Global].frmPrincipalEX.TBrBotoes.Buttons.Item(0).Enabled = True
			Else
				[Global].frmPrincipalEX.mnuItNovo.Enabled = False
				[Global].frmPrincipalEX.TBrBotoes.Buttons.Item(0).Enabled = False
			End If
			If [Global].UsuarioAtual.EnviarDados = 1 Then
				[Global].frmPrincipalEX.mnuItEnviarDados.Enabled = True
			Else
				[Global].frmPrincipalEX.mnuItEnviarDados.Enabled = False
			End If
			If [Global].UsuarioAtual.ObterDados = 1 Then
				[Global].frmPrincipalEX.MnuItObterDados.Enabled = True
			Else
				[Global].frmPrincipalEX.MnuItObterDados.Enabled = False
			End If
			If [Global].UsuarioAtual.EditarComunicacao = 1 Then
				[Global].frmPrincipalEX.mnuItCom.Enabled = True
			Else
				[Global].frmPrincipalEX.mnuItCom.Enabled = False
			End If
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
			Dim swTextWriter As New StreamWriter(g_DataFilesFolder & "\" & "error.log", True, New System.Text.UnicodeEncoding)
			swTextWriter.WriteLine(Now & "  -  " & ex.ToString)
			swTextWriter.Close()
		End Try
	End Sub

	''' <summary>
	''' The rebuilt menus (language change) or a new login get the user's rights and the project
	''' state again: the state of an open project, or else the state without a project.
	''' </summary>
	Public Sub fcReaplicarEstado()
		fcAplicarDireitosUsuario()
		If frmProjetoCarregado Then
			ProjetoAtual.fcAbrirProjeto()
		Else
			ProjetoAtual.fcFecharProjeto()
		End If
	End Sub

	''' <summary>
	''' frmLogin sets the next UsuarioAtual, as at the start.
	''' </summary>
	Public Sub fcLogoff()
		Dim frmLoginEX As New frmLogin
		frmLoginEX.ShowDialog()
		fcAtualizarUsuário()
		fcReaplicarEstado()
	End Sub

#End Region

#Region "Ajuda"

	''' <summary>
	''' The manual is the file Manual.pdf beside the program, opened with the program the system
	''' has for it.
	''' </summary>
	Private Sub mnuItManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItManual.Click
		Try
			If File.Exists(Path.Combine(Application.StartupPath, "Manual.pdf")) Then
				System.Diagnostics.Process.Start(Path.Combine(Application.StartupPath, "Manual.pdf"))
			Else
				MsgBox(vetTextosIdioma(277), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
			End If
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
			Dim swTextWriter As New StreamWriter(g_DataFilesFolder & "\" & "error.log", True, New System.Text.UnicodeEncoding)
			swTextWriter.WriteLine(Now & "  -  " & ex.ToString)
			swTextWriter.Close()
		End Try
	End Sub

	Private Sub mnuItSobre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItSobre.Click
		Dim frmSobreEX As New frmSobre
		frmSobreEX.ShowDialog()
	End Sub

#End Region

End Class
