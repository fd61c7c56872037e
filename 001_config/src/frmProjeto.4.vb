' Positions the annunciator drawing inside its host panel, sizes the scroll bars that move it, and
' loads or resets the settings of the selected annunciator. All methods work on shared form state.
' This includes the record in vetAnunciadoresAberto at index intAnunciadorAtual and the panels
' pnEspacoAnunciador and pnBordaAnunciador. For the models "ME3011d", "ME3011d+" and "ME3011dr" it
' also includes the stacked panel array vetBordasAnunciador_d. fcValidaAnunciador chooses
' placement and scroll bar visibility, and fcCalculaScrollBar derives scroll ranges from the same
' sizes. fcCarregarDados copies record data into labels and the annunciator list, while
' fcCarregarValorPadrao writes defaults into the record and its controls and then calls the form's
' refresh routines.
Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Width and height are handled separately against pnEspacoAnunciador. On an axis where the
    ''' content fits, it is centered and that scroll bar is hidden; otherwise it is placed at offset
    ''' 30 and the bar is shown. Only the three d models use the stacked panel array; every other
    ''' model moves the single pnBordaAnunciador.
    ''' </summary>
    Private Sub fcValidaAnunciador()
        Try
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011d" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011d+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011dr" Then
                If Me.pnBordaAnunciador.Size.Width < pnEspacoAnunciador.Size.Width Then
                    Me.scrBrMoveH.Visible = False
                    ' The centering mixes Double division with an Integer Point, so the result is
                    ' rounded. Space 701 and content 500 give 350.5 - 250 = 100.5, which the
                    ' language's round-half-to-even conversion turns into 100.
                    Me.pnBordaAnunciador.Location = New System.Drawing.Point(pnEspacoAnunciador.Size.Width / 2 - Me.pnBordaAnunciador.Size.Width / 2, Me.pnBordaAnunciador.Location.Y)
                Else
                    Me.scrBrMoveH.Visible = True
                    Me.pnBordaAnunciador.Location = New System.Drawing.Point(30, Me.pnBordaAnunciador.Location.Y)
                End If
                If Me.pnBordaAnunciador.Size.Height < pnEspacoAnunciador.Size.Height Then
                    ' Content that fits can still have a centered top below 30. For example, space
                    ' 316 and content 280 give 158 - 140 = 18. In that case the panel is pinned at
                    ' 30 and the vertical scroll bar is shown even though the content is shorter
                    ' than the space.
                    If (pnEspacoAnunciador.Size.Height / 2 - Me.pnBordaAnunciador.Size.Height / 2) < 30 Then
                        Me.pnBordaAnunciador.Location = New System.Drawing.Point(Me.pnBordaAnunciador.Location.X, 30)
                        Me.scrBrMoveV.Visible = True
                    Else
                        ' Vertical centering uses the same Double-to-Integer rounding as the
                        ' horizontal case.
                        Me.pnBordaAnunciador.Location = New System.Drawing.Point(Me.pnBordaAnunciador.Location.X, pnEspacoAnunciador.Size.Height / 2 - Me.pnBordaAnunciador.Size.Height / 2)
                        Me.scrBrMoveV.Visible = False
                    End If
                Else
                    Me.scrBrMoveV.Visible = True
                    Me.pnBordaAnunciador.Location = New System.Drawing.Point(Me.pnBordaAnunciador.Location.X, 30)
                End If
            Else
                Dim intMaisLargo, intTamanhoTotal As Integer
                ' Width is read from element 0 only, so the array must hold at least one panel.
                ' Every panel is later aligned to element 0's X, which makes element 0 the
                ' reference column for the whole stack.
                intMaisLargo = vetBordasAnunciador_d(0).Size.Width
                intTamanhoTotal = 0
                For i = 0 To vetBordasAnunciador_d.Length - 1
                    ' Heights are summed because the panels are stacked with no gap between them,
                    ' and this total is what gets centered vertically.
                    intTamanhoTotal += vetBordasAnunciador_d(i).Size.Height
                Next
                If intMaisLargo < pnEspacoAnunciador.Size.Width Then
                    Me.scrBrMoveH.Visible = False
                    vetBordasAnunciador_d(0).Location = New System.Drawing.Point(pnEspacoAnunciador.Size.Width / 2 - vetBordasAnunciador_d(0).Size.Width / 2, vetBordasAnunciador_d(0).Location.Y)
                Else
                    Me.scrBrMoveH.Visible = True
                    vetBordasAnunciador_d(0).Location = New System.Drawing.Point(30, vetBordasAnunciador_d(0).Location.Y)
                End If
                ' Runs after element 0 has been moved, so every panel takes element 0's new X.
                For i = 0 To vetBordasAnunciador_d.Length - 1
                    vetBordasAnunciador_d(i).Location = New System.Drawing.Point(vetBordasAnunciador_d(0).Location.X, vetBordasAnunciador_d(i).Location.Y)
                Next
                If intTamanhoTotal < pnEspacoAnunciador.Size.Height Then
                    ' Same threshold as the single panel. With space 400 and panel heights 100 and
                    ' 120, the total 220 gives 200 - 110 = 90, which is not below 30, so stacking
                    ' starts at 90.
                    If pnEspacoAnunciador.Size.Height / 2 - (intTamanhoTotal / 2) < 30 Then
                        Dim intLocalHeight As Integer
                        intLocalHeight = 30
                        ' Stacks downward from 30 in reverse index order. Each panel's Y is the
                        ' previous Y plus the previous panel's height.
                        For i = Me.vetBordasAnunciador_d.Length - 1 To 0 Step -1
                            vetBordasAnunciador_d(i).Location = New System.Drawing.Point(vetBordasAnunciador_d(0).Location.X, intLocalHeight)
                            intLocalHeight += vetBordasAnunciador_d(i).Size.Height
                        Next
                        Me.scrBrMoveV.Visible = True
                    Else
                        Dim intLocalHeight As Integer
                        intLocalHeight = pnEspacoAnunciador.Size.Height / 2 - (intTamanhoTotal / 2)
                        ' Walking from the last index down places the last panel on top. In the
                        ' 100/120 example, element 1 lands at 90 and element 0 at 90 + 120 = 210.
                        For i = Me.vetBordasAnunciador_d.Length - 1 To 0 Step -1
                            vetBordasAnunciador_d(i).Location = New System.Drawing.Point(vetBordasAnunciador_d(0).Location.X, intLocalHeight)
                            intLocalHeight += vetBordasAnunciador_d(i).Size.Height
                        Next
                        Me.scrBrMoveV.Visible = False
                    End If
                Else
                    ' A stack taller than the space always starts at 30, with the vertical scroll
                    ' bar shown.
                    Me.scrBrMoveV.Visible = True
                    Dim intLocalHeight As Integer
                    intLocalHeight = 30
                    For i = Me.vetBordasAnunciador_d.Length - 1 To 0 Step -1
                        vetBordasAnunciador_d(i).Location = New System.Drawing.Point(vetBordasAnunciador_d(0).Location.X, intLocalHeight)
                        intLocalHeight += vetBordasAnunciador_d(i).Size.Height
                    Next
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Maximum and SmallChange are updated only when the content exceeds 644 in width or 316 in
    ''' height; below those sizes the bars keep their previous range. Sizes come from the same
    ''' sources as fcValidaAnunciador: the single panel, or for the d models element 0's width and
    ''' the summed height of the stacked panels.
    ''' </summary>
    Private Sub fcCalculaScrollBar()
        Try
            Dim intLarguraEspaco As Integer = 0
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011d" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011d+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011dr" Then
                If Me.pnBordaAnunciador.Size.Width > 644 Then
                    ' The result equals content minus space plus 60. For example, content 900 in
                    ' space 700 gives 900 - 670 + 30 = 260.
                    intLarguraEspaco = Me.pnBordaAnunciador.Size.Width - (pnEspacoAnunciador.Size.Width - 30) + 30
                    ' LargeChange is added because a WinForms scroll bar lets the user reach a
                    ' Value of only Maximum - LargeChange + 1. The reachable Value therefore ends
                    ' just past the computed amount, at 261 in the example.
                    Me.scrBrMoveH.Maximum = (intLarguraEspaco + Me.scrBrMoveH.LargeChange)
                    Me.scrBrMoveH.SmallChange = 10
                End If
                If Me.pnBordaAnunciador.Size.Height > 316 Then
                    ' The same variable is reused for the vertical range, with the same formula
                    ' applied to heights.
                    intLarguraEspaco = Me.pnBordaAnunciador.Size.Height - (pnEspacoAnunciador.Size.Height - 30) + 30
                    Me.scrBrMoveV.Maximum = (intLarguraEspaco + Me.scrBrMoveV.LargeChange)
                    Me.scrBrMoveV.SmallChange = 10
                End If
            Else
                Dim intMaisLargo As Integer = vetBordasAnunciador_d(0).Size.Width
                Dim intTamanhoTotal As Integer = 0
                For i = 0 To vetBordasAnunciador_d.Length - 1
                    intTamanhoTotal += vetBordasAnunciador_d(i).Size.Height
                Next
                ' Same threshold logic as the single-panel branch, applied to element 0's width
                ' and the stacked height.
                If intMaisLargo > 644 Then
                    intLarguraEspaco = intMaisLargo - (pnEspacoAnunciador.Size.Width - 30) + 30
                    Me.scrBrMoveH.Maximum = (intLarguraEspaco + Me.scrBrMoveH.LargeChange)
                    Me.scrBrMoveH.SmallChange = 10
                End If
                If intTamanhoTotal > 316 Then
                    intLarguraEspaco = intTamanhoTotal - (pnEspacoAnunciador.Size.Height - 30) + 30
                    Me.scrBrMoveV.Maximum = (intLarguraEspaco + Me.scrBrMoveV.LargeChange)
                    Me.scrBrMoveV.SmallChange = 10
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the project summary from the selected annunciator. The list is rebuilt from
    ''' ProjetoAtual.QtdeAnunciadores entries, so vetAnunciadoresAberto must hold at least that many
    ''' elements or the loop throws.
    ''' </summary>
    Public Sub fcCarregarDados()
        Try
            Dim intLoop As Integer = 0
            Me.lblRespNomeProjeto.Text = vetAnunciadoresAberto(intAnunciadorAtual).NomeProjeto
            ' The list is cleared first so that repeated calls do not append duplicate names.
            cmbBxAnunciadores.Items.Clear()
            For intLoop = 0 To ProjetoAtual.QtdeAnunciadores - 1
                cmbBxAnunciadores.Items.Add(vetAnunciadoresAberto(intLoop).NomeAnunciador)
            Next
            ' Set after the list is rebuilt so the text can match the current annunciator's name
            ' among the new items.
            cmbBxAnunciadores.Text = vetAnunciadoresAberto(intAnunciadorAtual).NomeAnunciador
            ' The formation text depends on both the model and the formation value.
            Me.lblRespFormacao.Text = GetFriendlyFormation(vetAnunciadoresAberto(intAnunciadorAtual).Modelo, vetAnunciadoresAberto(intAnunciadorAtual).Formacao)
            Me.lblRespQtdePontos.Text = vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
            ' The grid caption is prefixed with entry 88 of the language text table.
            Me.lblNomeAnunciadorGrid.Text = vetTextosIdioma(88) & ": " & vetAnunciadoresAberto(intAnunciadorAtual).NomeAnunciador
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Resets the current annunciator record to defaults and syncs the page controls. Output,
    ''' register, clock, Modbus, VDC and VAC settings are reset only when the model is not
    ''' "ME3011e"; for that model they keep their stored values. Filter, test, siren and RCX4/RCX5
    ''' values are reset for every model.
    ''' </summary>
    Public Sub fcCarregarValorPadrao()
        Try
            Dim intLoop As Integer = 0
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e" Then
                vetAnunciadoresAberto(intAnunciadorAtual).ConfigTeclado = 0
                vetAnunciadoresAberto(intAnunciadorAtual).SleepSonoro = 0
                vetAnunciadoresAberto(intAnunciadorAtual).SleepLuminoso = 0
                vetAnunciadoresAberto(intAnunciadorAtual).SleepRemoto = 0
                ' EntradaLogica is the one setting in this opening group that defaults to 1 rather
                ' than 0.
                vetAnunciadoresAberto(intAnunciadorAtual).EntradaLogica = 1
                vetAnunciadoresAberto(intAnunciadorAtual).MestreSincLeds = 0

                vetAnunciadoresAberto(intAnunciadorAtual).RCX6Energ = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E1Energ = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E2Energ = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E3Energ = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E4Energ = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E5Energ = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E6Energ = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E7Energ = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E8Energ = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E9Energ = 0

                vetAnunciadoresAberto(intAnunciadorAtual).RCX6Q = 0
                vetAnunciadoresAberto(intAnunciadorAtual).RCX6QLQS = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E1Q = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E1QLQS = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E2Q = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E2QLQS = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E3Q = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E3QLQS = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E4Q = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E4QLQS = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E5Q = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E5QLQS = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E6Q = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E6QLQS = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E7Q = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E7QLQS = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E8Q = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E8QLQS = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E9Q = 0
                vetAnunciadoresAberto(intAnunciadorAtual).E9QLQS = 0

                vetAnunciadoresAberto(intAnunciadorAtual).RegistroEventos = 0
                vetAnunciadoresAberto(intAnunciadorAtual).RTC = 0
                vetAnunciadoresAberto(intAnunciadorAtual).RTCSinc = 0
                vetAnunciadoresAberto(intAnunciadorAtual).IRIGB = 0
                vetAnunciadoresAberto(intAnunciadorAtual).Modbus = 0
                ' The Modbus communication fields still get concrete defaults (Delay485 40,
                ' address 1, 9600 baud, parity 0, 1 stop bit), even though Modbus itself is left
                ' at 0.
                vetAnunciadoresAberto(intAnunciadorAtual).Delay485 = 40
                vetAnunciadoresAberto(intAnunciadorAtual).EnderecoModbus = 1
                vetAnunciadoresAberto(intAnunciadorAtual).VelocidadeModbus = 9600
                vetAnunciadoresAberto(intAnunciadorAtual).ParidadeModbus = 0
                vetAnunciadoresAberto(intAnunciadorAtual).StopBitsModbus = 1

                ' --------------------------------< Modificando para incluir novos itens físicos no anunciador de varredura >
                vetAnunciadoresAberto(intAnunciadorAtual).VDCModoISA = 4
                ' VDCSireneInterna defaults to 1, matching the general SireneInterna default set
                ' later for every model.
                vetAnunciadoresAberto(intAnunciadorAtual).VDCAtividade = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCSireneInterna = 1
                ' The filter default depends on the model: 4 for ME3011c+, ME3011cr, ME3011d+ and
                ' ME3011dr, and 5 otherwise. The same four-model test is repeated for VACFiltro
                ' and for TempoQL/TempoQS below, so they must be edited together.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    vetAnunciadoresAberto(intAnunciadorAtual).VDCFiltro = 4
                Else
                    vetAnunciadoresAberto(intAnunciadorAtual).VDCFiltro = 5
                End If

                vetAnunciadoresAberto(intAnunciadorAtual).VDCPrescaler = 1
                vetAnunciadoresAberto(intAnunciadorAtual).VDCTon = 2
                vetAnunciadoresAberto(intAnunciadorAtual).VDCToff = 2
                vetAnunciadoresAberto(intAnunciadorAtual).VDCRCX4 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCRCX5 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCRCX6 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCE1 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCE2 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCE3 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCE4 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCE5 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCE6 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCE7 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCE8 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCE9 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCJanelaTeclado = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VDCHabilitado = 0
                ' The VAC defaults repeat the VDC block value for value.
                vetAnunciadoresAberto(intAnunciadorAtual).VACModoISA = 4
                vetAnunciadoresAberto(intAnunciadorAtual).VACAtividade = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACSireneInterna = 1
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    vetAnunciadoresAberto(intAnunciadorAtual).VACFiltro = 4
                Else
                    vetAnunciadoresAberto(intAnunciadorAtual).VACFiltro = 5
                End If
                vetAnunciadoresAberto(intAnunciadorAtual).VACPrescaler = 1
                vetAnunciadoresAberto(intAnunciadorAtual).VACTon = 2
                vetAnunciadoresAberto(intAnunciadorAtual).VACToff = 2
                vetAnunciadoresAberto(intAnunciadorAtual).VACRCX4 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACRCX5 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACRCX6 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACE1 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACE2 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACE3 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACE4 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACE5 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACE6 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACE7 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACE8 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACE9 = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACJanelaTeclado = 0
                vetAnunciadoresAberto(intAnunciadorAtual).VACHabilitado = 0
                ' Unchecked only in this branch, so for ME3011e the RCX6 box keeps its state.
                Me.chkBxPtRCX6.Checked = False
            End If
            ' txtBxPtFiltro receives the same value as TempoQL and TempoQS, so the page shows the
            ' stored filter time.
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                vetAnunciadoresAberto(intAnunciadorAtual).TempoQL = 4
                vetAnunciadoresAberto(intAnunciadorAtual).TempoQS = 4
                txtBxPtFiltro.Text = 4
            Else
                vetAnunciadoresAberto(intAnunciadorAtual).TempoQL = 5
                vetAnunciadoresAberto(intAnunciadorAtual).TempoQS = 5
                txtBxPtFiltro.Text = 5
            End If

            vetAnunciadoresAberto(intAnunciadorAtual).SLAutomatica = 0
            vetAnunciadoresAberto(intAnunciadorAtual).SLSimultanea = 0
            vetAnunciadoresAberto(intAnunciadorAtual).TesteLuminoso = 1
            vetAnunciadoresAberto(intAnunciadorAtual).TesteFuncional = 0
            vetAnunciadoresAberto(intAnunciadorAtual).TesteLuminosoSonoro = 0
            vetAnunciadoresAberto(intAnunciadorAtual).SireneInterna = 1
            vetAnunciadoresAberto(intAnunciadorAtual).RCX4Energ = 0
            vetAnunciadoresAberto(intAnunciadorAtual).RCX5Energ = 0
            vetAnunciadoresAberto(intAnunciadorAtual).RCX4Q = 0
            vetAnunciadoresAberto(intAnunciadorAtual).RCX4QLQS = 0
            vetAnunciadoresAberto(intAnunciadorAtual).RCX5Q = 0
            vetAnunciadoresAberto(intAnunciadorAtual).RCX5QLQS = 0
            vetAnunciadoresAberto(intAnunciadorAtual).AlarmeQuitante = 0
            vetAnunciadoresAberto(intAnunciadorAtual).LedFalha = 0

            ' ------------ <Alterações paginas requisitos> ---------------
            Me.cmbBxPtModoISA.SelectedIndex = 4
            ' These indices repeat the VDC defaults written above (mode 4, activity 0, internal
            ' siren 1). Each combo needs enough items for its index, or setting it throws.
            Me.cmbBxPtAtividade.SelectedIndex = 0
            Me.cmbBxPtSireneInterna.SelectedIndex = 1
            Me.chkBxPtRCX4.Checked = False
            Me.chkBxPtRCX5.Checked = False
            Me.chkBxPtEntradaFisica.Checked = True
            ' carregadoForm stays False while Ton and Toff change, so any code that checks it sees
            ' the form as not loaded during these selections. It is set back to True before the
            ' refresh calls.
            Me.carregadoForm = False
            cmbBxPtTon.SelectedIndex = 1
            ' Toff options are computed from Ton index 1 before the Toff index is chosen, so index
            ' 1 refers to the recalculated list.
            CalculatePtToffValues(1)
            cmbBxPtToff.SelectedIndex = 1
            Me.carregadoForm = True
            ' The refresh runs only after the record and the controls agree. Both tab controls are
            ' then returned to their first page and the operating-mode display is updated.
            fcAtualizarTodosPontos()
            fcAtualizarDadosProjeto()
            Me.tbCtrlPainelControle.SelectedIndex = 0
            Me.tbCtrlConfiguracao.SelectedIndex = 0
            fcExibirModoOperacional()
            ' ------------ <Fim Alterações paginas requisitos> -------------
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
