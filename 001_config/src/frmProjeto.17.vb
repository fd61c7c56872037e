' Keeps the point records in PontosAberto in step with the VAC and VDC controls of the project
' form, for the annunciator selected by intAnunciadorAtual in vetAnunciadoresAberto. Each record
' is addressed as PontosAberto(intAnunciadorAtual, vetLabelsAn(5 or 6).TabIndex), and ME3011b
' swaps those two slots between VAC and VDC compared with every other model. Every handler does
' nothing unless carregadoForm is True, and values reach a record only while the matching
' JanelaTeclado box is checked. The model string decides which extra fields are touched:
' Prescaler, Ton and Toff for ME3011c+, cr, d+ and dr, and E1 to E9 only for cr and dr. Ton and
' Toff come from combo text parsed to a number, scaled by 1000 for second entries and divided by a
' prescaler from fcObterPrescaler.
Imports System.io
Imports BaltarTips
Imports ExistUserData
Imports System.Text


Partial Public Class frmProjeto


    ''' <summary>
    ''' Rewrites the whole VAC record at once when the VAC JanelaTeclado box flips. Checking it
    ''' copies every current VAC control value into the record, so the record catches up with edits
    ''' made while the box was clear. Clearing it writes fixed defaults instead of leaving the
    ''' edited values in place.
    ''' </summary>
    Private Sub chkBxVAC_JanelaTeclado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVACJanelaTeclado.CheckedChanged
        Dim intTon As Integer, intToff As Integer, intPrescaler As Integer

        If carregadoForm = True Then

            ' ME3011b keeps its VAC point at slot vetLabelsAn(6) and every other model uses
            ' vetLabelsAn(5), the reverse of the VDC handlers further down.
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                If chkBxVACJanelaTeclado.Checked = True Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).ModoISA = cmbBxVACModoISA.SelectedIndex
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Atividade = cmbBxVACAtividade.SelectedIndex
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).SireneInterna = cmbBxVACSireneInterna.SelectedIndex
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Filtro = txtBxVACFiltro.Text
                    ' CInt(True) is -1 in Visual Basic, so Math.Abs turns a checked box into 1 and
                    ' an unchecked one into 0.
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX4 = Math.Abs(CInt(chkBxVACRCX4.Checked))
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX5 = Math.Abs(CInt(chkBxVACRCX5.Checked))
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX6 = Math.Abs(CInt(chkBxVACRCX6.Checked))
                Else
                    ' These fixed values are the same ModoISA, Atividade, SireneInterna and Filtro
                    ' defaults that chkBxVDCHabilitado_CheckedChanged puts back into its controls,
                    ' with RCX4 as the only relay flag left set.
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).ModoISA = 4
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Atividade = 0
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).SireneInterna = 1
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Filtro = 5
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX4 = 1
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX5 = 0
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX6 = 0
                End If
            Else
                If chkBxVACJanelaTeclado.Checked = True Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).ModoISA = cmbBxVACModoISA.SelectedIndex
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Atividade = cmbBxVACAtividade.SelectedIndex
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).SireneInterna = cmbBxVACSireneInterna.SelectedIndex
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Filtro = txtBxVACFiltro.Text
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX4 = Math.Abs(CInt(chkBxVACRCX4.Checked))
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX5 = Math.Abs(CInt(chkBxVACRCX5.Checked))
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX6 = Math.Abs(CInt(chkBxVACRCX6.Checked))

                    ' Only the four timed models carry Prescaler, Ton and Toff. Other models skip
                    ' this block, so those fields keep whatever they held.
                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                        ' Takes the number before the first space of the combo text. For example,
                        ' "500 ms" gives 500, and "2 s" gives 2, which the next test scales to
                        ' 2000.
                        intTon = Mid(cmbBxVACTon.Text, 1, InStr(cmbBxVACTon.Text, " ") - 1)
                        ' A unit such as " ms" does not contain " s", so only entries whose unit
                        ' starts with a bare s are multiplied by 1000.
                        If cmbBxVACTon.Text.Contains(" s") Then
                            intTon = intTon * 1000
                        End If
                        ' The prescaler is chosen from the Ton value alone and then reused for
                        ' Toff, so both stored counts share one divisor.
                        intPrescaler = fcObterPrescaler(intTon)
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Prescaler = intPrescaler
                        ' The stored Ton is the scaled value divided by the prescaler: with Ton
                        ' 2000 and a prescaler P, the record gets 2000 / P. The / operator yields
                        ' a Double, which is converted when assigned to the field.
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Ton = intTon / intPrescaler

                        intToff = Mid(cmbBxVACToff.Text, 1, InStr(cmbBxVACToff.Text, " ") - 1)
                        If cmbBxVACToff.Text.Contains(" s") Then
                            intToff = intToff * 1000
                        End If
                        ' Toff is divided by the prescaler derived from Ton, not by one derived
                        ' from Toff itself.
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Toff = intToff / intPrescaler
                    End If

                    ' E1 to E9 exist only on ME3011cr and ME3011dr, so only those models get these
                    ' flags written.
                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E1 = Math.Abs(CInt(chkBxVACE1.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E2 = Math.Abs(CInt(chkBxVACE2.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E3 = Math.Abs(CInt(chkBxVACE3.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E4 = Math.Abs(CInt(chkBxVACE4.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E5 = Math.Abs(CInt(chkBxVACE5.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E6 = Math.Abs(CInt(chkBxVACE6.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E7 = Math.Abs(CInt(chkBxVACE7.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E8 = Math.Abs(CInt(chkBxVACE8.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E9 = Math.Abs(CInt(chkBxVACE9.Checked))
                    End If

                Else
                    ' Same defaults as the ME3011b branch, followed by timing and E defaults for
                    ' the models that have those fields.
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).ModoISA = 4
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Atividade = 0
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).SireneInterna = 1
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Filtro = 5
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX4 = 1
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX5 = 0
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX6 = 0

                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                        ' With Prescaler 1 the stored counts equal the parsed values, so Ton and
                        ' Toff of 2 correspond to combo entries that parse to 2.
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Prescaler = 1
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Ton = 2
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Toff = 2
                    End If

                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E1 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E2 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E3 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E4 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E5 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E6 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E7 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E8 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E9 = 0
                    End If

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' A new Ton can produce a new prescaler, which changes how Toff must be stored even if the
    ''' Toff combo was never touched. For that reason both Ton and Toff are recomputed here.
    ''' </summary>
    Private Sub cmbBxVACTon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBxVACTon.SelectedIndexChanged
        Dim intToff As Integer, intTon As Integer
        Dim intPrescaler As Integer

        Try
            If carregadoForm = True Then

                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then

                    ' Text with no space makes InStr return 0 and the Mid length -1. Mid rejects
                    ' that with an exception, which the Catch below reports.
                    intTon = Mid(cmbBxVACTon.Text, 1, InStr(cmbBxVACTon.Text, " ") - 1)
                    If cmbBxVACTon.Text.Contains(" s") Then
                        intTon = intTon * 1000
                    End If
                    intPrescaler = fcObterPrescaler(intTon)

                    ' The prescaler is computed even when the box is clear, because
                    ' CalculateVACToffValues receives it either way. Only the record writes depend
                    ' on JanelaTeclado.
                    If chkBxVACJanelaTeclado.Checked = True Then
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Prescaler = intPrescaler
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Ton = intTon / intPrescaler
                    End If
                    ' This call comes before Toff is read, so the Toff text parsed next is
                    ' whatever the combo holds after it.
                    CalculateVACToffValues(intPrescaler)


                    intToff = Mid(cmbBxVACToff.Text, 1, InStr(cmbBxVACToff.Text, " ") - 1)
                    If cmbBxVACToff.Text.Contains(" s") Then
                        intToff = intToff * 1000
                    End If
                    If chkBxVACJanelaTeclado.Checked = True Then
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Toff = intToff / intPrescaler
                    End If

                End If

            End If
        Catch ex As Exception
            ' Errors are shown with strNomeSoftware as the title and then added, with a timestamp
            ' and the full exception text, to error.log under g_DataFilesFolder. The True argument
            ' appends to the file, and UnicodeEncoding writes it as UTF-16.
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        End Try



    End Sub


    ''' <summary>
    ''' Enabling only unlocks the VDC controls and keeps their current values. Disabling first
    ''' clears the boxes and resets the combos and filter to defaults, then locks them.
    ''' </summary>
    Private Sub chkBxVDCHabilitado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCHabilitado.CheckedChanged

        If carregadoForm = True Then
            If chkBxVDCHabilitado.Checked = True Then

                chkBxVDCRCX4.Enabled = True
                chkBxVDCRCX5.Enabled = True
                chkBxVDCRCX6.Enabled = True
                chkBxVDCJanelaTeclado.Enabled = True
                cmbBxVDCModoISA.Enabled = True
                cmbBxVDCAtividade.Enabled = True
                cmbBxVDCSireneInterna.Enabled = True
                txtBxVDCFiltro.Enabled = True
                ' The E1 to E9 boxes are unlocked only for ME3011cr and ME3011dr. On other models
                ' they stay as they were.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    chkBxVDCE1.Enabled = True
                    chkBxVDCE2.Enabled = True
                    chkBxVDCE3.Enabled = True
                    chkBxVDCE4.Enabled = True
                    chkBxVDCE5.Enabled = True
                    chkBxVDCE6.Enabled = True
                    chkBxVDCE7.Enabled = True
                    chkBxVDCE8.Enabled = True
                    chkBxVDCE9.Enabled = True
                End If

                ' The Ton and Toff combos apply only to the four timed models, matching the model
                ' test used for the timing fields in the VAC handlers.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    cmbBxVDCTon.Enabled = True
                    cmbBxVDCToff.Enabled = True
                End If

            Else
                ' The RCX boxes are cleared before JanelaTeclado, so their handlers may still see
                ' it checked and write 0 into the record. The combos, filter and E boxes are reset
                ' after JanelaTeclado is cleared, so their handlers skip the record.
                chkBxVDCRCX4.Checked = False
                chkBxVDCRCX5.Checked = False
                chkBxVDCRCX6.Checked = False
                chkBxVDCJanelaTeclado.Checked = False

                chkBxVDCRCX4.Enabled = False
                chkBxVDCRCX5.Enabled = False
                chkBxVDCRCX6.Enabled = False
                chkBxVDCJanelaTeclado.Enabled = False
                cmbBxVDCModoISA.Enabled = False
                ' Setting SelectedIndex raises SelectedIndexChanged only when the index actually
                ' changes, and by this point the handler finds JanelaTeclado clear.
                cmbBxVDCModoISA.SelectedIndex = 4
                cmbBxVDCAtividade.Enabled = False
                cmbBxVDCAtividade.SelectedIndex = 0
                cmbBxVDCSireneInterna.Enabled = False
                cmbBxVDCSireneInterna.SelectedIndex = 1
                txtBxVDCFiltro.Enabled = False
                txtBxVDCFiltro.Text = 5
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    chkBxVDCE1.Checked = False
                    chkBxVDCE2.Checked = False
                    chkBxVDCE3.Checked = False
                    chkBxVDCE4.Checked = False
                    chkBxVDCE5.Checked = False
                    chkBxVDCE6.Checked = False
                    chkBxVDCE7.Checked = False
                    chkBxVDCE8.Checked = False
                    chkBxVDCE9.Checked = False

                    chkBxVDCE1.Enabled = False
                    chkBxVDCE2.Enabled = False
                    chkBxVDCE3.Enabled = False
                    chkBxVDCE4.Enabled = False
                    chkBxVDCE5.Enabled = False
                    chkBxVDCE6.Enabled = False
                    chkBxVDCE7.Enabled = False
                    chkBxVDCE8.Enabled = False
                    chkBxVDCE9.Enabled = False
                End If

                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    ' Overrides the 5 set above, so the timed models end with a filter text of 4
                    ' and all other models with 5.
                    txtBxVDCFiltro.Text = 4
                    cmbBxVDCTon.Enabled = False
                    cmbBxVDCToff.Enabled = False
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Each VDC field handler writes only its own field, and only while the VDC JanelaTeclado box
    ''' is checked. ME3011b keeps its VDC point at vetLabelsAn(5) and other models at
    ''' vetLabelsAn(6), the reverse of the VAC slots.
    ''' </summary>
    Private Sub cmbBxVDCModoISA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBxVDCModoISA.SelectedIndexChanged
        If carregadoForm = True Then
            If chkBxVDCJanelaTeclado.Checked = True Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).ModoISA = cmbBxVDCModoISA.SelectedIndex
                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).ModoISA = cmbBxVDCModoISA.SelectedIndex
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same JanelaTeclado check and model-based slot choice as the ModoISA handler, applied to
    ''' Atividade.
    ''' </summary>
    Private Sub cmbBxVDCAtividade_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBxVDCAtividade.SelectedIndexChanged
        If carregadoForm = True Then
            If chkBxVDCJanelaTeclado.Checked = True Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Atividade = cmbBxVDCAtividade.SelectedIndex
                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Atividade = cmbBxVDCAtividade.SelectedIndex
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same JanelaTeclado check and model-based slot choice as the ModoISA handler, applied to
    ''' SireneInterna.
    ''' </summary>
    Private Sub cmbBxVDCSireneInterna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBxVDCSireneInterna.SelectedIndexChanged
        If carregadoForm = True Then
            If chkBxVDCJanelaTeclado.Checked = True Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).SireneInterna = cmbBxVDCSireneInterna.SelectedIndex
                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).SireneInterna = cmbBxVDCSireneInterna.SelectedIndex
                End If
            End If
        End If
    End Sub

    Private Sub txtBxVDCFiltro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBxVDCFiltro.TextChanged
        If carregadoForm = True Then
            ' Empty text is ignored, so clearing the box while typing leaves the last stored
            ' Filtro in the record instead of writing an empty value.
            If Not txtBxVDCFiltro.Text = "" Then
                If chkBxVDCJanelaTeclado.Checked = True Then
                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Filtro = txtBxVDCFiltro.Text
                    Else
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Filtro = txtBxVDCFiltro.Text
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes 1 when checked and 0 when unchecked, into the slot chosen by model as in the other
    ''' VDC handlers.
    ''' </summary>
    Private Sub chkBxVDCRCX4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCRCX4.CheckedChanged
        If carregadoForm = True Then
            If chkBxVDCJanelaTeclado.Checked = True Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX4 = Math.Abs(CInt(chkBxVDCRCX4.Checked))
                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX4 = Math.Abs(CInt(chkBxVDCRCX4.Checked))
                End If
            End If
        End If
    End Sub

    Private Sub chkBxVDCRCX5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCRCX5.CheckedChanged
        If carregadoForm = True Then
            If chkBxVDCJanelaTeclado.Checked = True Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX5 = Math.Abs(CInt(chkBxVDCRCX5.Checked))
                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX5 = Math.Abs(CInt(chkBxVDCRCX5.Checked))
                End If
            End If
        End If
    End Sub

    Private Sub chkBxVDCRCX6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCRCX6.CheckedChanged
        If carregadoForm = True Then
            If chkBxVDCJanelaTeclado.Checked = True Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX6 = Math.Abs(CInt(chkBxVDCRCX6.Checked))
                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX6 = Math.Abs(CInt(chkBxVDCRCX6.Checked))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' No ME3011b branch is needed here, because E1 to E9 exist only on ME3011cr and ME3011dr,
    ''' whose VDC point is always at vetLabelsAn(6).
    ''' </summary>
    Private Sub chkBxVDCE1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCE1.CheckedChanged
        If carregadoForm = True Then
            If chkBxVDCJanelaTeclado.Checked = True Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E1 = Math.Abs(CInt(chkBxVDCE1.Checked))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same gate and slot as E1; on models other than cr and dr the change is not recorded.
    ''' </summary>
    Private Sub chkBxVDCE2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCE2.CheckedChanged
        If carregadoForm = True Then
            If chkBxVDCJanelaTeclado.Checked = True Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E2 = Math.Abs(CInt(chkBxVDCE2.Checked))
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same gate and slot as E1 and E2, storing E3 as 1 or 0.
    ''' </summary>
    Private Sub chkBxVDCE3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCE3.CheckedChanged
        If carregadoForm = True Then
            If chkBxVDCJanelaTeclado.Checked = True Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E3 = Math.Abs(CInt(chkBxVDCE3.Checked))
                End If
            End If
        End If
    End Sub


End Class
