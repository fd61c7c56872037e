' Event handlers on the project form that keep interdependent controls consistent and copy control
' values into the point data of the open annunciator. The model string in
' vetAnunciadoresAberto(intAnunciadorAtual).Modelo decides which controls are enabled. The flag
' carregadoForm gates most handlers and also stops the tag/description pair from re-entering each
' other. VAC values reach PontosAberto only while chkBxVACJanelaTeclado is checked, at the point
' whose index is the TabIndex of vetLabelsAn(6) for ME3011b or vetLabelsAn(5) otherwise. The
' tag/description choice is saved through xml.alterarConfig and applied through fcSetText.
Imports DME111027.XMLFile

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Master LED sync and RTC sync exclude each other. Checking master LED sync clears and locks
    ''' RTC sync. Unchecking it re-enables RTC sync only if the model is not ME3011e and chkBxRTC is
    ''' checked.
    ''' </summary>
    Private Sub chkBxMestreSincLeds_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxMestreSincLeds.CheckedChanged
        If chkBxMestreSincLeds.Checked Then
            ' If RTC sync was checked, this assignment runs chkBxRTCSinc_CheckedChanged first,
            ' which clears and disables IRIG-B. Disabling RTC sync comes after, on the next line.
            chkBxRTCSinc.Checked = False
            chkBxRTCSinc.Enabled = False
        Else
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e" And chkBxRTC.Checked Then
                chkBxRTCSinc.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking RTC sync clears and locks master LED sync and enables IRIG-B. Unchecking clears and
    ''' locks IRIG-B, because IRIG-B is only offered together with RTC sync.
    ''' </summary>
    Private Sub chkBxRTCSinc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxRTCSinc.CheckedChanged
        If chkBxRTCSinc.Checked Then
            ' This re-enters chkBxMestreSincLeds_CheckedChanged. Its else branch can at most
            ' re-enable chkBxRTCSinc, the box that was just checked.
            chkBxMestreSincLeds.Checked = False
            chkBxMestreSincLeds.Enabled = False
            chkBxIRIGB.Enabled = True
        Else
            chkBxIRIGB.Checked = False
            chkBxIRIGB.Enabled = False
            ' Master LED sync is offered again only for ME3011c, c+, d, d+, dr and cr. For any
            ' other model it stays disabled once RTC sync is cleared.
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Then
                chkBxMestreSincLeds.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The fault LED selector is shown only while its checkbox is checked. This handler has no
    ''' carregadoForm guard, so it also runs while the form loads.
    ''' </summary>
    Private Sub chkBxLedFalha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxLedFalha.CheckedChanged
        If chkBxLedFalha.Checked Then
            cmbBxLedFalha.Visible = True
        Else
            cmbBxLedFalha.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Show tag and show description stay opposite. The setting is stored under the single key
    ''' "ShowTag".
    ''' </summary>
    Private Sub chkBxShowTag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxShowTag.CheckedChanged
        If carregadoForm Then
            ' carregadoForm is cleared before the sibling box is changed. That way the sibling's
            ' handler, fired by the assignment below, fails its guard and does not write or bounce
            ' the change back.
            carregadoForm = False
            If chkBxShowTag.Checked Then
                chkBxShowDescription.Checked = False
            Else
                chkBxShowDescription.Checked = True
            End If
            ' The saved value is the tag box state. Example: checking tag saves True; unchecking
            ' it checks description and saves False.
            xml.alterarConfig("ShowTag", chkBxShowTag.Checked)
            carregadoForm = True

            ' fcSetText runs after the guard is restored, with True meaning tags are shown.
            fcSetText(chkBxShowTag.Checked)

        End If

    End Sub

    ''' <summary>
    ''' Mirror of the tag handler. Example: checking description unchecks tag, so "ShowTag" is saved
    ''' as False and fcSetText(False) is called.
    ''' </summary>
    Private Sub chkBxShowDescription_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxShowDescription.CheckedChanged
        If carregadoForm Then
            carregadoForm = False
            If chkBxShowDescription.Checked Then
                chkBxShowTag.Checked = False
            Else
                chkBxShowTag.Checked = True
            End If
            ' The tag box is stored, not the description box, so both handlers write the same key
            ' with the same meaning.
            xml.alterarConfig("ShowTag", chkBxShowTag.Checked)
            carregadoForm = True

            fcSetText(chkBxShowTag.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the VAC group and resets it to defaults when disabled. It does nothing
    ''' while carregadoForm is False, so values loaded into the controls are not reset during
    ''' loading.
    ''' </summary>
    Private Sub chkBxVACHabilitado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVACHabilitado.CheckedChanged
        If carregadoForm Then
            If chkBxVACHabilitado.Checked Then
                cmbBxVACModoISA.Enabled = True
                cmbBxVACAtividade.Enabled = True
                cmbBxVACSireneInterna.Enabled = True
                txtBxVACFiltro.Enabled = True
                chkBxVACRCX4.Enabled = True
                chkBxVACRCX5.Enabled = True
                chkBxVACRCX6.Enabled = True
                chkBxVACJanelaTeclado.Enabled = True

                ' The E1–E9 inputs exist only on ME3011cr and ME3011dr.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    chkBxVACE1.Enabled = True
                    chkBxVACE2.Enabled = True
                    chkBxVACE3.Enabled = True
                    chkBxVACE4.Enabled = True
                    chkBxVACE5.Enabled = True
                    chkBxVACE6.Enabled = True
                    chkBxVACE7.Enabled = True
                    chkBxVACE8.Enabled = True
                    chkBxVACE9.Enabled = True
                End If

                ' Ton/Toff selectors apply only to ME3011c+, cr, d+ and dr.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    cmbBxVACTon.Enabled = True
                    cmbBxVACToff.Enabled = True
                End If

            Else
                ' RCX4–RCX6 are cleared before chkBxVACJanelaTeclado. If the window box was
                ' checked, their handlers therefore still write 0 into the point.
                chkBxVACRCX4.Checked = False
                chkBxVACRCX5.Checked = False
                chkBxVACRCX6.Checked = False
                ' After the window box is cleared, the resets below fire their handlers, but those
                ' handlers skip PontosAberto because they require chkBxVACJanelaTeclado to be
                ' checked.
                chkBxVACJanelaTeclado.Checked = False
                chkBxVACRCX4.Enabled = False
                chkBxVACRCX5.Enabled = False
                chkBxVACRCX6.Enabled = False
                chkBxVACJanelaTeclado.Enabled = False

                cmbBxVACModoISA.Enabled = False
                ' Reset values for the disabled group are mode index 4, activity index 0, siren
                ' index 1 and filter 5.
                cmbBxVACModoISA.SelectedIndex = 4

                cmbBxVACAtividade.Enabled = False
                cmbBxVACAtividade.SelectedIndex = 0

                cmbBxVACSireneInterna.Enabled = False
                cmbBxVACSireneInterna.SelectedIndex = 1

                txtBxVACFiltro.Enabled = False
                ' The integer is implicitly converted to the text "5".
                txtBxVACFiltro.Text = 5

                ' Only models with the E1–E9 inputs need them cleared and locked.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    chkBxVACE1.Checked = False
                    chkBxVACE2.Checked = False
                    chkBxVACE3.Checked = False
                    chkBxVACE4.Checked = False
                    chkBxVACE5.Checked = False
                    chkBxVACE6.Checked = False
                    chkBxVACE7.Checked = False
                    chkBxVACE8.Checked = False
                    chkBxVACE9.Checked = False
                    chkBxVACE1.Enabled = False
                    chkBxVACE2.Enabled = False
                    chkBxVACE3.Enabled = False
                    chkBxVACE4.Enabled = False
                    chkBxVACE5.Enabled = False
                    chkBxVACE6.Enabled = False
                    chkBxVACE7.Enabled = False
                    chkBxVACE8.Enabled = False
                    chkBxVACE9.Enabled = False
                End If


                ' For c+, cr, d+ and dr, the filter default is 4 instead of 5. The text is set
                ' twice, so TextChanged fires twice.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    txtBxVACFiltro.Text = 4
                    cmbBxVACTon.Enabled = False
                    cmbBxVACToff.Enabled = False
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' The selected index is copied as-is into ModoISA, so -1 would be stored if nothing were
    ''' selected. ME3011b uses vetLabelsAn(6) to find the point; other models use vetLabelsAn(5).
    ''' </summary>
    Private Sub cmbBxVACModoISA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBxVACModoISA.SelectedIndexChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).ModoISA = cmbBxVACModoISA.SelectedIndex
                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).ModoISA = cmbBxVACModoISA.SelectedIndex
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the mode handler, storing the activity index.
    ''' </summary>
    Private Sub cmbBxVACAtividade_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBxVACAtividade.SelectedIndexChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Atividade = cmbBxVACAtividade.SelectedIndex
                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Atividade = cmbBxVACAtividade.SelectedIndex
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern again, storing the internal siren index.
    ''' </summary>
    Private Sub cmbBxVACSireneInterna_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBxVACSireneInterna.SelectedIndexChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).SireneInterna = cmbBxVACSireneInterna.SelectedIndex
                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).SireneInterna = cmbBxVACSireneInterna.SelectedIndex
                End If
            End If
        End If
    End Sub

    Private Sub txtBxVACFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtBxVACFiltro.TextChanged
        If carregadoForm Then
            ' Empty text is skipped, so clearing the box before typing a new value does not
            ' overwrite Filtro. Apart from that, the raw text is assigned with no numeric or range
            ' check here.
            If txtBxVACFiltro.Text <> "" Then
                If chkBxVACJanelaTeclado.Checked Then
                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Filtro = txtBxVACFiltro.Text
                    Else
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Filtro = txtBxVACFiltro.Text

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In Visual Basic, CInt(True) is -1, so Math.Abs turns a checked box into 1 and an unchecked
    ''' one into 0.
    ''' </summary>
    Private Sub chkBxVACRCX4_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxVACRCX4.CheckedChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX4 = Math.Abs(CInt(chkBxVACRCX4.Checked))
                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX4 = Math.Abs(CInt(chkBxVACRCX4.Checked))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same conversion as RCX4, written to RCX5.
    ''' </summary>
    Private Sub chkBxVACRCX5_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxVACRCX5.CheckedChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX5 = Math.Abs(CInt(chkBxVACRCX5.Checked))
                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX5 = Math.Abs(CInt(chkBxVACRCX5.Checked))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same conversion, written to RCX6.
    ''' </summary>
    Private Sub chkBxVACRCX6_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxVACRCX6.CheckedChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX6 = Math.Abs(CInt(chkBxVACRCX6.Checked))
                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX6 = Math.Abs(CInt(chkBxVACRCX6.Checked))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' E1–E9 are written only for ME3011cr and ME3011dr, and only to the point found through
    ''' vetLabelsAn(5). For other models, toggling these boxes stores nothing.
    ''' </summary>
    Private Sub chkBxVACE1_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxVACE1.CheckedChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E1 = Math.Abs(CInt(chkBxVACE1.Checked))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as E1, stored in E2.
    ''' </summary>
    Private Sub chkBxVACE2_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxVACE2.CheckedChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E2 = Math.Abs(CInt(chkBxVACE2.Checked))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as E1, stored in E3.
    ''' </summary>
    Private Sub chkBxVACE3_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxVACE3.CheckedChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E3 = Math.Abs(CInt(chkBxVACE3.Checked))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as E1, stored in E4.
    ''' </summary>
    Private Sub chkBxVACE4_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxVACE4.CheckedChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E4 = Math.Abs(CInt(chkBxVACE4.Checked))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as E1, stored in E5.
    ''' </summary>
    Private Sub chkBxVACE5_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxVACE5.CheckedChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E5 = Math.Abs(CInt(chkBxVACE5.Checked))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as E1, stored in E6.
    ''' </summary>
    Private Sub chkBxVACE6_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxVACE6.CheckedChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E6 = Math.Abs(CInt(chkBxVACE6.Checked))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as E1, stored in E7.
    ''' </summary>
    Private Sub chkBxVACE7_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxVACE7.CheckedChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E7 = Math.Abs(CInt(chkBxVACE7.Checked))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as E1, stored in E8.
    ''' </summary>
    Private Sub chkBxVACE8_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxVACE8.CheckedChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E8 = Math.Abs(CInt(chkBxVACE8.Checked))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as E1, stored in E9. Example: checking the box gives Math.Abs(CInt(True)) =
    ''' Math.Abs(-1) = 1.
    ''' </summary>
    Private Sub chkBxVACE9_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxVACE9.CheckedChanged
        If carregadoForm Then
            If chkBxVACJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).E9 = Math.Abs(CInt(chkBxVACE9.Checked))
                End If
            End If
        End If
    End Sub


End Class
