' Code-behind for a form that edits the per-point settings of the annunciator currently open,
' where vetAnunciadoresAberto(intAnunciadorAtual) supplies the model and dimensions and
' PontosAberto(intAnunciadorAtual, n) holds point n's data. Clicking a point goes through
' fcAtualizarDadosPonto, which toggles its selection flag in the label's Tag and, on selection,
' loads that point's values into the shared editor controls. The two update routines copy those
' controls back into PontosAberto, either for the selected points or for every point, and refresh
' each label's text. The model string decides which fields apply. fcApagarAnunciadorAtual tears
' down the controls and lookup arrays built for the current annunciator.
Imports System.Windows.Forms
Imports System.Drawing
Imports CustomLabelControl
Imports CustomPanelControl
Imports System.Math
Imports ExistUserData
Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the editor controls into every point whose label Tag is 1, that is, every point
    ''' fcAtualizarDadosPonto left selected. Points are 1-based, from 1 to QtdePontos.
    ''' </summary>
    Private Sub fcAtualizarPontosSelecionados()
        Dim cont As Integer
        Dim vdc As Boolean
        Dim vac As Boolean
        Dim Toff, Ton As Integer

        Try
            For cont = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                ' Tag doubles as the selection flag (1 selected, 0 not), so only points toggled on
                ' are changed here.
                If vetLabelsAnOrdem(cont).Tag = 1 Then
                    ' Reset each pass so a point's voltage status never carries over from the
                    ' previous point.
                    vdc = False
                    vac = False
                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                        ' On ME3011b label 5 is the VDC point and label 6 the VAC point; the else
                        ' branch swaps them. A voltage point is left untouched only when its
                        ' feature is enabled and its keyboard-window box is also checked. Labels
                        ' are matched by TabIndex, so vetLabelsAn and vetLabelsAnOrdem must share
                        ' TabIndex values for the same point.
                        vdc = ((vetLabelsAn(5).TabIndex = vetLabelsAnOrdem(cont).TabIndex) And chkBxVDCHabilitado.Checked And chkBxVDCJanelaTeclado.Checked)
                        vac = ((vetLabelsAn(6).TabIndex = vetLabelsAnOrdem(cont).TabIndex) And chkBxVACHabilitado.Checked And chkBxVACJanelaTeclado.Checked)
                    Else
                        vdc = ((vetLabelsAn(6).TabIndex = vetLabelsAnOrdem(cont).TabIndex) And chkBxVDCHabilitado.Checked And chkBxVDCJanelaTeclado.Checked)
                        vac = ((vetLabelsAn(5).TabIndex = vetLabelsAnOrdem(cont).TabIndex) And chkBxVACHabilitado.Checked And chkBxVACJanelaTeclado.Checked)
                    End If

                    If Not vdc Then
                        If Not vac Then
                            PontosAberto(intAnunciadorAtual, cont).ModoISA = cmbBxPtModoISA.SelectedIndex
                            PontosAberto(intAnunciadorAtual, cont).Atividade = cmbBxPtAtividade.SelectedIndex
                            PontosAberto(intAnunciadorAtual, cont).SireneInterna = cmbBxPtSireneInterna.SelectedIndex
                            PontosAberto(intAnunciadorAtual, cont).Filtro = CDbl(txtBxPtFiltro.Text)
                            ' CInt(True) is -1 in VB, so Abs turns a checked box into 1 and an
                            ' unchecked one into 0, which is the form the point record stores.
                            PontosAberto(intAnunciadorAtual, cont).RCX4 = Abs(CInt(chkBxPtRCX4.Checked))
                            PontosAberto(intAnunciadorAtual, cont).RCX5 = Abs(CInt(chkBxPtRCX5.Checked))

                            ' ME3011e points get no RCX6 value, so whatever the record already
                            ' holds stays.
                            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e" Then
                                PontosAberto(intAnunciadorAtual, cont).RCX6 = Abs(CInt(chkBxPtRCX6.Checked))
                            End If

                            'TON e TOFF
                            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                                ' Reads the number before the first space and converts it to
                                ' milliseconds. "2 s" gives 2, then 2000; "500 ms" gives 500
                                ' because " ms" does not contain " s". Text without a space makes
                                ' the Mid$ length -1, which raises an exception that is rethrown
                                ' to the caller.
                                Ton = CInt(Mid$(cmbBxPtTon.Text, 1, InStr(cmbBxPtTon.Text, " ") - 1))
                                If (cmbBxPtTon.Text.Contains(" s")) Then
                                    Ton = Ton * 1000
                                End If

                                ' The prescaler is derived from Ton alone, in milliseconds, before
                                ' Ton is stored; Toff plays no part in it.
                                PontosAberto(intAnunciadorAtual, cont).Prescaler = fcObterPrescaler(Ton)
                                PontosAberto(intAnunciadorAtual, cont).Ton = Ton

                                Toff = CInt(Mid$(cmbBxPtToff.Text, 1, InStr(cmbBxPtToff.Text, " ") - 1))
                                If (cmbBxPtToff.Text.Contains(" s")) Then
                                    Toff = Toff * 1000
                                End If

                                PontosAberto(intAnunciadorAtual, cont).Toff = Toff
                            End If

                            'EXIT
                            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                                ' The nine E flags exist only on ME3011cr and ME3011dr; other
                                ' models keep their stored values.
                                PontosAberto(intAnunciadorAtual, cont).E1 = Abs(CInt(chkBxPtE1.Checked))
                                PontosAberto(intAnunciadorAtual, cont).E2 = Abs(CInt(chkBxPtE2.Checked))
                                PontosAberto(intAnunciadorAtual, cont).E3 = Abs(CInt(chkBxPtE3.Checked))
                                PontosAberto(intAnunciadorAtual, cont).E4 = Abs(CInt(chkBxPtE4.Checked))
                                PontosAberto(intAnunciadorAtual, cont).E5 = Abs(CInt(chkBxPtE5.Checked))
                                PontosAberto(intAnunciadorAtual, cont).E6 = Abs(CInt(chkBxPtE6.Checked))
                                PontosAberto(intAnunciadorAtual, cont).E7 = Abs(CInt(chkBxPtE7.Checked))
                                PontosAberto(intAnunciadorAtual, cont).E8 = Abs(CInt(chkBxPtE8.Checked))
                                PontosAberto(intAnunciadorAtual, cont).E9 = Abs(CInt(chkBxPtE9.Checked))
                            End If

                            'GESTAO
                            PontosAberto(intAnunciadorAtual, cont).EntradaFisica = Abs(CInt(chkBxPtEntradaFisica.Checked))

                            ' Rebuilt after all fields are written, so the abbreviation reflects
                            ' the new data.
                            vetLabelsAnOrdem(cont).Text = fcAbreviarPonto(cont)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same copy as fcAtualizarPontosSelecionados but ignores the Tag selection flag, so one pass
    ''' applies the editor values to every point of the open annunciator except voltage points
    ''' protected by their checkboxes.
    ''' </summary>
    Private Sub fcAtualizarTodosPontos()
        Dim cont As Integer
        Dim Toff, Ton As Integer

        Try
            For cont = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                ' On ME3011b label 5 is tested against the VDC boxes and label 6 against the VAC
                ' boxes. On the other models they are swapped.
                If Not (vetLabelsAn(IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b", 5, 6)).TabIndex = vetLabelsAnOrdem(cont).TabIndex And chkBxVDCHabilitado.Checked And chkBxVDCJanelaTeclado.Checked) Then
                    ' Mirror of the VDC test above with the label indices swapped, so on ME3011b
                    ' label 6 is checked against the VAC boxes.
                    If Not (vetLabelsAn(IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b", 6, 5)).TabIndex = vetLabelsAnOrdem(cont).TabIndex And chkBxVACHabilitado.Checked And chkBxVACJanelaTeclado.Checked) Then
                        PontosAberto(intAnunciadorAtual, cont).ModoISA = cmbBxPtModoISA.SelectedIndex
                        PontosAberto(intAnunciadorAtual, cont).Atividade = cmbBxPtAtividade.SelectedIndex
                        PontosAberto(intAnunciadorAtual, cont).SireneInterna = cmbBxPtSireneInterna.SelectedIndex
                        ' CDbl parses with the current culture; text that is not a number throws,
                        ' and points already written in this loop keep their new values.
                        PontosAberto(intAnunciadorAtual, cont).Filtro = CDbl(txtBxPtFiltro.Text)
                        PontosAberto(intAnunciadorAtual, cont).RCX4 = Abs(CInt(chkBxPtRCX4.Checked))
                        PontosAberto(intAnunciadorAtual, cont).RCX5 = Abs(CInt(chkBxPtRCX5.Checked))
                        If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e" Then
                            PontosAberto(intAnunciadorAtual, cont).RCX6 = Abs(CInt(chkBxPtRCX6.Checked))
                        End If
                        'TON e TOFF
                        If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                            ' Same space-split parse as in the selected-points routine: "3 s"
                            ' becomes 3000 ms before the prescaler is computed.
                            Ton = CInt(Mid$(cmbBxPtTon.Text, 1, InStr(cmbBxPtTon.Text, " ") - 1))
                            If (cmbBxPtTon.Text.Contains(" s")) Then
                                Ton = Ton * 1000
                            End If
                            PontosAberto(intAnunciadorAtual, cont).Prescaler = fcObterPrescaler(Ton)
                            PontosAberto(intAnunciadorAtual, cont).Ton = Ton
                            Toff = CInt(Mid$(cmbBxPtToff.Text, 1, InStr(cmbBxPtToff.Text, " ") - 1))
                            If (cmbBxPtToff.Text.Contains(" s")) Then
                                Toff = Toff * 1000
                            End If
                            PontosAberto(intAnunciadorAtual, cont).Toff = Toff
                        End If
                        'EXIT
                        If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                            PontosAberto(intAnunciadorAtual, cont).E1 = Abs(CInt(chkBxPtE1.Checked))
                            PontosAberto(intAnunciadorAtual, cont).E2 = Abs(CInt(chkBxPtE2.Checked))
                            PontosAberto(intAnunciadorAtual, cont).E3 = Abs(CInt(chkBxPtE3.Checked))
                            PontosAberto(intAnunciadorAtual, cont).E4 = Abs(CInt(chkBxPtE4.Checked))
                            PontosAberto(intAnunciadorAtual, cont).E5 = Abs(CInt(chkBxPtE5.Checked))
                            PontosAberto(intAnunciadorAtual, cont).E6 = Abs(CInt(chkBxPtE6.Checked))
                            PontosAberto(intAnunciadorAtual, cont).E7 = Abs(CInt(chkBxPtE7.Checked))
                            PontosAberto(intAnunciadorAtual, cont).E8 = Abs(CInt(chkBxPtE8.Checked))
                            PontosAberto(intAnunciadorAtual, cont).E9 = Abs(CInt(chkBxPtE9.Checked))
                        End If
                        'GESTAO
                        PontosAberto(intAnunciadorAtual, cont).EntradaFisica = Abs(CInt(chkBxPtEntradaFisica.Checked))


                        ' Label text is refreshed per point, so a failure later in the loop leaves
                        ' earlier labels already updated.
                        vetLabelsAnOrdem(cont).Text = fcAbreviarPonto(cont)
                    End If
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Releases everything built for the current annunciator. It reads the current record's model,
    ''' point count and formation throughout, so it must run while intAnunciadorAtual still refers
    ''' to the annunciator being removed.
    ''' </summary>
    Public Sub fcApagarAnunciadorAtual()
        Dim cont1, cont2, qtde_entradas, qtde_linhas, qtde_colunas As Integer

        Try
            ' Models other than the d family draw into the single pnBordaAnunciador panel; d
            ' models use one border panel per entry in vetBordasAnunciador_d, each emptied and
            ' then detached from pnEspacoAnunciador.
            If Not vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" And Not vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" And Not vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                Me.pnBordaAnunciador.Controls.Clear()
            Else
                For cont1 = 0 To (vetBordasAnunciador_d.Length - 1)
                    vetBordasAnunciador_d(cont1).Controls.Clear()
                    pnEspacoAnunciador.Controls.Remove(vetBordasAnunciador_d(cont1))
                Next
            End If


            For cont1 = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                ' Clears slots 1 to QtdePontos only; slot 0 and any slots past the point count are
                ' not touched.
                vetLabelsAn(cont1) = Nothing
                vetLabelsAnOrdem(cont1) = Nothing


                ' LED picture arrays are cleared only for ME3011c, c+, cr and e, the models these
                ' arrays are handled for here.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                    vetPctLedsAn(cont1) = Nothing
                    vetPctLedsAnOrdem(cont1) = Nothing
                End If
            Next

            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Then
                qtde_entradas = vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH
                ' A VB Collection is 1-based and shifts down after each Remove, so removing item 1
                ' FormacaoH times removes the first FormacaoH entries. With FormacaoH = 4, four
                ' calls empty a four-item collection.
                For cont1 = 1 To qtde_entradas
                    clEntradaEtiqueta.Remove(1)
                Next

            ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                ' The count is captured before the loop because Count falls with each Remove;
                ' looping to a live Count would stop halfway.
                qtde_linhas = clIdLinhas.Count
                For cont1 = 1 To qtde_linhas
                    clIdLinhas.Remove(1)
                Next
                qtde_colunas = clIdColunas.Count
                For cont1 = 1 To qtde_colunas
                    clIdColunas.Remove(1)
                Next
            End If

            If Not vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" And Not vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" And Not vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                ' Non-d models index their layout by a FormacaoH by FormacaoV grid from 0; each
                ' cell is cleared. d models drop the whole vetOrdemAn_d array instead.
                For cont1 = 0 To (vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH - 1)
                    For cont2 = 0 To (vetAnunciadoresAberto(intAnunciadorAtual).FormacaoV - 1)
                        vetOrdemAn(cont1, cont2) = Nothing
                    Next
                Next

            Else
                vetOrdemAn_d = Nothing

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' Atualizar as informaçoes do ponto
    Private Sub fcAtualizarDadosPonto(ByVal NumPonto As Integer)
        Dim tempSeg, TempMs As Integer
        Dim Toff, Ton As String

        Try
            ' Toggles selection: Tag 0 selects the point and loads its data into the editor, any
            ' other value deselects it. Deselecting does not reload the controls, so they keep the
            ' last loaded point's values.
            If Me.vetLabelsAnOrdem(NumPonto).Tag = 0 Then
                'coloca o fundo do botao da cor padrao - azul
                Me.vetLabelsAnOrdem(NumPonto).BackColor = Color.PowderBlue
                'marca o botao como selecionado
                vetLabelsAnOrdem(NumPonto).Tag = 1
                ' Assigning SelectedIndex and Checked can raise those controls' change events, and
                ' the loads happen in the order written here.
                cmbBxPtModoISA.SelectedIndex = PontosAberto(intAnunciadorAtual, NumPonto).ModoISA
                cmbBxPtAtividade.SelectedIndex = PontosAberto(intAnunciadorAtual, NumPonto).Atividade
                cmbBxPtSireneInterna.SelectedIndex = PontosAberto(intAnunciadorAtual, NumPonto).SireneInterna
                ' The Double Filtro is converted to text using the current culture, matching the
                ' CDbl parse used when writing it back.
                txtBxPtFiltro.Text = PontosAberto(intAnunciadorAtual, NumPonto).Filtro
                chkBxPtRCX4.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).RCX4)
                chkBxPtRCX5.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).RCX5)

                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e" Then
                    chkBxPtRCX6.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).RCX6)
                End If

                'TON e TOFF
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    TempMs = PontosAberto(intAnunciadorAtual, NumPonto).Ton
                    ' Whole seconds are shown from 1000 ms up: 2000 gives "2 s". CInt rounds
                    ' halves to even, so 2500 gives 2.5, then 2, and "2 s". Below 1000 the value
                    ' is shown as is, for example "750 ms". This text is what the update routines
                    ' parse back.
                    If TempMs >= 1000 Then
                        tempSeg = CInt(TempMs / 1000)
                        Ton = CStr(tempSeg) + " s"
                    Else
                        Ton = CStr(TempMs) + " ms"
                    End If
                    cmbBxPtTon.Text = Ton

                    ' Runs with the stored prescaler after Ton is shown and before the Toff text
                    ' is set, so the stored Toff value is written after whatever this call does to
                    ' the Toff box.
                    CalculatePtToffValues(PontosAberto(intAnunciadorAtual, NumPonto).Prescaler)

                    TempMs = PontosAberto(intAnunciadorAtual, NumPonto).Toff
                    If TempMs >= 1000 Then
                        tempSeg = CInt(TempMs / 1000)
                        Toff = CStr(tempSeg) + " s"
                    Else
                        Toff = CStr(TempMs) + " ms"
                    End If
                    cmbBxPtToff.Text = Toff
                End If

                'EXIT
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    chkBxPtE1.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).E1)
                    chkBxPtE2.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).E2)
                    chkBxPtE3.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).E3)
                    chkBxPtE4.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).E4)
                    chkBxPtE5.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).E5)
                    chkBxPtE6.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).E6)
                    chkBxPtE7.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).E7)
                    chkBxPtE8.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).E8)
                    chkBxPtE9.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).E9)
                End If

                'GESTAO
                chkBxPtEntradaFisica.Checked = CBool(PontosAberto(intAnunciadorAtual, NumPonto).EntradaFisica)
            Else

                'coloca a cor de fundo original do botao
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                    ' Unselected colour depends on model: light grey (235, 235, 235) for ME3011c,
                    ' c+, cr and e, white for the others. It must match the colour the labels are
                    ' built with, or a deselected point looks different from one never selected.
                    Me.vetLabelsAnOrdem(NumPonto).BackColor = Color.FromArgb(235, 235, 235)
                Else
                    Me.vetLabelsAnOrdem(NumPonto).BackColor = Color.White
                End If
                'marca o botao como deselecionado
                vetLabelsAnOrdem(NumPonto).Tag = 0

            End If


            ' Repaints the whole form so the colour change shows at once.
            Me.Refresh()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub


    ' funcao que retorna a cor do botao
    Private Function fcObterCorPonto(ByVal cor As Integer) As Color
        ' Maps the stored colour code 0 to 4 to the point's colour. Any other code matches no
        ' case, so the function returns the default Color value, Color.Empty.
        Select Case cor
            Case 0
                Return Color.Yellow
            Case 1
                Return Color.CornflowerBlue
            Case 2
                Return Color.LimeGreen
            Case 3
                Return Color.Red
            Case 4
                Return Color.White
        End Select
    End Function
End Class
