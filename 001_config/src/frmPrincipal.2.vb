' Holds the main form's tray-menu handlers, its one-time startup sequence and the project loader,
' all sharing state through the [Global] module. A timer tick runs the startup once. It logs the
' user in or sets up a built-in user, fills the status bar, scans serial ports 1 to 50, and reads
' or writes the serial settings in the XML config. It then shows the connection-type dialog when a
' port exists, and finally reads the annunciator online or loads the default project.
' fcCarregarProjeto rebuilds two parallel copies of the panel and point arrays from datasets, then
' opens a child project window. Both routines show any exception and append it to error.log.
Imports System.Threading.Thread
Imports System.Reflection.Assembly
Imports DME111027


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	Friend WithEvents mnuItNovo As System.Windows.Forms.MenuItem
	Friend WithEvents mnuItCom As System.Windows.Forms.MenuItem
	''' <summary>
	''' Disabled at startup when password control is off, since the built-in user is then the only
	''' user.
	''' </summary>
	Friend WithEvents mnuItUsuarios As System.Windows.Forms.MenuItem
	Friend WithEvents TBrBotoes As System.Windows.Forms.ToolBar
	''' <summary>
	''' Tray icon, hidden by the close handler before the process ends.
	''' </summary>
	Friend WithEvents ntfIcSysTray As System.Windows.Forms.NotifyIcon
	''' <summary>
	''' Drives the startup sequence; its tick handler disables it, so the sequence runs only once.
	''' </summary>
	Friend WithEvents tmrCarregaLogin As System.Windows.Forms.Timer
	''' <summary>
	''' Panel 1 receives the user line and panel 2 the project line during startup.
	''' </summary>
	Friend WithEvents stBrPrincipal As System.Windows.Forms.StatusBar
	Friend WithEvents mnuItFerramentasAdmin As System.Windows.Forms.MenuItem
#End Region


#Region "Métodos Barra de Ferramentas"

	''' <summary>
	''' Minimizes the window and swaps which tray item is enabled, so Hide and Restore are never
	''' both offered.
	''' </summary>
	Private Sub mnuItSTOcultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItSTOcultar.Click
		Me.WindowState = FormWindowState.Minimized
		mnuItSTOcultar.Enabled = False
		mnuItSTRestaurar.Enabled = True
	End Sub

	''' <summary>
	''' Reverse of the hide handler: restores the window and re-enables Hide while disabling
	''' Restore.
	''' </summary>
	Private Sub mnuItSTRestaurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItSTRestaurar.Click
		Me.WindowState = FormWindowState.Normal
		mnuItSTOcultar.Enabled = True
		mnuItSTRestaurar.Enabled = False
	End Sub

	''' <summary>
	''' End stops the process at once, without the usual form-closing events, so the tray icon is
	''' hidden first rather than left behind in the tray.
	''' </summary>
	Private Sub mnuItSTFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItSTFechar.Click
		ntfIcSysTray.Visible = False
		End
	End Sub

#End Region

#Region " Carregamento do Login"
	''' <summary>
	''' Startup sequence. The order matters: the user must exist before rights and status text are
	''' applied, and the serial settings must be set before the connection dialog and any online
	''' read.
	''' </summary>
	Private Sub tmrCarregaLogin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCarregaLogin.Tick
		Try
			Dim frmLogin As frmLogin
			Dim frmTipoConexao As frmTipoConexao
			Dim intCont1 As Integer
			Dim intCont2 As Integer
			Dim sTestaPortaCom As String
			Dim bExisteComError As Boolean
			' Turned off first so the timer cannot fire again while the modal dialogs below are
			' open, which would rerun the whole sequence.
			tmrCarregaLogin.Enabled = False
			If Usuario.fcGetControleSenha = True Then
				frmLogin = New frmLogin()
				frmLogin.ShowDialog()
			Else
				' With password control off, no login is shown and a built-in user with category
				' "1" and every right set to 1 becomes the current user.
				Me.mnuItUsuarios.Enabled = False
				[Global].UsuarioAtual = New Usuario("padrao", "Usuario Padrao", "1", "padrao", 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1)
			End If

			' With no project loaded, panel 2 shows language texts 0 and 75 joined by ": ".
			If [Global].ProjetoAtual.NomeProjeto = "" Then
				[Global].frmPrincipalEX.stBrPrincipal.Panels.Item(2).Text = [Global].vetTextosIdioma(0) & ": " & [Global].vetTextosIdioma(75)
			End If
			' Category "1" selects language text 98 for the user suffix in panel 1, and any other
			' category selects text 99.
			If [Global].UsuarioAtual.CategoriaUsuario = "1" Then
				[Global].frmPrincipalEX.stBrPrincipal.Panels.Item(1).Text = [Global].vetTextosIdioma(19) & ": " & [Global].UsuarioAtual.NomeUsuario & " - " & [Global].vetTextosIdioma(98)
			Else
				[Global].frmPrincipalEX.stBrPrincipal.Panels.Item(1).Text = [Global].vetTextosIdioma(19) & ": " & [Global].UsuarioAtual.NomeUsuario & " - " & [Global].vetTextosIdioma(99)
			End If
			' Runs after UsuarioAtual is set on both branches, so the rights applied belong to the
			' logged-in or built-in user.
			fcAplicarDireitosUsuario()

			'###################
			'# verificar portas
			'###################
			intCont1 = 0
			intCont2 = 0
			sTestaPortaCom = ""
			bExisteComError = False
			' Records the availability of COM1 to COM50 in slots 1 to 50 of
			' vetPortasComDisponiveis, so that array needs an upper bound of at least 50.
			' sTestaPortaCom keeps only the first free port. For example, if only COM3 and COM5
			' are free, it becomes "COM3".
			For intCont1 = 1 To 50
				[Global].vetPortasComDisponiveis(intCont1) = [Global].EnviaDados.fcPortaDisponivel(intCont1)
				If (sTestaPortaCom = "") And ([Global].vetPortasComDisponiveis(intCont1) = True) Then
					sTestaPortaCom = "COM" & CStr(intCont1)
				End If
			Next intCont1

			'##########################################################
			'# se estiver vazia nao existe porta disponivel no computador
			'# e nao sera possivel preencher as informacoes de COM
			'##########################################################
			If sTestaPortaCom = "" Then
				' With no free port, an error is shown and an empty port is stored in the config
				' and [Global] with defaults of 9600 baud, parity 0, 8 data bits and 1 stop bit.
				' bExisteComError then skips the connection dialog.
				System.Windows.Forms.MessageBox.Show([Global].vetTextosIdioma(278), [Global].strNomeSoftware, MessageBoxButtons.OK, MessageBoxIcon.Error)
				bExisteComError = True
				[Global].xml.alterarConfig("PortaComunicacao", sTestaPortaCom)
				[Global].xml.alterarConfig("Velocidade", 9600)
				[Global].xml.alterarConfig("Paridade", 0)
				[Global].xml.alterarConfig("BitsDados", 8)
				[Global].xml.alterarConfig("StopBits", 1)
				[Global].PortaComunicacao = sTestaPortaCom
				[Global].Velocidade = 9600
				[Global].Paridade = 0
				[Global].BitsDados = 8
				[Global].StopBits = 1
			Else
				' A saved port is used as stored, together with its saved speed, parity, data bits
				' and stop bits, even if the scan did not find that port free.
				If [Global].xml.obterConfig("PortaComunicacao") <> "" Then
					[Global].PortaComunicacao = [Global].xml.obterConfig("PortaComunicacao")
					[Global].Velocidade = [Global].xml.obterConfig("Velocidade")
					[Global].Paridade = [Global].xml.obterConfig("Paridade")
					[Global].BitsDados = [Global].xml.obterConfig("BitsDados")
					[Global].StopBits = [Global].xml.obterConfig("StopBits")
				Else
					' On first run (no saved port), the first free port and the same defaults as
					' the no-port case are written to the config and to [Global].
					[Global].xml.alterarConfig("PortaComunicacao", sTestaPortaCom)
					[Global].xml.alterarConfig("Velocidade", 9600)
					[Global].xml.alterarConfig("Paridade", 0)
					[Global].xml.alterarConfig("BitsDados", 8)
					[Global].xml.alterarConfig("StopBits", 1)
					[Global].PortaComunicacao = sTestaPortaCom
					[Global].Velocidade = 9600
					[Global].Paridade = 0
					[Global].BitsDados = 8
					[Global].StopBits = 1
				End If
			End If

			' The connection-type dialog appears only when at least one port was found.
			If bExisteComError = False Then
				frmTipoConexao = New frmTipoConexao()
				frmTipoConexao.ShowDialog()
			End If

			' Repaints the form after the modal dialogs close and before the possibly long work
			' that follows.
			Me.Refresh()
			' When online, the annunciator is read through fcObterAnunciadorOnline. Otherwise the
			' project named by "Projeto Default" is loaded. An empty name loads nothing, and the
			' status text from the no-project case stays.
			If [Global].isOnline = True Then
				fcObterAnunciadorOnline()
			Else
				If ([Global].xml.obterConfig("Projeto Default") <> "") Then
					fcCarregarProjeto([Global].xml.obterConfig("Projeto Default"))
				End If
			End If
		Catch err As Exception
			' Any exception aborts the remaining startup steps. The message is shown, then the
			' full exception with a timestamp is appended to error.log in the data folder, written
			' as Unicode text.
			MsgBox(err.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, [Global].strNomeSoftware)
			Dim objStreamWriter As System.IO.StreamWriter
			objStreamWriter = New System.IO.StreamWriter([Global].g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
			objStreamWriter.WriteLine(Now & "  -  " & err.ToString)
			objStreamWriter.Close()
		End Try
	End Sub

	''' <summary>
	''' Loads the named project with its annunciators and points into both sets, then shows it in a
	''' new project window. Used for the default project at start and for a project opened or
	''' created from the Project menu.
	''' </summary>
	Public Sub fcCarregarProjeto(ByVal strNomeProjeto As String)
		Try
					Dim dsPontos As dsPonto
					Dim dsAnunciadores As dsAnunciador
					Dim frmProjeto As frmProjeto
					Dim intCont As Integer
					Dim intCont1 As Integer

					' This instance is replaced by each panel's own point dataset further down.
					dsPontos = New dsPonto()

					' The first panel is shown unless the default one is found below.
					[Global].intAnunciadorAtual = 0
					' The name is set on the shared project before fcObterProjeto runs.
					' QtdeAnunciadores, which sizes the arrays below, is read only after that
					' call.
					[Global].ProjetoAtual.NomeProjeto = strNomeProjeto

					[Global].ProjetoAtual.fcObterProjeto()
					' ReDim without Preserve discards the previous project's panels and points.
					' Each array gets one slot per panel, 0 to QtdeAnunciadores-1. The point grids
					' get columns 0 to 252, and column 0 is never filled because points start at
					' 1. For example, 3 panels give a 3 by 253 grid.
					ReDim [Global].vetAnunciadores([Global].ProjetoAtual.QtdeAnunciadores - 1)
					ReDim [Global].vetAnunciadoresAberto([Global].ProjetoAtual.QtdeAnunciadores - 1)
					ReDim [Global].Pontos([Global].ProjetoAtual.QtdeAnunciadores - 1, 252)
					ReDim [Global].PontosAberto([Global].ProjetoAtual.QtdeAnunciadores - 1, 252)

					' Row intCont of this dataset becomes element intCont of both panel arrays, so
					' the row order defines the panel index used everywhere else.
					dsAnunciadores = [Global].ProjetoAtual.fcObterAnunciadores()

					'' Configura informações sobre o projeto e os painéis
					For intCont = 0 To [Global].ProjetoAtual.QtdeAnunciadores - 1
						' Two distinct Anunciador objects are built from the same row, so
						' vetAnunciadores and vetAnunciadoresAberto start equal but are separate
						' instances. The argument order must match the constructor's parameters,
						' and a field added here must also be added to the next line.
						[Global].vetAnunciadores(intCont) = New Anunciador([Global].ProjetoAtual.NomeProjeto, dsAnunciadores.Anunciador(intCont).NomeAnunciador, dsAnunciadores.Anunciador(intCont).Modelo, dsAnunciadores.Anunciador(intCont).QtdePontos, dsAnunciadores.Anunciador(intCont).Formacao, dsAnunciadores.Anunciador(intCont).FormacaoV, dsAnunciadores.Anunciador(intCont).FormacaoH, dsAnunciadores.Anunciador(intCont).ConfigTeclado, dsAnunciadores.Anunciador(intCont).SLAutomatica, dsAnunciadores.Anunciador(intCont).SLSimultanea, dsAnunciadores.Anunciador(intCont).TesteLuminoso, dsAnunciadores.Anunciador(intCont).TesteFuncional, dsAnunciadores.Anunciador(intCont).TesteLuminosoSonoro, dsAnunciadores.Anunciador(intCont).SleepSonoro, dsAnunciadores.Anunciador(intCont).SleepLuminoso, dsAnunciadores.Anunciador(intCont).SleepRemoto, dsAnunciadores.Anunciador(intCont).SireneInterna, dsAnunciadores.Anunciador(intCont).EntradaLogica, dsAnunciadores.Anunciador(intCont).MestreSincLeds, dsAnunciadores.Anunciador(intCont).RCX4Energ, dsAnunciadores.Anunciador(intCont).RCX5Energ, dsAnunciadores.Anunciador(intCont).RCX6Energ, dsAnunciadores.Anunciador(intCont).E1Energ, dsAnunciadores.Anunciador(intCont).E2Energ, dsAnunciadores.Anunciador(intCont).E3Energ, dsAnunciadores.Anunciador(intCont).E4Energ, dsAnunciadores.Anunciador(intCont).E5Energ, dsAnunciadores.Anunciador(intCont).E6Energ, dsAnunciadores.Anunciador(intCont).E7Energ, dsAnunciadores.Anunciador(intCont).E8Energ, dsAnunciadores.Anunciador(intCont).E9Energ, dsAnunciadores.Anunciador(intCont).RCX4Q, dsAnunciadores.Anunciador(intCont).RCX4QLQS, dsAnunciadores.Anunciador(intCont).RCX4RE, dsAnunciadores.Anunciador(intCont).RCX5Q, dsAnunciadores.Anunciador(intCont).RCX5QLQS, dsAnunciadores.Anunciador(intCont).RCX5RE, dsAnunciadores.Anunciador(intCont).RCX6Q, dsAnunciadores.Anunciador(intCont).RCX6QLQS, dsAnunciadores.Anunciador(intCont).RCX6RE, dsAnunciadores.Anunciador(intCont).E1Q, dsAnunciadores.Anunciador(intCont).E1QLQS, dsAnunciadores.Anunciador(intCont).E2Q, dsAnunciadores.Anunciador(intCont).E2QLQS, dsAnunciadores.Anunciador(intCont).E3Q, dsAnunciadores.Anunciador(intCont).E3QLQS, dsAnunciadores.Anunciador(intCont).E4Q, dsAnunciadores.Anunciador(intCont).E4QLQS, dsAnunciadores.Anunciador(intCont).E5Q, dsAnunciadores.Anunciador(intCont).E5QLQS, dsAnunciadores.Anunciador(intCont).E6Q, dsAnunciadores.Anunciador(intCont).E6QLQS, dsAnunciadores.Anunciador(intCont).E7Q, dsAnunciadores.Anunciador(intCont).E7QLQS, dsAnunciadores.Anunciador(intCont).E8Q, dsAnunciadores.Anunciador(intCont).E8QLQS, dsAnunciadores.Anunciador(intCont).E9Q, dsAnunciadores.Anunciador(intCont).E9QLQS, dsAnunciadores.Anunciador(intCont).AlarmeQuitante, dsAnunciadores.Anunciador(intCont).RegistroEventos, dsAnunciadores.Anunciador(intCont).RTC, dsAnunciadores.Anunciador(intCont).RTCSinc, dsAnunciadores.Anunciador(intCont).IRIGB, dsAnunciadores.Anunciador(intCont).LedFalha, dsAnunciadores.Anunciador(intCont).TempoQS, dsAnunciadores.Anunciador(intCont).TempoQL, dsAnunciadores.Anunciador(intCont).Modbus, dsAnunciadores.Anunciador(intCont).Delay485, dsAnunciadores.Anunciador(intCont).EnderecoModbus, dsAnunciadores.Anunciador(intCont).VelocidadeModbus, dsAnunciadores.Anunciador(intCont).ParidadeModbus, dsAnunciadores.Anunciador(intCont).BitsDadosModbus, dsAnunciadores.Anunciador(intCont).StopBitsModbus, dsAnunciadores.Anunciador(intCont).VDCModoISA, dsAnunciadores.Anunciador(intCont).VDCAtividade, dsAnunciadores.Anunciador(intCont).VDCSireneInterna, dsAnunciadores.Anunciador(intCont).VDCFiltro, dsAnunciadores.Anunciador(intCont).VDCPrescaler, dsAnunciadores.Anunciador(intCont).VDCTon, dsAnunciadores.Anunciador(intCont).VDCToff, dsAnunciadores.Anunciador(intCont).VDCRCX4, dsAnunciadores.Anunciador(intCont).VDCRCX5, dsAnunciadores.Anunciador(intCont).VDCRCX6, dsAnunciadores.Anunciador(intCont).VDCE1, dsAnunciadores.Anunciador(intCont).VDCE2, dsAnunciadores.Anunciador(intCont).VDCE3, dsAnunciadores.Anunciador(intCont).VDCE4, dsAnunciadores.Anunciador(intCont).VDCE5, dsAnunciadores.Anunciador(intCont).VDCE6, dsAnunciadores.Anunciador(intCont).VDCE7, dsAnunciadores.Anunciador(intCont).VDCE8, dsAnunciadores.Anunciador(intCont).VDCE9, dsAnunciadores.Anunciador(intCont).VDCJanelaTeclado, dsAnunciadores.Anunciador(intCont).VDCHabilitado, dsAnunciadores.Anunciador(intCont).VACModoISA, dsAnunciadores.Anunciador(intCont).VACAtividade, dsAnunciadores.Anunciador(intCont).VACSireneInterna, dsAnunciadores.Anunciador(intCont).VACFiltro, dsAnunciadores.Anunciador(intCont).VACPrescaler, dsAnunciadores.Anunciador(intCont).VACTon, dsAnunciadores.Anunciador(intCont).VACToff, dsAnunciadores.Anunciador(intCont).VACRCX4, dsAnunciadores.Anunciador(intCont).VACRCX5, dsAnunciadores.Anunciador(intCont).VACRCX6, dsAnunciadores.Anunciador(intCont).VACE1, dsAnunciadores.Anunciador(intCont).VACE2, dsAnunciadores.Anunciador(intCont).VACE3, dsAnunciadores.Anunciador(intCont).VACE4, dsAnunciadores.Anunciador(intCont).VACE5, dsAnunciadores.Anunciador(intCont).VACE6, dsAnunciadores.Anunciador(intCont).VACE7, dsAnunciadores.Anunciador(intCont).VACE8, dsAnunciadores.Anunciador(intCont).VACE9, dsAnunciadores.Anunciador(intCont).VACJanelaTeclado, dsAnunciadores.Anunciador(intCont).VACHabilitado)
						[Global].vetAnunciadoresAberto(intCont) = New Anunciador([Global].ProjetoAtual.NomeProjeto, dsAnunciadores.Anunciador(intCont).NomeAnunciador, dsAnunciadores.Anunciador(intCont).Modelo, dsAnunciadores.Anunciador(intCont).QtdePontos, dsAnunciadores.Anunciador(intCont).Formacao, dsAnunciadores.Anunciador(intCont).FormacaoV, dsAnunciadores.Anunciador(intCont).FormacaoH, dsAnunciadores.Anunciador(intCont).ConfigTeclado, dsAnunciadores.Anunciador(intCont).SLAutomatica, dsAnunciadores.Anunciador(intCont).SLSimultanea, dsAnunciadores.Anunciador(intCont).TesteLuminoso, dsAnunciadores.Anunciador(intCont).TesteFuncional, dsAnunciadores.Anunciador(intCont).TesteLuminosoSonoro, dsAnunciadores.Anunciador(intCont).SleepSonoro, dsAnunciadores.Anunciador(intCont).SleepLuminoso, dsAnunciadores.Anunciador(intCont).SleepRemoto, dsAnunciadores.Anunciador(intCont).SireneInterna, dsAnunciadores.Anunciador(intCont).EntradaLogica, dsAnunciadores.Anunciador(intCont).MestreSincLeds, dsAnunciadores.Anunciador(intCont).RCX4Energ, dsAnunciadores.Anunciador(intCont).RCX5Energ, dsAnunciadores.Anunciador(intCont).RCX6Energ, dsAnunciadores.Anunciador(intCont).E1Energ, dsAnunciadores.Anunciador(intCont).E2Energ, dsAnunciadores.Anunciador(intCont).E3Energ, dsAnunciadores.Anunciador(intCont).E4Energ, dsAnunciadores.Anunciador(intCont).E5Energ, dsAnunciadores.Anunciador(intCont).E6Energ, dsAnunciadores.Anunciador(intCont).E7Energ, dsAnunciadores.Anunciador(intCont).E8Energ, dsAnunciadores.Anunciador(intCont).E9Energ, dsAnunciadores.Anunciador(intCont).RCX4Q, dsAnunciadores.Anunciador(intCont).RCX4QLQS, dsAnunciadores.Anunciador(intCont).RCX4RE, dsAnunciadores.Anunciador(intCont).RCX5Q, dsAnunciadores.Anunciador(intCont).RCX5QLQS, dsAnunciadores.Anunciador(intCont).RCX5RE, dsAnunciadores.Anunciador(intCont).RCX6Q, dsAnunciadores.Anunciador(intCont).RCX6QLQS, dsAnunciadores.Anunciador(intCont).RCX6RE, dsAnunciadores.Anunciador(intCont).E1Q, dsAnunciadores.Anunciador(intCont).E1QLQS, dsAnunciadores.Anunciador(intCont).E2Q, dsAnunciadores.Anunciador(intCont).E2QLQS, dsAnunciadores.Anunciador(intCont).E3Q, dsAnunciadores.Anunciador(intCont).E3QLQS, dsAnunciadores.Anunciador(intCont).E4Q, dsAnunciadores.Anunciador(intCont).E4QLQS, dsAnunciadores.Anunciador(intCont).E5Q, dsAnunciadores.Anunciador(intCont).E5QLQS, dsAnunciadores.Anunciador(intCont).E6Q, dsAnunciadores.Anunciador(intCont).E6QLQS, dsAnunciadores.Anunciador(intCont).E7Q, dsAnunciadores.Anunciador(intCont).E7QLQS, dsAnunciadores.Anunciador(intCont).E8Q, dsAnunciadores.Anunciador(intCont).E8QLQS, dsAnunciadores.Anunciador(intCont).E9Q, dsAnunciadores.Anunciador(intCont).E9QLQS, dsAnunciadores.Anunciador(intCont).AlarmeQuitante, dsAnunciadores.Anunciador(intCont).RegistroEventos, dsAnunciadores.Anunciador(intCont).RTC, dsAnunciadores.Anunciador(intCont).RTCSinc, dsAnunciadores.Anunciador(intCont).IRIGB, dsAnunciadores.Anunciador(intCont).LedFalha, dsAnunciadores.Anunciador(intCont).TempoQS, dsAnunciadores.Anunciador(intCont).TempoQL, dsAnunciadores.Anunciador(intCont).Modbus, dsAnunciadores.Anunciador(intCont).Delay485, dsAnunciadores.Anunciador(intCont).EnderecoModbus, dsAnunciadores.Anunciador(intCont).VelocidadeModbus, dsAnunciadores.Anunciador(intCont).ParidadeModbus, dsAnunciadores.Anunciador(intCont).BitsDadosModbus, dsAnunciadores.Anunciador(intCont).StopBitsModbus, dsAnunciadores.Anunciador(intCont).VDCModoISA, dsAnunciadores.Anunciador(intCont).VDCAtividade, dsAnunciadores.Anunciador(intCont).VDCSireneInterna, dsAnunciadores.Anunciador(intCont).VDCFiltro, dsAnunciadores.Anunciador(intCont).VDCPrescaler, dsAnunciadores.Anunciador(intCont).VDCTon, dsAnunciadores.Anunciador(intCont).VDCToff, dsAnunciadores.Anunciador(intCont).VDCRCX4, dsAnunciadores.Anunciador(intCont).VDCRCX5, dsAnunciadores.Anunciador(intCont).VDCRCX6, dsAnunciadores.Anunciador(intCont).VDCE1, dsAnunciadores.Anunciador(intCont).VDCE2, dsAnunciadores.Anunciador(intCont).VDCE3, dsAnunciadores.Anunciador(intCont).VDCE4, dsAnunciadores.Anunciador(intCont).VDCE5, dsAnunciadores.Anunciador(intCont).VDCE6, dsAnunciadores.Anunciador(intCont).VDCE7, dsAnunciadores.Anunciador(intCont).VDCE8, dsAnunciadores.Anunciador(intCont).VDCE9, dsAnunciadores.Anunciador(intCont).VDCJanelaTeclado, dsAnunciadores.Anunciador(intCont).VDCHabilitado, dsAnunciadores.Anunciador(intCont).VACModoISA, dsAnunciadores.Anunciador(intCont).VACAtividade, dsAnunciadores.Anunciador(intCont).VACSireneInterna, dsAnunciadores.Anunciador(intCont).VACFiltro, dsAnunciadores.Anunciador(intCont).VACPrescaler, dsAnunciadores.Anunciador(intCont).VACTon, dsAnunciadores.Anunciador(intCont).VACToff, dsAnunciadores.Anunciador(intCont).VACRCX4, dsAnunciadores.Anunciador(intCont).VACRCX5, dsAnunciadores.Anunciador(intCont).VACRCX6, dsAnunciadores.Anunciador(intCont).VACE1, dsAnunciadores.Anunciador(intCont).VACE2, dsAnunciadores.Anunciador(intCont).VACE3, dsAnunciadores.Anunciador(intCont).VACE4, dsAnunciadores.Anunciador(intCont).VACE5, dsAnunciadores.Anunciador(intCont).VACE6, dsAnunciadores.Anunciador(intCont).VACE7, dsAnunciadores.Anunciador(intCont).VACE8, dsAnunciadores.Anunciador(intCont).VACE9, dsAnunciadores.Anunciador(intCont).VACJanelaTeclado, dsAnunciadores.Anunciador(intCont).VACHabilitado)

						' The ID is not a constructor argument, so it is copied to both copies
						' after construction.
						[Global].vetAnunciadores(intCont).IDAnunciador = dsAnunciadores.Anunciador(intCont).IDAnunciador
						[Global].vetAnunciadoresAberto(intCont).IDAnunciador = dsAnunciadores.Anunciador(intCont).IDAnunciador
						' An empty "IDAnunciador Default" gives 0 and matches no panel. If no panel
						' matches, the first panel stays the current one.
						If [Global].vetAnunciadoresAberto(intCont).IDAnunciador = Val([Global].xml.obterConfig("IDAnunciador Default")) Then
							[Global].intAnunciadorAtual = intCont
						End If

						' Points are read through the opened copy. Row intCont1-1 of this dataset
						' feeds point number intCont1, so the dataset needs at least QtdePontos
						' rows.
						dsPontos = [Global].vetAnunciadoresAberto(intCont).fcObterPontosAnunciador()

						For intCont1 = 1 To [Global].vetAnunciadoresAberto(intCont).QtdePontos
							' The project name comes from the panel at intAnunciadorAtual, which
							' is always a panel already built in this loop. All panels got the
							' same project name above, so the result matches the current panel's
							' name.
							[Global].Pontos(intCont, intCont1) = New Ponto([Global].vetAnunciadores([Global].intAnunciadorAtual).NomeProjeto, [Global].vetAnunciadores(intCont).IDAnunciador, intCont1)
							[Global].PontosAberto(intCont, intCont1) = New Ponto([Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).NomeProjeto, [Global].vetAnunciadoresAberto(intCont).IDAnunciador, intCont1)

							' ModoISA through RCX6 are copied for every model. The same values are
							' copied again into PontosAberto below, so the two grids start
							' identical.
							[Global].Pontos(intCont, intCont1).ModoISA = dsPontos.Ponto.Item(intCont1 - 1).ModoIsa
							[Global].Pontos(intCont, intCont1).Atividade = dsPontos.Ponto.Item(intCont1 - 1).Atividade
							[Global].Pontos(intCont, intCont1).SireneInterna = dsPontos.Ponto.Item(intCont1 - 1).SireneInterna
							[Global].Pontos(intCont, intCont1).Filtro = dsPontos.Ponto.Item(intCont1 - 1).Filtro
							[Global].Pontos(intCont, intCont1).RCX4 = dsPontos.Ponto.Item(intCont1 - 1).RCX4
							[Global].Pontos(intCont, intCont1).RCX5 = dsPontos.Ponto.Item(intCont1 - 1).RCX5
							[Global].Pontos(intCont, intCont1).RCX6 = dsPontos.Ponto.Item(intCont1 - 1).RCX6
							' Prescaler, Ton and Toff are copied only for the four ME3011
							' c+/cr/d+/dr models. For other models these properties keep whatever
							' the Ponto constructor leaves in them.
							If [Global].vetAnunciadoresAberto(intCont).Modelo = "ME3011c+" Or [Global].vetAnunciadoresAberto(intCont).Modelo = "ME3011cr" Or [Global].vetAnunciadoresAberto(intCont).Modelo = "ME3011d+" Or [Global].vetAnunciadoresAberto(intCont).Modelo = "ME3011dr" Then
								[Global].Pontos(intCont, intCont1).Prescaler = dsPontos.Ponto.Item(intCont1 - 1).Prescaler
								[Global].Pontos(intCont, intCont1).Ton = dsPontos.Ponto.Item(intCont1 - 1).Ton
								[Global].Pontos(intCont, intCont1).Toff = dsPontos.Ponto.Item(intCont1 - 1).Toff
							End If
							' E1 to E9 are copied only for the "cr" and "dr" models. For example,
							' "ME3011d+" gets the timing fields but not E1 to E9.
							If [Global].vetAnunciadoresAberto(intCont).Modelo = "ME3011cr" Or [Global].vetAnunciadoresAberto(intCont).Modelo = "ME3011dr" Then
								[Global].Pontos(intCont, intCont1).E1 = dsPontos.Ponto.Item(intCont1 - 1).E1
								[Global].Pontos(intCont, intCont1).E2 = dsPontos.Ponto.Item(intCont1 - 1).E2
								[Global].Pontos(intCont, intCont1).E3 = dsPontos.Ponto.Item(intCont1 - 1).E3
								[Global].Pontos(intCont, intCont1).E4 = dsPontos.Ponto.Item(intCont1 - 1).E4
								[Global].Pontos(intCont, intCont1).E5 = dsPontos.Ponto.Item(intCont1 - 1).E5
								[Global].Pontos(intCont, intCont1).E6 = dsPontos.Ponto.Item(intCont1 - 1).E6
								[Global].Pontos(intCont, intCont1).E7 = dsPontos.Ponto.Item(intCont1 - 1).E7
								[Global].Pontos(intCont, intCont1).E8 = dsPontos.Ponto.Item(intCont1 - 1).E8
								[Global].Pontos(intCont, intCont1).E9 = dsPontos.Ponto.Item(intCont1 - 1).E9
							End If
							' These four fields apply to every model. Cor is converted with CInt
							' before it is stored.
							[Global].Pontos(intCont, intCont1).EntradaFisica = dsPontos.Ponto.Item(intCont1 - 1).EntradaFisica
							[Global].Pontos(intCont, intCont1).Tag = dsPontos.Ponto.Item(intCont1 - 1).Tag
							[Global].Pontos(intCont, intCont1).Descricao = dsPontos.Ponto.Item(intCont1 - 1).Descricao
							[Global].Pontos(intCont, intCont1).Cor = CInt(dsPontos.Ponto.Item(intCont1 - 1).Cor)

							' This mirrors the block above for the opened grid, using the same
							' model tests. A field added to one block must be added to the other
							' to keep the two grids in step.
							[Global].PontosAberto(intCont, intCont1).ModoISA = dsPontos.Ponto.Item(intCont1 - 1).ModoIsa
							[Global].PontosAberto(intCont, intCont1).Atividade = dsPontos.Ponto.Item(intCont1 - 1).Atividade
							[Global].PontosAberto(intCont, intCont1).SireneInterna = dsPontos.Ponto.Item(intCont1 - 1).SireneInterna
							[Global].PontosAberto(intCont, intCont1).Filtro = dsPontos.Ponto.Item(intCont1 - 1).Filtro
							[Global].PontosAberto(intCont, intCont1).RCX4 = dsPontos.Ponto.Item(intCont1 - 1).RCX4
							[Global].PontosAberto(intCont, intCont1).RCX5 = dsPontos.Ponto.Item(intCont1 - 1).RCX5
							[Global].PontosAberto(intCont, intCont1).RCX6 = dsPontos.Ponto.Item(intCont1 - 1).RCX6
							If [Global].vetAnunciadoresAberto(intCont).Modelo = "ME3011c+" Or [Global].vetAnunciadoresAberto(intCont).Modelo = "ME3011cr" Or [Global].vetAnunciadoresAberto(intCont).Modelo = "ME3011d+" Or [Global].vetAnunciadoresAberto(intCont).Modelo = "ME3011dr" Then
								[Global].PontosAberto(intCont, intCont1).Prescaler = dsPontos.Ponto.Item(intCont1 - 1).Prescaler
								[Global].PontosAberto(intCont, intCont1).Ton = dsPontos.Ponto.Item(intCont1 - 1).Ton
								[Global].PontosAberto(intCont, intCont1).Toff = dsPontos.Ponto.Item(intCont1 - 1).Toff
							End If
							If [Global].vetAnunciadoresAberto(intCont).Modelo = "ME3011cr" Or [Global].vetAnunciadoresAberto(intCont).Modelo = "ME3011dr" Then
								[Global].PontosAberto(intCont, intCont1).E1 = dsPontos.Ponto.Item(intCont1 - 1).E1
								[Global].PontosAberto(intCont, intCont1).E2 = dsPontos.Ponto.Item(intCont1 - 1).E2
								[Global].PontosAberto(intCont, intCont1).E3 = dsPontos.Ponto.Item(intCont1 - 1).E3
								[Global].PontosAberto(intCont, intCont1).E4 = dsPontos.Ponto.Item(intCont1 - 1).E4
								[Global].PontosAberto(intCont, intCont1).E5 = dsPontos.Ponto.Item(intCont1 - 1).E5
								[Global].PontosAberto(intCont, intCont1).E6 = dsPontos.Ponto.Item(intCont1 - 1).E6
								[Global].PontosAberto(intCont, intCont1).E7 = dsPontos.Ponto.Item(intCont1 - 1).E7
								[Global].PontosAberto(intCont, intCont1).E8 = dsPontos.Ponto.Item(intCont1 - 1).E8
								[Global].PontosAberto(intCont, intCont1).E9 = dsPontos.Ponto.Item(intCont1 - 1).E9
							End If
							[Global].PontosAberto(intCont, intCont1).EntradaFisica = dsPontos.Ponto.Item(intCont1 - 1).EntradaFisica
							[Global].PontosAberto(intCont, intCont1).Tag = dsPontos.Ponto.Item(intCont1 - 1).Tag
							[Global].PontosAberto(intCont, intCont1).Descricao = dsPontos.Ponto.Item(intCont1 - 1).Descricao
							[Global].PontosAberto(intCont, intCont1).Cor = CInt(dsPontos.Ponto.Item(intCont1 - 1).Cor)
						Next intCont1
					Next intCont

					' Called only after both panel arrays and both point grids are filled.
					[Global].ProjetoAtual.fcAbrirProjeto()

					' The project window opens as a non-modal MDI child of this form, so the
					' method returns while it stays open.
					frmProjeto = New frmProjeto()
					frmProjeto.MdiParent = Me
					frmProjeto.Show()

		Catch err As Exception
			' A failure partway leaves the arrays partly rebuilt and opens no project window. The
			' error is shown and appended to error.log the same way as at startup.
			MsgBox(err.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, [Global].strNomeSoftware)
			Dim objStreamWriter As System.IO.StreamWriter
			objStreamWriter = New System.IO.StreamWriter([Global].g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
			objStreamWriter.WriteLine(Now & "  -  " & err.ToString)
			objStreamWriter.Close()
		End Try
	End Sub

	''' <summary>
	''' Disables itself before opening the port, so the open is attempted once per enabling of the
	''' timer.
	''' </summary>
	Private Sub tmrAbrePortaCom_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAbrePortaCom.Tick
		tmrAbrePortaCom.Enabled = False
		[Global].EnviaDados.fcAbrirPortaComunicacao()
	End Sub


#End Region

End Class
