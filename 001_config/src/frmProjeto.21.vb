Imports System.IO
Imports System.Text

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

#Region "Pontos do painel"
    ''' <summary>
    ''' Click on a point of the panel: selects or deselects it and loads it into the point tab
    ''' (fcAtualizarDadosPonto).
    ''' </summary>
    Private Sub labelClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intPonto As Integer

        Try
            intPonto = CType(sender, CustomLabelControl.CustomLabel).TabIndex
            fcAtualizarDadosPonto(intPonto)
            intUltimoPonto = intPonto
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Balloon over a point of the panel: its number and tag as the title, its description as the
    ''' text.
    ''' </summary>
    Private Sub labelMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lblPonto As CustomLabelControl.CustomLabel = CType(sender, CustomLabelControl.CustomLabel)

        fcNovoBalloonToolTip(lblPonto, vetTextosIdioma(113) & " " & lblPonto.TabIndex & ": " & PontosAberto(intAnunciadorAtual, lblPonto.TabIndex).Tag, fcQuebraTexto(PontosAberto(intAnunciadorAtual, lblPonto.TabIndex).Descricao))
    End Sub

    ''' <summary>
    ''' Shows the point of the grid's current row (row n is point n + 1) in the tag, description and
    ''' colour boxes that btAplicar writes back.
    ''' </summary>
    Private Sub dgPontos_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgPontos.CurrentCellChanged
        Try
            'Linha fora da tabela enquanto fcObterPontos troca a tabela
            If dgPontos.CurrentCell.RowNumber >= DsPonto1.Ponto.Count Then Exit Sub

            intUltimoPonto = dgPontos.CurrentCell.RowNumber + 1
            lblPontoSelecionado.Text = vetTextosIdioma(116) & ": " & intUltimoPonto
            txtBxTagPonto.Text = PontosAberto(intAnunciadorAtual, intUltimoPonto).Tag
            txtBxDescricaoPonto.Text = PontosAberto(intAnunciadorAtual, intUltimoPonto).Descricao
            cmbBxCorPonto.SelectedIndex = PontosAberto(intAnunciadorAtual, intUltimoPonto).Cor

            'Os espaços só mantêm o alinhamento das labels; nas caixas os campos ficam limpos (btAplicar)
            If txtBxTagPonto.Text = " " Then txtBxTagPonto.Text = ""
            If txtBxDescricaoPonto.Text = " " Then txtBxDescricaoPonto.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the tag (showTag) or the description on every point label. Its callers have just
    ''' saved the choice as "ShowTag", which fcExibirTags reads.
    ''' </summary>
    Private Sub fcSetText(ByVal showTag As Boolean)
        Try
            fcExibirTags()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Text alignment of the point labels: saved as TextOrientation (read by fcCriaLabels) and
    ''' applied to every point. fcCriaLabels checks the buttons while it builds the labels, before
    ''' carregadoForm is set, and that does not count as a choice.
    ''' </summary>
    Private Sub rdBtOrientation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdBtOrientationLeft.CheckedChanged, rdBtOrientationCenter.CheckedChanged, rdBtOrientationRight.CheckedChanged
        Dim strOrientacao As String
        Dim alinhamento As ContentAlignment
        Dim intPonto As Integer

        Try
            'Cada troca dispara o botão desmarcado e o marcado; só o marcado conta
            If Not carregadoForm Or Not CType(sender, RadioButton).Checked Then Exit Sub

            If sender Is rdBtOrientationLeft Then
                strOrientacao = "Left"
                alinhamento = ContentAlignment.MiddleLeft
            ElseIf sender Is rdBtOrientationRight Then
                strOrientacao = "Right"
                alinhamento = ContentAlignment.MiddleRight
            Else
                strOrientacao = "Center"
                alinhamento = ContentAlignment.MiddleCenter
            End If

            xml.alterarConfig("TextOrientation", strOrientacao)
            For intPonto = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                vetLabelsAnOrdem(intPonto).TextAlign = alinhamento
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enabled after a device read, which left every label grey: repaints the points in the mode
    ''' the panel is in, once.
    ''' </summary>
    Private Sub tmrPintaPontos_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPintaPontos.Tick
        Try
            tmrPintaPontos.Enabled = False
            If frmPrincipalEX.TBBtSairModoConfiguracao.Enabled Then
                fcExibirModoConfiguracao()
            Else
                fcExibirModoOperacional()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The scroll bars move the panel, or the stack of d modules, from the 30 px margin that
    ''' fcValidaAnunciador leaves when it does not fit; fcCalculaScrollBar sets their range.
    ''' </summary>
    Private Sub scrBrMove_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles scrBrMoveH.ValueChanged, scrBrMoveV.ValueChanged
        Dim intModulo, intTopo As Integer

        Try
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011d" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011d+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011dr" Then
                If sender Is scrBrMoveH Then
                    pnBordaAnunciador.Left = 30 - scrBrMoveH.Value
                Else
                    pnBordaAnunciador.Top = 30 - scrBrMoveV.Value
                End If
            Else
                'Módulos empilhados do último (em cima) ao primeiro, como em fcValidaAnunciador
                intTopo = 30 - scrBrMoveV.Value
                For intModulo = vetBordasAnunciador_d.Length - 1 To 0 Step -1
                    If sender Is scrBrMoveH Then
                        vetBordasAnunciador_d(intModulo).Left = 30 - scrBrMoveH.Value
                    Else
                        vetBordasAnunciador_d(intModulo).Top = intTopo
                        intTopo = intTopo + vetBordasAnunciador_d(intModulo).Height
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        End Try
    End Sub
#End Region

#Region "Troca de anunciador"
    ''' <summary>
    ''' Shows another panel of the project: keeps the edits of the panel on screen, clears it and
    ''' builds the chosen one in the order of frmProjeto_Load. fcCarregarDados refills this list and
    ''' sets its text, which raises the event again; boolSelectedItem ignores that.
    ''' </summary>
    Private Sub cmbBxAnunciadores_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBxAnunciadores.SelectedIndexChanged
        If boolSelectedItem Or Not carregadoForm Then Exit Sub
        If cmbBxAnunciadores.SelectedIndex < 0 Or cmbBxAnunciadores.SelectedIndex = intAnunciadorAtual Then Exit Sub

        Try
            boolSelectedItem = True
            ' As in Load, the handlers that write into the points stay off while the controls are
            ' filled with the new panel
            carregadoForm = False

            fcAtualizarAnunciadorTemp()
            fcApagarAnunciadorAtual()
            scrBrMoveH.Value = scrBrMoveH.Minimum
            scrBrMoveV.Value = scrBrMoveV.Minimum

            intAnunciadorAtual = cmbBxAnunciadores.SelectedIndex
            'Só os modelos d escrevem a formação neste rótulo (fcAtualizarDadosProjeto)
            lblCurrentFormation.Text = ""

            fcCriaLabels()
            fcCarregarDados()
            fcObterPontos()
            dgPontos_CurrentCellChanged(dgPontos, e)
            fcAtualizarDadosProjeto()
            fcValidaForm()
            fcAtualizarCaixasDependentes(e)

            carregadoForm = True
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e" Then
                chkBxVDCHabilitado_CheckedChanged(chkBxVDCHabilitado, e)
                chkBxVACHabilitado_CheckedChanged(chkBxVACHabilitado, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        Finally
            carregadoForm = True
            boolSelectedItem = False
        End Try
    End Sub
#End Region

#Region "Dados do anunciador"
    ''' <summary>
    ''' Copies the values on the form into the open panel, vetAnunciadoresAberto(intAnunciadorAtual):
    ''' the reverse of fcAtualizarDadosProjeto, field for field and model for model. The save
    ''' (frmPrincipal.fcSalvarProjeto) and the panel switch call it.
    ''' </summary>
    Public Sub fcAtualizarAnunciadorTemp()
        Try
            With vetAnunciadoresAberto(intAnunciadorAtual)
                If .Modelo <> "ME3011e" Then
                    .ConfigTeclado = Math.Abs(CInt(chkBxConfigTeclado.Checked))
                    .SleepSonoro = Math.Abs(CInt(chkBxSleepSonoro.Checked))
                    .SleepLuminoso = Math.Abs(CInt(chkBxSleepLuminoso.Checked))
                    .SleepRemoto = Math.Abs(CInt(chkBxSleepRemoto.Checked))
                    .EntradaLogica = Math.Abs(CInt(chkBxEntradaLogica.Checked))
                    .MestreSincLeds = Math.Abs(CInt(chkBxMestreSincLeds.Checked))
                    .RCX6Energ = Math.Abs(CInt(chkBxRCX6Energ.Checked))
                    .RCX6Q = Math.Abs(CInt(chkBxRCX6Q.Checked))
                    .RCX6QLQS = Math.Abs(CInt(chkBxRCX6QLQS.Checked))
                    .RegistroEventos = Math.Abs(CInt(chkBxRegistroEventos.Checked))
                    .RTC = Math.Abs(CInt(chkBxRTC.Checked))
                    .RTCSinc = Math.Abs(CInt(chkBxRTCSinc.Checked))
                    .IRIGB = Math.Abs(CInt(chkBxIRIGB.Checked))
                    .Modbus = Math.Abs(CInt(chkBxModbus.Checked))
                    .Delay485 = CInt(txtBxDelay485.Text)
                    .EnderecoModbus = CInt(nUDEndereco.Value)
                    .VelocidadeModbus = CInt(cmbBxVelocidade.Text)
                    .ParidadeModbus = cmbBxParidade.SelectedIndex
                    .StopBitsModbus = CInt(cmbBxBitsParada.Text)
                    .VDCHabilitado = Math.Abs(CInt(chkBxVDCHabilitado.Checked))

                    If .Modelo = "ME3011cr" Or .Modelo = "ME3011dr" Then
                        .E1Energ = Math.Abs(CInt(chkBxE1Energ.Checked))
                        .E2Energ = Math.Abs(CInt(chkBxE2Energ.Checked))
                        .E3Energ = Math.Abs(CInt(chkBxE3Energ.Checked))
                        .E4Energ = Math.Abs(CInt(chkBxE4Energ.Checked))
                        .E5Energ = Math.Abs(CInt(chkBxE5Energ.Checked))
                        .E6Energ = Math.Abs(CInt(chkBxE6Energ.Checked))
                        .E7Energ = Math.Abs(CInt(chkBxE7Energ.Checked))
                        .E8Energ = Math.Abs(CInt(chkBxE8Energ.Checked))
                        .E9Energ = Math.Abs(CInt(chkBxE9Energ.Checked))
                        .E1Q = Math.Abs(CInt(chkBxE1Q.Checked))
                        .E1QLQS = Math.Abs(CInt(chkBxE1QLQS.Checked))
                        .E2Q = Math.Abs(CInt(chkBxE2Q.Checked))
                        .E2QLQS = Math.Abs(CInt(chkBxE2QLQS.Checked))
                        .E3Q = Math.Abs(CInt(chkBxE3Q.Checked))
                        .E3QLQS = Math.Abs(CInt(chkBxE3QLQS.Checked))
                        .E4Q = Math.Abs(CInt(chkBxE4Q.Checked))
                        .E4QLQS = Math.Abs(CInt(chkBxE4QLQS.Checked))
                        .E5Q = Math.Abs(CInt(chkBxE5Q.Checked))
                        .E5QLQS = Math.Abs(CInt(chkBxE5QLQS.Checked))
                        .E6Q = Math.Abs(CInt(chkBxE6Q.Checked))
                        .E6QLQS = Math.Abs(CInt(chkBxE6QLQS.Checked))
                        .E7Q = Math.Abs(CInt(chkBxE7Q.Checked))
                        .E7QLQS = Math.Abs(CInt(chkBxE7QLQS.Checked))
                        .E8Q = Math.Abs(CInt(chkBxE8Q.Checked))
                        .E8QLQS = Math.Abs(CInt(chkBxE8QLQS.Checked))
                        .E9Q = Math.Abs(CInt(chkBxE9Q.Checked))
                        .E9QLQS = Math.Abs(CInt(chkBxE9QLQS.Checked))
                    End If

                    ' Times are kept in ms, with the prescaler chosen from Ton (fcEnviarAlimentacao)
                    If .Modelo = "ME3011c+" Or .Modelo = "ME3011cr" Or .Modelo = "ME3011d+" Or .Modelo = "ME3011dr" Then
                        .VDCTon = fcObterMs(cmbBxVDCTon.Text)
                        .VDCPrescaler = fcObterPrescaler(.VDCTon)
                        .VDCToff = fcObterMs(cmbBxVDCToff.Text)
                        .VACTon = fcObterMs(cmbBxVACTon.Text)
                        .VACPrescaler = fcObterPrescaler(.VACTon)
                        .VACToff = fcObterMs(cmbBxVACToff.Text)
                    Else
                        .RCX4RE = Math.Abs(CInt(chkBxRCX4RE.Checked))
                        .RCX5RE = Math.Abs(CInt(chkBxRCX5RE.Checked))
                        .RCX6RE = Math.Abs(CInt(chkBxRCX6RE.Checked))
                    End If

                    If chkBxVDCHabilitado.Checked Then
                        .VDCModoISA = cmbBxVDCModoISA.SelectedIndex
                        .VDCAtividade = cmbBxVDCAtividade.SelectedIndex
                        .VDCSireneInterna = cmbBxVDCSireneInterna.SelectedIndex
                        .VDCFiltro = CDbl(txtBxVDCFiltro.Text)
                        .VDCRCX4 = Math.Abs(CInt(chkBxVDCRCX4.Checked))
                        .VDCRCX5 = Math.Abs(CInt(chkBxVDCRCX5.Checked))
                        .VDCRCX6 = Math.Abs(CInt(chkBxVDCRCX6.Checked))
                        If .Modelo = "ME3011cr" Or .Modelo = "ME3011dr" Then
                            .VDCE1 = Math.Abs(CInt(chkBxVDCE1.Checked))
                            .VDCE2 = Math.Abs(CInt(chkBxVDCE2.Checked))
                            .VDCE3 = Math.Abs(CInt(chkBxVDCE3.Checked))
                            .VDCE4 = Math.Abs(CInt(chkBxVDCE4.Checked))
                            .VDCE5 = Math.Abs(CInt(chkBxVDCE5.Checked))
                            .VDCE6 = Math.Abs(CInt(chkBxVDCE6.Checked))
                            .VDCE7 = Math.Abs(CInt(chkBxVDCE7.Checked))
                            .VDCE8 = Math.Abs(CInt(chkBxVDCE8.Checked))
                            .VDCE9 = Math.Abs(CInt(chkBxVDCE9.Checked))
                        End If
                        .VDCJanelaTeclado = Math.Abs(CInt(chkBxVDCJanelaTeclado.Checked))
                    End If

                    .VACHabilitado = Math.Abs(CInt(chkBxVACHabilitado.Checked))
                    If chkBxVACHabilitado.Checked Then
                        .VACModoISA = cmbBxVACModoISA.SelectedIndex
                        .VACAtividade = cmbBxVACAtividade.SelectedIndex
                        .VACSireneInterna = cmbBxVACSireneInterna.SelectedIndex
                        .VACFiltro = CDbl(txtBxVACFiltro.Text)
                        .VACRCX4 = Math.Abs(CInt(chkBxVACRCX4.Checked))
                        .VACRCX5 = Math.Abs(CInt(chkBxVACRCX5.Checked))
                        .VACRCX6 = Math.Abs(CInt(chkBxVACRCX6.Checked))
                        If .Modelo = "ME3011cr" Or .Modelo = "ME3011dr" Then
                            .VACE1 = Math.Abs(CInt(chkBxVACE1.Checked))
                            .VACE2 = Math.Abs(CInt(chkBxVACE2.Checked))
                            .VACE3 = Math.Abs(CInt(chkBxVACE3.Checked))
                            .VACE4 = Math.Abs(CInt(chkBxVACE4.Checked))
                            .VACE5 = Math.Abs(CInt(chkBxVACE5.Checked))
                            .VACE6 = Math.Abs(CInt(chkBxVACE6.Checked))
                            .VACE7 = Math.Abs(CInt(chkBxVACE7.Checked))
                            .VACE8 = Math.Abs(CInt(chkBxVACE8.Checked))
                            .VACE9 = Math.Abs(CInt(chkBxVACE9.Checked))
                        End If
                        .VACJanelaTeclado = Math.Abs(CInt(chkBxVACJanelaTeclado.Checked))
                    End If
                End If

                .TempoQL = CDbl(txtBxTempoQL.Text)
                .TempoQS = CDbl(txtBxTempoQS.Text)
                .SLAutomatica = Math.Abs(CInt(chkBxSLAutomatica.Checked))
                .SLSimultanea = Math.Abs(CInt(chkBxSLSimultanea.Checked))
                .TesteLuminoso = Math.Abs(CInt(chkBxTesteLuminoso.Checked))
                .TesteFuncional = Math.Abs(CInt(chkBxTesteFuncional.Checked))
                .TesteLuminosoSonoro = Math.Abs(CInt(chkBxTesteLuminosoSonoro.Checked))
                .SireneInterna = Math.Abs(CInt(chkBxSireneInterna.Checked))
                .RCX4Energ = Math.Abs(CInt(chkBxRCX4Energ.Checked))
                .RCX5Energ = Math.Abs(CInt(chkBxRCX5Energ.Checked))
                .RCX4Q = Math.Abs(CInt(chkBxRCX4Q.Checked))
                .RCX4QLQS = Math.Abs(CInt(chkBxRCX4QLQS.Checked))
                .RCX5Q = Math.Abs(CInt(chkBxRCX5Q.Checked))
                .RCX5QLQS = Math.Abs(CInt(chkBxRCX5QLQS.Checked))
                .AlarmeQuitante = Math.Abs(CInt(chkBxAlarmeQuitante.Checked))
                ' fcAtualizarDadosProjeto: 0 is no fault LED, n selects item n - 1
                If chkBxLedFalha.Checked Then
                    .LedFalha = cmbBxLedFalha.SelectedIndex + 1
                Else
                    .LedFalha = 0
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills AnunciadorTemp2, the project side of fcComparaProjetoAnunciador, with the open panel
    ''' as the screen shows it.
    ''' </summary>
    Private Sub fcObterInfoProjeto()
        Try
            fcAtualizarAnunciadorTemp()
            AnunciadorTemp2 = vetAnunciadoresAberto(intAnunciadorAtual)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

End Class
