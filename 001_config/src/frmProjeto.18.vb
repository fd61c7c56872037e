' Event handlers of the project form that copy the user's settings for the selected point of the
' open annunciator into PontosAberto and keep the time text boxes within valid values. Every
' handler reads shared form state: carregadoForm, intAnunciadorAtual, vetAnunciadoresAberto and
' the TabIndex of an entry in vetLabelsAn, which serves as the point's column in PontosAberto. The
' CheckedChanged and Ton handlers write nothing while carregadoForm is False.
' chkBxVDCJanelaTeclado acts as a master switch: when checked, the VDC controls' values are stored
' in the point; when cleared, fixed defaults replace them. String comparisons on Modelo decide
' which point column and which fields apply, and the time boxes are filtered per key and then
' rounded and clamped on Leave.
Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

#Region "Declaration of Public and Private variables"

#End Region

#Region "Events"
#Region "1. Interação com o usuário"
    ''' <summary>
    ''' Stores input flag E4 only for models "ME3011cr" and "ME3011dr" and only while the master
    ''' checkbox is checked, so a cleared master keeps the zeros written by
    ''' chkBxVDCJanelaTeclado_CheckedChanged. CInt(True) is -1 in VB, so Math.Abs turns True into 1
    ''' and False into 0.
    ''' </summary>
    Private Sub chkBxVDCE4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCE4.CheckedChanged
        If carregadoForm Then
            If chkBxVDCJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E4 = Math.Abs(CInt(chkBxVDCE4.Checked))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same gating and 0/1 conversion as the E4 handler, for flag E5 on the point at
    ''' vetLabelsAn(6).
    ''' </summary>
    Private Sub chkBxVDCE5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCE5.CheckedChanged
        If carregadoForm Then
            If chkBxVDCJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E5 = Math.Abs(CInt(chkBxVDCE5.Checked))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the E4 handler, for flag E6.
    ''' </summary>
    Private Sub chkBxVDCE6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCE6.CheckedChanged
        If carregadoForm Then
            If chkBxVDCJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E6 = Math.Abs(CInt(chkBxVDCE6.Checked))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the E4 handler, for flag E7.
    ''' </summary>
    Private Sub chkBxVDCE7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCE7.CheckedChanged
        If carregadoForm Then
            If chkBxVDCJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E7 = Math.Abs(CInt(chkBxVDCE7.Checked))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the E4 handler, for flag E8.
    ''' </summary>
    Private Sub chkBxVDCE8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCE8.CheckedChanged
        If carregadoForm Then
            If chkBxVDCJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E8 = Math.Abs(CInt(chkBxVDCE8.Checked))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the E4 handler, for flag E9. There are no handlers for E1 to E3 here; those flags
    ''' are written only by the master checkbox handler below.
    ''' </summary>
    Private Sub chkBxVDCE9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCE9.CheckedChanged
        If carregadoForm Then
            If chkBxVDCJanelaTeclado.Checked Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E9 = Math.Abs(CInt(chkBxVDCE9.Checked))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Master switch for the VDC settings of the selected point. Model "ME3011b" stores into the
    ''' column given by vetLabelsAn(5), and every other model stores into vetLabelsAn(6). Checking
    ''' copies the current control values, and clearing writes a fixed set of defaults, so the
    ''' stored record always matches one of these two states.
    ''' </summary>
    Private Sub chkBxVDCJanelaTeclado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBxVDCJanelaTeclado.CheckedChanged
        Dim Prescaler As Integer
        Dim Toff, Ton As Integer

        If carregadoForm Then
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                If chkBxVDCJanelaTeclado.Checked Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).ModoISA = cmbBxVDCModoISA.SelectedIndex
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Atividade = cmbBxVDCAtividade.SelectedIndex
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).SireneInterna = cmbBxVDCSireneInterna.SelectedIndex
                    ' CDbl reads txtBxVDCFiltro under the current culture. The text must parse as
                    ' a number, because this handler has no Try block.
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Filtro = CDbl(txtBxVDCFiltro.Text)
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX4 = Math.Abs(CInt(chkBxVDCRCX4.Checked))

                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX5 = Math.Abs(CInt(chkBxVDCRCX5.Checked))

                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX6 = Math.Abs(CInt(chkBxVDCRCX6.Checked))
                Else
                    ' Defaults written when the master checkbox is cleared: ModoISA 4, Atividade
                    ' 0, SireneInterna 1, Filtro 5, RCX4 1, RCX5 0 and RCX6 0. The non-"ME3011b"
                    ' branch writes the same values.
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).ModoISA = 4
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Atividade = 0
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).SireneInterna = 1
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).Filtro = 5
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX4 = 1
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX5 = 0
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(5).TabIndex).RCX6 = 0
                End If
            Else
                If chkBxVDCJanelaTeclado.Checked Then
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).ModoISA = cmbBxVDCModoISA.SelectedIndex
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Atividade = cmbBxVDCAtividade.SelectedIndex
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).SireneInterna = cmbBxVDCSireneInterna.SelectedIndex
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Filtro = CDbl(txtBxVDCFiltro.Text)
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX4 = Math.Abs(CInt(chkBxVDCRCX4.Checked))

                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX5 = Math.Abs(CInt(chkBxVDCRCX5.Checked))

                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX6 = Math.Abs(CInt(chkBxVDCRCX6.Checked))

                    ' Only these four models carry timing fields, so Prescaler, Ton and Toff are
                    ' left untouched for the others.
                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then

                        ' The number is the text before the first space, for example "500 ms"
                        ' gives 500 and "2 s" gives 2. The text must contain a space, because
                        ' otherwise InStr returns 0 and Mid receives a length of -1.
                        Ton = CInt(Mid(cmbBxVDCTon.Text, 1, InStr(cmbBxVDCTon.Text, " ") - 1))
                        ' Only a space followed by "s" marks seconds, so "2 s" becomes 2000 while
                        ' "500 ms" stays 500.
                        If cmbBxVDCTon.Text.Contains(" s") Then
                            Ton = Ton * 1000
                        End If
                        Prescaler = fcObterPrescaler(Ton)
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Prescaler = Prescaler
                        ' Ton is stored in prescaler units. For example, if fcObterPrescaler(2000)
                        ' returned 8, Ton would be CInt(2000 / 8) = 250, and CInt rounds any
                        ' fractional quotient.
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Ton = CInt(Ton / Prescaler)

                        Toff = CInt(Mid(cmbBxVDCToff.Text, 1, InStr(cmbBxVDCToff.Text, " ") - 1))
                        If cmbBxVDCToff.Text.Contains(" s") Then
                            Toff = Toff * 1000
                        End If
                        ' Toff is divided by the prescaler chosen for Ton, so both times share the
                        ' same units in the record.
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Toff = CInt(Toff / Prescaler)

                    End If

                    '11-12-2012
                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                        ' Copies all nine input flags at once, including E1 to E3, which have no
                        ' handler of their own above.
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E1 = Math.Abs(CInt(chkBxVDCE1.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E2 = Math.Abs(CInt(chkBxVDCE2.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E3 = Math.Abs(CInt(chkBxVDCE3.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E4 = Math.Abs(CInt(chkBxVDCE4.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E5 = Math.Abs(CInt(chkBxVDCE5.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E6 = Math.Abs(CInt(chkBxVDCE6.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E7 = Math.Abs(CInt(chkBxVDCE7.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E8 = Math.Abs(CInt(chkBxVDCE8.Checked))
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E9 = Math.Abs(CInt(chkBxVDCE9.Checked))
                    End If

                Else
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).ModoISA = 4
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Atividade = 0
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).SireneInterna = 1
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Filtro = 5
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX4 = 1
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX5 = 0
                    PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).RCX6 = 0

                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                        ' Timing defaults for the four timed models when the master checkbox is
                        ' cleared: Prescaler 1, Ton 2 and Toff 2.
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Prescaler = 1
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Ton = 2
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Toff = 2

                    End If

                    '11-12-2012
                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                        ' Clears every input flag, so re-checking the master checkbox is what
                        ' restores them from the checkboxes.
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E1 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E2 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E3 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E4 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E5 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E6 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E7 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E8 = 0
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).E9 = 0
                    End If

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the prescaler whenever the Ton choice changes, even if the master checkbox is
    ''' cleared, because CalculateVDCToffValues needs it. Values are stored in the point only while
    ''' the master checkbox is checked.
    ''' </summary>
    Private Sub cmbBxVDCTon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBxVDCTon.SelectedIndexChanged
        Dim Prescaler, Toff, Ton As Integer
        Try
            If carregadoForm Then
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    Ton = CInt(Mid(cmbBxVDCTon.Text, 1, InStr(cmbBxVDCTon.Text, " ") - 1))
                    If cmbBxVDCTon.Text.Contains(" s") Then
                        Ton = Ton * 1000
                    End If
                    Prescaler = fcObterPrescaler(Ton)

                    If chkBxVDCJanelaTeclado.Checked Then
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Prescaler = Prescaler
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Ton = CInt(Ton / Prescaler)
                    End If

                    ' The Toff text is read only after this call, so the stored Toff reflects
                    ' whatever the call leaves in cmbBxVDCToff.
                    CalculateVDCToffValues(Prescaler)

                    ' Parsed the same way as Ton, with the text before the first space and
                    ' multiplied by 1000 when " s" is present.
                    Toff = CInt(Mid(cmbBxVDCToff.Text, 1, InStr(cmbBxVDCToff.Text, " ") - 1))
                    If cmbBxVDCToff.Text.Contains(" s") Then
                        Toff = Toff * 1000
                    End If

                    If chkBxVDCJanelaTeclado.Checked Then
                        PontosAberto(intAnunciadorAtual, vetLabelsAn(6).TabIndex).Toff = CInt(Toff / Prescaler)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure in this handler, such as text without a space, is shown to the user and
            ' then appended to error.log.
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            ' The StreamWriter appends (True) in Unicode encoding, and each entry is a timestamp
            ' followed by ex.ToString.
            Dim sw As New IO.StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding())
            sw.WriteLine(Now() & "  -  " & ex.ToString)
            sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Normalizes the QS and QL time boxes when focus leaves them, using a different grid for each
    ''' model family. This handler does not check carregadoForm.
    ''' </summary>
    Private Sub txtBxTempoQS_txtBxTempoQL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBxTempoQS.Leave, txtBxTempoQL.Leave
        Dim txtBx As TextBox
        Dim TempoEEPROM As Integer
        txtBx = DirectCast(sender, System.Windows.Forms.TextBox)

        If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
            Try
                ' For the four timed models, an empty value or one below 2 becomes the minimum of
                ' 2.
                If txtBx.Text = "" Or CDbl(txtBx.Text) < 2 Then
                    txtBx.Text = "2"
                End If

                ' CInt rounds the text to a whole number.
                txtBx.Text = CInt(txtBx.Text)

                ' After CInt the text holds a whole number, so this check finds odd values. For
                ' example, 5 becomes 4, and "7,6" rounds to 8 and stays 8.
                If CDbl(txtBx.Text) Mod 2 = 1 Then
                    txtBx.Text = CDbl(txtBx.Text) - 1
                End If

                If CDbl(txtBx.Text) = 0 Then
                    txtBx.Text = "2"
                End If

                ' The upper limit for these models is 510, which is even, so clamping keeps the
                ' even-number rule.
                TempoEEPROM = 510

                If CDbl(txtBx.Text) > TempoEEPROM Then
                    txtBx.Text = TempoEEPROM
                End If

            Catch ex As Exception
                ' Any parse failure resets the box to the minimum for this family.
                txtBx.Text = "2"
            End Try
        Else
            Try
                If txtBx.Text = "" Then
                    ' The other models use steps of 2.5, and the literal is written with a comma
                    ' as the decimal separator, matching the comma allowed by the KeyPress filter.
                    txtBx.Text = "2,5"
                End If

                ' Rounds down to a multiple of 2.5. For example, 7 gives Floor(2.8) = 2, which
                ' becomes 5, and 1 gives 0.
                txtBx.Text = Math.Floor((CDbl(txtBx.Text)) / 2.5) * 2.5

                ' A value rounded down to 0, such as 1, is raised to the minimum step of 2,5.
                If CDbl(txtBx.Text) = 0 Then
                    txtBx.Text = "2,5"
                End If

                ' The upper limit for these models is 638.
                TempoEEPROM = 638

                If CDbl(txtBx.Text) > TempoEEPROM Then
                    txtBx.Text = TempoEEPROM
                End If

            Catch ex As Exception
                txtBx.Text = "2,5"
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shared key filter for the time and filter boxes. It lets through digits, backspace (code 8)
    ''' and comma (code 44), and setting e.Handled to True discards every other key before it
    ''' reaches the text.
    ''' </summary>
    Private Sub txtBxTempoQS_txtBxTempoQL_txtBxVDCFiltro_txtBxVACFiltro_txtBxPtFiltro_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBxTempoQS.KeyPress, txtBxTempoQL.KeyPress, txtBxVDCFiltro.KeyPress, txtBxVACFiltro.KeyPress, txtBxPtFiltro.KeyPress
        Dim txtBx As TextBox
        Try
            If Not (Char.IsDigit(e.KeyChar) OrElse Asc(e.KeyChar) = 8 OrElse Asc(e.KeyChar) = 44) Then
                e.Handled = True
            End If
        Catch ex As Exception
            ' If the filter throws, an empty box is given the minimum of its model family: 2 for
            ' the four timed models and "2,5" for the others.
            txtBx = DirectCast(sender, System.Windows.Forms.TextBox)

            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                If txtBx.Text = "" Then
                    txtBx.Text = "2"
                End If
            Else
                If txtBx.Text = "" Then
                    txtBx.Text = "2,5"
                End If
            End If
        End Try
    End Sub

#End Region

#End Region
End Class
