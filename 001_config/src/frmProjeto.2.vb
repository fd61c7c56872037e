' Loads, initialises and closes the project configuration form for the panel at index
' intAnunciadorAtual of vetAnunciadoresAberto. Load first fills the localized captions and combo
' lists, then the panel's data and point grid. It then calls the change handlers of dependent
' boxes so the controls agree with the loaded values, opens the communication port and enables
' each tab by user permission. Closing asks whether to save, leaves configuration mode on the
' device if that mode is active, closes the port and the project, and saves on request. Both
' handlers show any exception in a message box and append it to error.log in g_DataFilesFolder.
Imports System.IO

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

#Region "Load Form"
    ''' <summary>
    ''' Runs in a fixed order: captions and combo items first, then model defaults, labels, panel
    ''' data and points, then validation and the dependent-box handlers, and only then the port and
    ''' the permissions. Later steps rely on controls the earlier steps fill.
    ''' </summary>
    Private Sub frmProjeto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim inSaida As Integer
            Dim intAnunciador As Integer

            inSaida = 0
            intAnunciador = 0
            frmProjetoEX = Me

            ' Set before fcCarregaTextos runs, which never touches cmbBxLedFalha's items, so this
            ' index comes from the items the designer supplies.
            cmbBxLedFalha.SelectedIndex = 0

            Me.fcCarregaTextos()

            ' The ShowTag config entry decides which single one of the two display boxes is
            ' checked; the two are never checked together here.
            If (xml.obterConfig("ShowTag")) Then
                chkBxShowTag.Checked = True
                chkBxShowDescription.Checked = False
            Else
                chkBxShowDescription.Checked = True
                chkBxShowTag.Checked = False
            End If

            Me.fcRedimensiona()

            frmProjetoCarregado = True

            ' Only these four models get index 1 in the on/off time boxes for VAC, VDC and points.
            ' Any other model keeps the designer's selection. This runs before fcCarregarDados.
            If (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr") Then
                cmbBxVACTon.SelectedIndex = 1
                cmbBxVACToff.SelectedIndex = 1

                cmbBxVDCTon.SelectedIndex = 1
                cmbBxVDCToff.SelectedIndex = 1

                cmbBxPtTon.SelectedIndex = 1
                cmbBxPtToff.SelectedIndex = 1
            End If

            ' Labels are created before the data is loaded and the points are read, so the grid
            ' and edit boxes filled next have their labels in place.
            Me.fcCriaLabels()

            Me.fcCarregarDados()

            Me.fcObterPontos()
            ' The grid raises no CurrentCellChanged for the row it starts on, so the edit boxes are filled here.
            Me.dgPontos_CurrentCellChanged(dgPontos, e)

            ' The project summary is refreshed, then fcValidaForm runs, and only then
            ' fcAtualizarCaixasDependentes. The summary on fcAtualizarCaixasDependentes states the
            ' same order for the panel switch.
            Me.fcAtualizarDadosProjeto()

            Me.fcValidaForm()

            Me.fcAtualizarCaixasDependentes(e)

            ' Set after the data load, so every panel opens with these point defaults. Index 1
            ' here replaces the index 0 that fcCarregaTextos chose for cmbBxPtSireneInterna.
            Me.chkBxPtEntradaFisica.Checked = True

            Me.cmbBxPtSireneInterna.SelectedIndex = 1

            ' Online, the port opens only for a user whose EntrarModoConfig is 1, and the timer
            ' then starts entering configuration mode; for other users nothing opens. Offline, the
            ' port always opens and the toolbar port button is enabled.
            If (isOnline) Then
                'Abre a porta de comunicação como configurador
                If (UsuarioAtual.EntrarModoConfig = 1) Then
                    Call EnviaDados.fcAbrirPortaComunicacao()
                    Me.tmrEntraModoConfiguracao.Enabled = True
                End If
            Else
                Call EnviaDados.fcAbrirPortaComunicacao()
                frmPrincipalEX.TBBtPortaCom.Enabled = True
            End If

            'Caso usuário não tenha permissão para VER configuração de visual de ponto
            If (UsuarioAtual.EditarConfigVisuaisPontos = 1) Then
                ' Each permission flag enables its tab only when it equals exactly 1. Any other
                ' value, including 0, disables the tab.
                tbPgConfiguracao.Enabled = True
            Else
                tbPgConfiguracao.Enabled = False
            End If

            'Caso usuário não tenha permissão para EDITAR configuração geral
            If (UsuarioAtual.EditarConfigGeral = 1) Then
                tbPgGeral.Enabled = True
            Else
                tbPgGeral.Enabled = False
            End If

            'Caso usuário não tenha permissão para EDITAR características de alimentação
            If (UsuarioAtual.EditarAlarmeAlimentacao = 1) Then
                tbPgAlimentacao.Enabled = True
            Else
                tbPgAlimentacao.Enabled = False
            End If

            'Caso usuário não tenha permissão para EDITAR características de comunicação
            If (UsuarioAtual.EditarProtocolo = 1) Then
                tbPgComunicacao.Enabled = True
            Else
                tbPgComunicacao.Enabled = False
            End If

            'Caso usuário não tenha permissão para EDITAR características de pontos
            If (UsuarioAtual.EditarconfigPontos = 1) Then
                tbPgPonto.Enabled = True
            Else
                tbPgPonto.Enabled = False
            End If

            'Caso usuário não tenha permissão para EDITAR a formação
            cmbBxFormacao.Enabled = (UsuarioAtual.EditarFormacao = 1)
            ' The change button always follows the enabled state of the formation box, so both
            ' depend on the same EditarFormacao flag.
            btChangeFormation.Enabled = cmbBxFormacao.Enabled

            ' Raised only after every programmatic handler call above has run. The two calls below
            ' come after it.
            Me.carregadoForm = True

            'Caso modelo não tenha suporte, remove para não influenciar na análise do projeto
            If (vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e") Then
                ' Skipped for the model named here; every other model runs both enable handlers so
                ' the dependent VDC and VAC controls match the loaded check state.
                Me.chkBxVDCHabilitado_CheckedChanged(chkBxVDCHabilitado, e)
                Me.chkBxVACHabilitado_CheckedChanged(chkBxVACHabilitado, e)
            End If
        Catch ex As Exception
            ' Any failure in Load is shown and logged, and the form stays open with whatever steps
            ' had already completed.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)

            ' Appends to the log with UnicodeEncoding, so the file is written as UTF-16. Each
            ' entry is the current time followed by the full exception text, including the stack
            ' trace.
            Dim log As New StreamWriter(g_DataFilesFolder + "\error.log", True, New System.Text.UnicodeEncoding())
            log.WriteLine(Now() & "  -  " & ex.ToString())
            log.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Brings the boxes that depend on another box in line with it, and shows the points: Load and
    ''' the panel switch (cmbBxAnunciadores) run it right after fcValidaForm.
    ''' </summary>
    Private Sub fcAtualizarCaixasDependentes(ByVal e As System.EventArgs)
        ' Every handler in this block applies to all models except the one named here; the three
        ' groups after the block run for every model.
        If (vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e") Then
            Me.chkBxSleepRemoto_CheckedChanged(chkBxSleepRemoto, e)
            Me.chkBxRCX6Q_CheckedChanged(chkBxRCX6Q, e)
            Me.chkBxRTC_CheckedChanged(chkBxRTC, e)
            Me.chkBxModbus_CheckedChanged(chkBxModbus, e)
            Me.chkBxRTCSinc_CheckedChanged(chkBxRTCSinc, e)

            If (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr") Then
                ' For the four listed models the point filter box is forced to 4. The integer
                ' converts to the text "4", which replaces any value the loaded data had put in
                ' the box.
                txtBxPtFiltro.Text = 4
            End If

            If (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr") Then
                ' The nine E1Q–E9Q handlers run only for the two models named in this condition, a
                ' subset of the four handled just above.
                Me.chkBxE1Q_CheckedChanged(chkBxE1Q, e)
                Me.chkBxE2Q_CheckedChanged(chkBxE2Q, e)
                Me.chkBxE3Q_CheckedChanged(chkBxE3Q, e)
                Me.chkBxE4Q_CheckedChanged(chkBxE4Q, e)
                Me.chkBxE5Q_CheckedChanged(chkBxE5Q, e)
                Me.chkBxE6Q_CheckedChanged(chkBxE6Q, e)
                Me.chkBxE7Q_CheckedChanged(chkBxE7Q, e)
                Me.chkBxE8Q_CheckedChanged(chkBxE8Q, e)
                Me.chkBxE9Q_CheckedChanged(chkBxE9Q, e)
            End If
        End If

        ' These handlers run for every model, after the model-specific ones. Their boxes then
        ' reflect the final check states.
        Me.chkBxSLAutomatica_CheckedChanged(chkBxSLAutomatica, e)
        Me.chkBxTesteLuminoso_CheckedChanged(chkBxTesteLuminoso, e)
        Me.chkBxTesteFuncional_CheckedChanged(chkBxTesteFuncional, e)

        Me.chkBxRCX4Q_CheckedChanged(chkBxRCX4Q, e)
        Me.chkBxRCX5Q_CheckedChanged(chkBxRCX5Q, e)

        Me.chkBxMestreSincLeds_CheckedChanged(chkBxMestreSincLeds, e)
        Me.chkBxLedFalha_CheckedChanged(chkBxLedFalha, e)

        ' The operational mode display is refreshed last, once every dependent box has been
        ' updated.
        Me.fcExibirModoOperacional()
    End Sub
#End Region

#Region "Closing Form"
    ''' <summary>
    ''' Asks Yes/No/Cancel. Cancel keeps the form open. Yes and No both close the port and the
    ''' project, and only Yes saves, and it does so after fcFecharProjeto.
    ''' </summary>
    Private Sub frmProjeto_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim MsgRetorno As MsgBoxResult
        Dim intConta As Integer
        Dim inSaida As Integer

        Try
            intConta = 0

            'Caso modo de configuração esteja ativo, obtem resposta do usuário
            MsgRetorno = MsgBox(vetTextosIdioma(183), MsgBoxStyle.YesNoCancel + MsgBoxStyle.OkOnly, strNomeSoftware)

            ' Setting e.Cancel and returning before any other step leaves the port, the project
            ' and isOnline untouched.
            If (MsgRetorno = MsgBoxResult.Cancel) Then : e.Cancel = True : Exit Sub
            End If

            'Caso PC esteja conectado ao projeto e em modo configuração, sai do modo de configuração
            If (frmPrincipalEX.TBBtSairModoConfiguracao.Enabled) Then
                ' Sends the exit command "X" up to three times. A success leaves at once. Each
                ' failure adds 1 to intConta and retries while intConta < 3. So three failures
                ' (intConta 1, 2, 3) end the loop, and closing goes on anyway.
                Do
                    inSaida = 1

                    If (Not EnviaDados.fcEnviarDadosConfig("X"c, 0, 0, 0)) Then
                        intConta = intConta + 1
                        If (intConta < 3) Then
                            Continue Do
                        End If
                    End If

                    Exit Do
                Loop
            End If

            ' Cleared before the port closes, whether or not the exit command reached the device.
            frmProjetoCarregado = False

            'Fecha porta de comunicação
            EnviaDados.fcFecharPortaComunicacao()

            Call ProjetoAtual.fcFecharProjeto()

            'Caso usuário deseje salvar informações, salva o projeto. Caso contrário, sai
            If (MsgRetorno = MsgBoxResult.Yes) Then
                ' Saving happens through the main form after the project has been closed.
                frmPrincipalEX.fcSalvarProjeto()
            End If

            ' Runs only if every step above succeeded. After an exception isOnline keeps its
            ' value, and the form still closes because e.Cancel stays False.
            isOnline = False
        Catch ex As Exception
            ' Errors are reported and logged just as in Load. The close is not cancelled.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)

            Dim log As New StreamWriter(g_DataFilesFolder + "\error.log", True, New System.Text.UnicodeEncoding())
            log.WriteLine(Now() & "  -  " & ex.ToString())
            log.Close()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Fills captions, headers and combo lists from vetTextosIdioma by fixed index, so every index
    ''' used must exist in the loaded language table. Load calls it once, before any data is loaded.
    ''' </summary>
    Private Sub fcCarregaTextos()
        Me.TbPgVisualizacao.Text = vetTextosIdioma(107)
        Me.tbPgConfiguracao.Text = vetTextosIdioma(108)

        ' Captions for labels get a ":" appended to the translated text. Check boxes, tab pages
        ' and buttons use the text as it stands.
        Me.lblNomeProjeto.Text = vetTextosIdioma(41) & ":"
        Me.lblNomeAnunciador.Text = vetTextosIdioma(88) & ":"
        Me.lblQtdePontos.Text = vetTextosIdioma(90) & ":"
        Me.lblFormacao.Text = vetTextosIdioma(89) & ":"

        Me.dgPontos.CaptionText = vetTextosIdioma(112)
        Me.DGTBC_NumPonto.HeaderText = vetTextosIdioma(113)
        Me.DGTBC_Tag.HeaderText = vetTextosIdioma(114)
        Me.DGTBC_Cor.HeaderText = vetTextosIdioma(115)

        Me.lblPontoSelecionado.Text = vetTextosIdioma(116) & ": "
        Me.lblTagPonto.Text = vetTextosIdioma(114) & ":"
        Me.lblCorPonto.Text = vetTextosIdioma(115) & ":"
        Me.lblDescricaoPonto.Text = vetTextosIdioma(117) & ":"

        Me.btAplicar.Text = vetTextosIdioma(50)

        Me.FBDSaveXFDF.Description = vetTextosIdioma(289)

        ' Only this combo is cleared before filling. The combos below are only appended to, so a
        ' second call would duplicate their items. Positions 0 to 4 follow the order added.
        Me.cmbBxCorPonto.Items.Clear()
        Me.cmbBxCorPonto.Items.Add(vetTextosIdioma(118)) '---
        Me.cmbBxCorPonto.Items.Add(vetTextosIdioma(119)) 'ACK
        Me.cmbBxCorPonto.Items.Add(vetTextosIdioma(120)) 'Falha
        Me.cmbBxCorPonto.Items.Add(vetTextosIdioma(121)) 'Ativo
        Me.cmbBxCorPonto.Items.Add(vetTextosIdioma(122)) 'Inativo

        ' Speed and stop bits are set through Text rather than by an index, so they do not depend
        ' on how the items are ordered.
        Me.cmbBxVelocidade.Text = "9600"

        'Label de Nome do projeto no grid da aba visualização
        Me.lblNomeAnunciadorGrid.Text = vetTextosIdioma(88) & ": " & vetAnunciadoresAberto(intAnunciadorAtual).NomeAnunciador

        Me.tbPgGeral.Text = vetTextosIdioma(123)
        Me.tbPgReles.Text = vetTextosIdioma(300)
        Me.tbPgAlimentacao.Text = vetTextosIdioma(124)
        Me.tbPgComunicacao.Text = vetTextosIdioma(8)
        Me.tbPgPonto.Text = vetTextosIdioma(128)

        Me.lblCfgFormacao.Text = vetTextosIdioma(89) & ":"
        Me.lblTempoQS.Text = vetTextosIdioma(129) & ":"
        Me.lblTempoQL.Text = vetTextosIdioma(130) & ":"

        Me.chkBxConfigTeclado.Text = vetTextosIdioma(268)

        Me.chkBxSLAutomatica.Text = vetTextosIdioma(131)
        Me.chkBxSLSimultanea.Text = vetTextosIdioma(132)
        Me.chkBxTesteLuminoso.Text = vetTextosIdioma(133)
        Me.chkBxTesteFuncional.Text = vetTextosIdioma(134)
        Me.chkBxTesteLuminosoSonoro.Text = vetTextosIdioma(135)
        Me.chkBxSleepSonoro.Text = vetTextosIdioma(136)
        Me.chkBxSleepLuminoso.Text = vetTextosIdioma(137)
        Me.chkBxSleepRemoto.Text = vetTextosIdioma(138)

        Me.chkBxSireneInterna.Text = vetTextosIdioma(139)
        Me.chkBxEntradaLogica.Text = vetTextosIdioma(140)
        Me.chkBxMestreSincLeds.Text = vetTextosIdioma(273)

        Me.chkBxRCX4Energ.Text = vetTextosIdioma(141)
        Me.chkBxRCX5Energ.Text = vetTextosIdioma(142)
        Me.chkBxRCX6Energ.Text = vetTextosIdioma(143)

        Me.chkBxRCX4Q.Text = vetTextosIdioma(144)
        Me.chkBxRCX4QLQS.Text = vetTextosIdioma(145)
        Me.chkBxRCX5Q.Text = vetTextosIdioma(146)
        Me.chkBxRCX5QLQS.Text = vetTextosIdioma(145)
        Me.chkBxRCX6Q.Text = vetTextosIdioma(147)
        Me.chkBxRCX6QLQS.Text = vetTextosIdioma(145)
        Me.chkBxAlarmeQuitante.Text = vetTextosIdioma(148)

        Me.chkBxRegistroEventos.Text = vetTextosIdioma(149)

        Me.chkBxRTC.Text = vetTextosIdioma(150)
        Me.chkBxRTCSinc.Text = vetTextosIdioma(151)

        Me.lblVDCModoISA.Text = vetTextosIdioma(154)
        Me.lblVACModoISA.Text = vetTextosIdioma(154)
        Me.lblPtModoISA.Text = vetTextosIdioma(154)

        Me.lblVDCAtividade.Text = vetTextosIdioma(155)
        Me.lblVACAtividade.Text = vetTextosIdioma(155)
        Me.lblPtAtividade.Text = vetTextosIdioma(155)

        Me.lblVDCSireneInterna.Text = vetTextosIdioma(139)
        Me.lblVACSireneInterna.Text = vetTextosIdioma(139)
        Me.lblPtSireneInterna.Text = vetTextosIdioma(139)

        Me.lblVDCFiltro.Text = vetTextosIdioma(156)
        Me.lblVACFiltro.Text = vetTextosIdioma(156)
        Me.lblPtFiltro.Text = vetTextosIdioma(156)

        Me.chkBxVDCHabilitado.Text = vetTextosIdioma(157)
        Me.chkBxVACHabilitado.Text = vetTextosIdioma(157)

        Me.chkBxVDCRCX4.Text = vetTextosIdioma(158)
        Me.chkBxVDCRCX5.Text = vetTextosIdioma(159)
        Me.chkBxVDCRCX6.Text = vetTextosIdioma(160)

        Me.chkBxVACRCX4.Text = vetTextosIdioma(158)
        Me.chkBxVACRCX5.Text = vetTextosIdioma(159)
        Me.chkBxVACRCX6.Text = vetTextosIdioma(160)

        Me.chkBxPtRCX4.Text = vetTextosIdioma(158)
        Me.chkBxPtRCX5.Text = vetTextosIdioma(159)
        Me.chkBxPtRCX6.Text = vetTextosIdioma(160)

        Me.chkBxVDCJanelaTeclado.Text = vetTextosIdioma(161)
        Me.chkBxVACJanelaTeclado.Text = vetTextosIdioma(161)

        ' Three parity entries are added, and index 0, the first one added, becomes the default.
        Me.cmbBxParidade.Items.Add(vetTextosIdioma(80))
        Me.cmbBxParidade.Items.Add(vetTextosIdioma(81))
        Me.cmbBxParidade.Items.Add(vetTextosIdioma(82))
        Me.cmbBxParidade.SelectedIndex = 0

        Me.cmbBxBitsParada.Text = "1"

        Me.cmbBxVDCModoISA.Items.Add(vetTextosIdioma(162))
        Me.cmbBxVDCModoISA.Items.Add(vetTextosIdioma(163))
        Me.cmbBxVDCModoISA.Items.Add(vetTextosIdioma(164))
        Me.cmbBxVDCModoISA.Items.Add(vetTextosIdioma(165))
        Me.cmbBxVDCModoISA.Items.Add(vetTextosIdioma(166))
        Me.cmbBxVDCModoISA.Items.Add(vetTextosIdioma(167))
        Me.cmbBxVDCModoISA.Items.Add(vetTextosIdioma(168))
        Me.cmbBxVDCModoISA.Items.Add(vetTextosIdioma(169))
        ' Each of the three ISA mode lists gets the same eight entries, indices 0 to 7, and starts
        ' at index 4, the fifth entry added, text 166.
        Me.cmbBxVDCModoISA.SelectedIndex = 4

        Me.cmbBxVACModoISA.Items.Add(vetTextosIdioma(162))
        Me.cmbBxVACModoISA.Items.Add(vetTextosIdioma(163))
        Me.cmbBxVACModoISA.Items.Add(vetTextosIdioma(164))
        Me.cmbBxVACModoISA.Items.Add(vetTextosIdioma(165))
        Me.cmbBxVACModoISA.Items.Add(vetTextosIdioma(166))
        Me.cmbBxVACModoISA.Items.Add(vetTextosIdioma(167))
        Me.cmbBxVACModoISA.Items.Add(vetTextosIdioma(168))
        Me.cmbBxVACModoISA.Items.Add(vetTextosIdioma(169))
        Me.cmbBxVACModoISA.SelectedIndex = 4

        Me.cmbBxPtModoISA.Items.Add(vetTextosIdioma(162))
        Me.cmbBxPtModoISA.Items.Add(vetTextosIdioma(163))
        Me.cmbBxPtModoISA.Items.Add(vetTextosIdioma(164))
        Me.cmbBxPtModoISA.Items.Add(vetTextosIdioma(165))
        Me.cmbBxPtModoISA.Items.Add(vetTextosIdioma(166))
        Me.cmbBxPtModoISA.Items.Add(vetTextosIdioma(167))
        Me.cmbBxPtModoISA.Items.Add(vetTextosIdioma(168))
        Me.cmbBxPtModoISA.Items.Add(vetTextosIdioma(169))
        Me.cmbBxPtModoISA.SelectedIndex = 4

        'Modo de atividade
        Me.cmbBxVDCAtividade.Items.Add(vetTextosIdioma(170))
        Me.cmbBxVDCAtividade.Items.Add(vetTextosIdioma(171))
        ' The activity lists have two entries, and each starts at index 0.
        Me.cmbBxVDCAtividade.SelectedIndex = 0

        Me.cmbBxVACAtividade.Items.Add(vetTextosIdioma(170))
        Me.cmbBxVACAtividade.Items.Add(vetTextosIdioma(171))
        Me.cmbBxVACAtividade.SelectedIndex = 0

        Me.cmbBxPtAtividade.Items.Add(vetTextosIdioma(170))
        Me.cmbBxPtAtividade.Items.Add(vetTextosIdioma(171))
        Me.cmbBxPtAtividade.SelectedIndex = 0

        'Sirene Interna
        Me.cmbBxVDCSireneInterna.Items.Add(vetTextosIdioma(172))
        Me.cmbBxVDCSireneInterna.Items.Add(vetTextosIdioma(173))
        Me.cmbBxVDCSireneInterna.Items.Add(vetTextosIdioma(174))
        Me.cmbBxVDCSireneInterna.Items.Add(vetTextosIdioma(175))
        ' The internal siren lists get four entries each and start at index 0. For points, Load
        ' later moves this to index 1.
        Me.cmbBxVDCSireneInterna.SelectedIndex = 0

        Me.cmbBxVACSireneInterna.Items.Add(vetTextosIdioma(172))
        Me.cmbBxVACSireneInterna.Items.Add(vetTextosIdioma(173))
        Me.cmbBxVACSireneInterna.Items.Add(vetTextosIdioma(174))
        Me.cmbBxVACSireneInterna.Items.Add(vetTextosIdioma(175))
        Me.cmbBxVACSireneInterna.SelectedIndex = 0

        Me.cmbBxPtSireneInterna.Items.Add(vetTextosIdioma(172))
        Me.cmbBxPtSireneInterna.Items.Add(vetTextosIdioma(173))
        Me.cmbBxPtSireneInterna.Items.Add(vetTextosIdioma(174))
        Me.cmbBxPtSireneInterna.Items.Add(vetTextosIdioma(175))
        Me.cmbBxPtSireneInterna.SelectedIndex = 0

        'Pontos
        Me.chkBxPtEntradaFisica.Text = vetTextosIdioma(176)

        Me.btEnviarTodos.Text = vetTextosIdioma(177)
        Me.btEnviarPontosSelecionados.Text = vetTextosIdioma(178)

        'Protocolo RS485
        Me.chkBxModbus.Text = vetTextosIdioma(179)

        Me.lblDelay485.Text = vetTextosIdioma(275) & ":"
        Me.lblEndereco.Text = vetTextosIdioma(180) & ":"
        Me.lblProtocolo.Text = vetTextosIdioma(181)
        Me.lblVelocidade.Text = vetTextosIdioma(76) & ":"
        Me.lblParidade.Text = vetTextosIdioma(78) & ":"
        Me.lblBitsParada.Text = vetTextosIdioma(79) & ":"

        'Pasta configuração visual de ponto
        Me.chkBxLedFalha.Text = vetTextosIdioma(283)
        Me.chkBxShowTag.Text = vetTextosIdioma(287)
        Me.chkBxShowDescription.Text = vetTextosIdioma(288)

        ' The on/off time labels share one text per kind across VAC, VDC and points. Their combo
        ' selections are set in Load for some models only.
        Me.lblVACTon.Text = vetTextosIdioma(303)
        Me.lblVDCTon.Text = vetTextosIdioma(303)
        Me.lblPtTon.Text = vetTextosIdioma(303)
        Me.lblVACToff.Text = vetTextosIdioma(304)
        Me.lblVDCToff.Text = vetTextosIdioma(304)
        Me.lblPtToff.Text = vetTextosIdioma(304)

        ' Each of the nine energize and nine Q check boxes gets its own text index, a consecutive
        ' run of nine.
        Me.chkBxE1Energ.Text = vetTextosIdioma(305)
        Me.chkBxE2Energ.Text = vetTextosIdioma(306)
        Me.chkBxE3Energ.Text = vetTextosIdioma(307)
        Me.chkBxE4Energ.Text = vetTextosIdioma(308)
        Me.chkBxE5Energ.Text = vetTextosIdioma(309)
        Me.chkBxE6Energ.Text = vetTextosIdioma(310)
        Me.chkBxE7Energ.Text = vetTextosIdioma(311)
        Me.chkBxE8Energ.Text = vetTextosIdioma(312)
        Me.chkBxE9Energ.Text = vetTextosIdioma(313)

        Me.chkBxE1Q.Text = vetTextosIdioma(314)
        Me.chkBxE2Q.Text = vetTextosIdioma(315)
        Me.chkBxE3Q.Text = vetTextosIdioma(316)
        Me.chkBxE4Q.Text = vetTextosIdioma(317)
        Me.chkBxE5Q.Text = vetTextosIdioma(318)
        Me.chkBxE6Q.Text = vetTextosIdioma(319)
        Me.chkBxE7Q.Text = vetTextosIdioma(320)
        Me.chkBxE8Q.Text = vetTextosIdioma(321)
        Me.chkBxE9Q.Text = vetTextosIdioma(322)

        ' The E1–E9 boxes share one text per input number across the VAC, VDC and point groups.
        ' The nine indices follow each other, one per input.
        Me.chkBxVACE1.Text = vetTextosIdioma(323)
        Me.chkBxVDCE1.Text = vetTextosIdioma(323)
        Me.chkBxPtE1.Text = vetTextosIdioma(323)

        Me.chkBxVACE2.Text = vetTextosIdioma(324)
        Me.chkBxVDCE2.Text = vetTextosIdioma(324)
        Me.chkBxPtE2.Text = vetTextosIdioma(324)

        Me.chkBxVACE3.Text = vetTextosIdioma(325)
        Me.chkBxVDCE3.Text = vetTextosIdioma(325)
        Me.chkBxPtE3.Text = vetTextosIdioma(325)

        Me.chkBxVACE4.Text = vetTextosIdioma(326)
        Me.chkBxVDCE4.Text = vetTextosIdioma(326)
        Me.chkBxPtE4.Text = vetTextosIdioma(326)

        Me.chkBxVACE5.Text = vetTextosIdioma(327)
        Me.chkBxVDCE5.Text = vetTextosIdioma(327)
        Me.chkBxPtE5.Text = vetTextosIdioma(327)

        Me.chkBxVACE6.Text = vetTextosIdioma(328)
        Me.chkBxVDCE6.Text = vetTextosIdioma(328)
        Me.chkBxPtE6.Text = vetTextosIdioma(328)

        Me.chkBxVACE7.Text = vetTextosIdioma(329)
        Me.chkBxVDCE7.Text = vetTextosIdioma(329)
        Me.chkBxPtE7.Text = vetTextosIdioma(329)

        Me.chkBxVACE8.Text = vetTextosIdioma(330)
        Me.chkBxVDCE8.Text = vetTextosIdioma(330)
        Me.chkBxPtE8.Text = vetTextosIdioma(330)

        Me.chkBxVACE9.Text = vetTextosIdioma(331)
        Me.chkBxVDCE9.Text = vetTextosIdioma(331)
        Me.chkBxPtE9.Text = vetTextosIdioma(331)
    End Sub

End Class
