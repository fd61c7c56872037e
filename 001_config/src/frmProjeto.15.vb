' Handles two jobs for the project form: balloon tooltips that appear when the mouse enters
' labels, text boxes, combo boxes and buttons, and CheckedChanged handlers that keep related check
' boxes and inputs consistent. Every tooltip handler chooses a title and a body from the shared
' text table vetTextosIdioma, passes the body through fcQuebraTexto, and hands both to
' fcNovoBalloonToolTip. Several choices depend on the Modelo of
' vetAnunciadoresAberto(intAnunciadorAtual), so that index must point at a valid entry whenever
' one of these handlers can run. The check box handlers change other check boxes, which raises
' those boxes' own handlers in turn.
Imports System.Runtime.InteropServices
Imports CustomPanelControl
Imports System.Data.SqlClient


Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

#Region "Handles"

#Region "Caixa de Diálogo Tooltip"
    ''' <summary>
    ''' Shared MouseEnter handler for the configuration labels. The label's own caption is the
    ''' default tooltip title, and only the TempoQL and TempoQS cases replace it with text-table
    ''' entries. Any label name that matches no case keeps the empty body.
    ''' </summary>
    Private Sub lblMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles lblTempoQL.MouseEnter, lblEndereco.MouseEnter, lblVelocidade.MouseEnter, _
    lblParidade.MouseEnter, lblBitsParada.MouseEnter, _
    lblVDCModoISA.MouseEnter, lblVDCAtividade.MouseEnter, lblVDCSireneInterna.MouseEnter, lblVDCFiltro.MouseEnter, _
    lblVACFiltro.MouseEnter, lblVACSireneInterna.MouseEnter, lblVACAtividade.MouseEnter, lblVACModoISA.MouseEnter, _
    lblPtFiltro.MouseEnter, lblPtSireneInterna.MouseEnter, lblPtAtividade.MouseEnter, lblPtModoISA.MouseEnter, _
    lblPtToff.MouseEnter, lblPtTon.MouseEnter, lblVACToff.MouseEnter, lblVACTon.MouseEnter

        ' Sender is cast straight to Label, so attaching this handler to any other control type
        ' would throw InvalidCastException.
        Dim Texto As String = CType(sender, Label).Text
        Dim Conteudo As String = String.Empty
        Dim Nome As String = CType(sender, Label).Name

        Select Case Nome
            Case "lblTempoQL"
                Texto = vetTextosIdioma(130)
                ' The model test uses Or rather than OrElse, so all four comparisons run each
                ' time. The four model strings tested here are the same group used in the Ton,
                ' Toff and Prescaler cases below.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    Conteudo = vetTextosIdioma(298)
                Else
                    Conteudo = vetTextosIdioma(224)
                End If
            Case "lblTempoQS"
                Texto = vetTextosIdioma(129)
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    Conteudo = vetTextosIdioma(297)
                Else
                    Conteudo = vetTextosIdioma(223)
                End If

            Case "lblEndereco"
                Conteudo = vetTextosIdioma(243)

            Case "lblBitsParada"
                Conteudo = vetTextosIdioma(246)

            Case "lblParidade"
                Conteudo = vetTextosIdioma(245)

            Case "lblVelocidade"
                Conteudo = vetTextosIdioma(244)

            Case "lblVDCModoISA", "lblVACModoISA", "lblPtModoISA"
                Conteudo = vetTextosIdioma(249)

            Case "lblVDCAtividade", "lblVACAtividade", "lblPtAtividade"
                Conteudo = vetTextosIdioma(250)

            Case "lblVDCSireneInterna", "lblVACSireneInterna", "lblPtSireneInterna"
                Conteudo = vetTextosIdioma(251)

            ' Only the first of the four model strings chooses entry 299 for filter labels here.
            ' The text box handler tests all four strings for the same entries.
            Case "lblVDCFiltro", "lblVACFiltro", "lblPtFiltro"
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Then
                    Conteudo = vetTextosIdioma(299)
                Else
                    Conteudo = vetTextosIdioma(252)
                End If

            ' For the Ton, Toff and Prescaler cases there is no Else branch. On any other model
            ' the body stays String.Empty, so the balloon shows the label caption with an empty
            ' wrapped body.
            Case "lblVDCTon", "lblVACTon", "lblPtTon"
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    Conteudo = vetTextosIdioma(295)
                End If
            Case "lblVDCToff", "lblVACToff", "lblPtToff"
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    Conteudo = vetTextosIdioma(296)
                End If
            Case "lblVDCPrescaler", "lblVACPrescaler", "lblPtPrescaler"
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    Conteudo = vetTextosIdioma(294)
                End If
        End Select

        ' The label itself is passed as the tooltip target, so the balloon is tied to the control
        ' the mouse entered.
        fcNovoBalloonToolTip(CType(sender, Label), Texto, fcQuebraTexto(Conteudo))
    End Sub

    ''' <summary>
    ''' The address spinner reuses body entry 243, the same text the lblEndereco label shows, under
    ''' its own title entry 180.
    ''' </summary>
    Private Sub nudMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles nUDEndereco.MouseEnter

        fcNovoBalloonToolTip(CType(sender, NumericUpDown), vetTextosIdioma(180), fcQuebraTexto(vetTextosIdioma(243)))

    End Sub

    ''' <summary>
    ''' MouseEnter handler for the text boxes. Unlike the label handler, the title always comes from
    ''' this code, and it stays String.Empty for any name that matches no case.
    ''' </summary>
    Private Sub txtBxMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtBxTempoQS.MouseEnter, txtBxTempoQL.MouseEnter, _
    txtBxVDCFiltro.MouseEnter, txtBxVACFiltro.MouseEnter, txtBxPtFiltro.MouseEnter

        Dim Conteudo As String = String.Empty
        Dim Texto As String = String.Empty
        Select Case CType(sender, TextBox).Name
            Case "txtBxPtFiltro", "txtBxVACFiltro", "txtBxVDCFiltro"
                Texto = vetTextosIdioma(156)
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    Conteudo = vetTextosIdioma(299)
                Else
                    Conteudo = vetTextosIdioma(252)
                End If

            Case "txtBxTempoQL"
                Texto = vetTextosIdioma(130)
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    Conteudo = vetTextosIdioma(298)
                Else
                    Conteudo = vetTextosIdioma(224)
                End If

            Case "txtBxTempoQS"
                Texto = vetTextosIdioma(129)
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    Conteudo = vetTextosIdioma(297)
                Else
                    Conteudo = vetTextosIdioma(223)
                End If

            ' The Ton and Toff titles are fixed literals, not text-table entries, so they do not
            ' change with the selected language.
            Case "txtBxVDCTon", "txtBxVACTon", "txtBxPtTon"
                Texto = "Ton"
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    Conteudo = vetTextosIdioma(295)
                End If
            Case "txtBxVDCToff", "txtBxVACToff", "txtBxPtToff"
                Texto = "Toff"
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    Conteudo = vetTextosIdioma(296)
                End If
            Case "txtBxVDCPrescaler", "txtBxVACPrescaler", "txtBxPtPrescaler"
                Texto = vetTextosIdioma(293)
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    Conteudo = vetTextosIdioma(294)
                End If
        End Select

        ' Texto and Conteudo start as String.Empty, so a name that matches no case still produces
        ' a call with both values empty.
        fcNovoBalloonToolTip(CType(sender, TextBox), Texto, fcQuebraTexto(Conteudo))

    End Sub

    ''' <summary>
    ''' MouseEnter handler for the combo boxes. Each case sets title and body together, with no
    ''' model test. The VDC, VAC and Pt variants of the same setting share one pair of entries.
    ''' </summary>
    Private Sub cmbBxMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmbBxVelocidade.MouseEnter, cmbBxParidade.MouseEnter, cmbBxBitsParada.MouseEnter, _
    cmbBxVDCModoISA.MouseEnter, cmbBxVDCAtividade.MouseEnter, cmbBxVDCSireneInterna.MouseEnter, _
    cmbBxPtModoISA.MouseEnter, cmbBxVACModoISA.MouseEnter, cmbBxPtAtividade.MouseEnter, _
    cmbBxVACAtividade.MouseEnter, cmbBxPtSireneInterna.MouseEnter, cmbBxVACSireneInterna.MouseEnter

        Dim Nome As String = CType(sender, ComboBox).Name
        Dim Texto As String = String.Empty
        Dim Conteudo As String = String.Empty

        Select Case Nome
            Case "cmbBxVelocidade"
                Texto = vetTextosIdioma(76)
                Conteudo = vetTextosIdioma(244)
            Case "cmbBxParidade"
                Texto = vetTextosIdioma(78)
                Conteudo = vetTextosIdioma(245)
            Case "cmbBxBitsParada"
                Texto = vetTextosIdioma(79)
                Conteudo = vetTextosIdioma(246)
            Case "cmbBxPtModoISA", "cmbBxVACModoISA", "cmbBxVDCModoISA"
                Texto = vetTextosIdioma(154)
                Conteudo = vetTextosIdioma(249)
            Case "cmbBxPtAtividade", "cmbBxVACAtividade", "cmbBxVDCAtividade"
                Texto = vetTextosIdioma(155)
                Conteudo = vetTextosIdioma(250)
            Case "cmbBxPtSireneInterna", "cmbBxVACSireneInterna", "cmbBxVDCSireneInterna"
                Texto = vetTextosIdioma(139)
                Conteudo = vetTextosIdioma(251)

        End Select

        fcNovoBalloonToolTip(CType(sender, ComboBox), Texto, fcQuebraTexto(Conteudo))

    End Sub

    ''' <summary>
    ''' The button handler passes the chosen text as the title and a single space as the body, so
    ''' the balloon shows only the title.
    ''' </summary>
    Private Sub btMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles btExportToXFDF.MouseEnter, btImportarExcel.MouseEnter
        Dim Conteudo As String = String.Empty

        Select Case CType(sender, Button).Name
            Case "btImportarExcel"
                Conteudo = vetTextosIdioma(276)
            Case "btExportToXFDF"
                Conteudo = vetTextosIdioma(290)
        End Select
        fcNovoBalloonToolTip(CType(sender, Button), Conteudo, " ")
    End Sub
#End Region

    ''' <summary>
    ''' Simultaneous mode can only be edited while automatic mode is checked. Unchecking automatic
    ''' disables it but keeps its Checked value.
    ''' </summary>
    Private Sub chkBxSLAutomatica_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBxSLAutomatica.CheckedChanged

        If chkBxSLAutomatica.Checked = True Then
            chkBxSLSimultanea.Enabled = True
        Else
            chkBxSLSimultanea.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' TesteLuminoso and TesteFuncional act as a mutually exclusive pair. Each handler sets the
    ''' other box to the opposite value. The chain stops because a WinForms CheckBox raises
    ''' CheckedChanged only when Checked actually changes.
    ''' </summary>
    Private Sub chkBxTesteLuminoso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBxTesteLuminoso.CheckedChanged

        ' Trace for a user checking the light test: Funcional is set to False, so its handler runs
        ' its Else branch and sets Luminoso to True. Luminoso is already True, so no further event
        ' fires, and LuminosoSonoro ends up enabled.
        If chkBxTesteLuminoso.Checked = True Then
            chkBxTesteFuncional.Checked = False
            chkBxTesteLuminosoSonoro.Enabled = True
        Else
            ' Unchecking the light test turns the functional test on. Disabling
            ' chkBxTesteLuminosoSonoro is left to the TesteFuncional handler.
            chkBxTesteFuncional.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' When Funcional becomes checked, the light-plus-sound option is disabled but its Checked
    ''' value is kept. This branch also runs indirectly when the light test is unchecked.
    ''' </summary>
    Private Sub chkBxTesteFuncional_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBxTesteFuncional.CheckedChanged

        If chkBxTesteFuncional.Checked = True Then
            chkBxTesteLuminoso.Checked = False
            chkBxTesteLuminosoSonoro.Enabled = False
        Else
            chkBxTesteLuminoso.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Checking remote sleep enables both sleep outputs and checks the sound output. That satisfies
    ''' the rule below that at least one output stays checked while remote sleep is on.
    ''' </summary>
    Private Sub chkBxSleepRemoto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBxSleepRemoto.CheckedChanged

        If chkBxSleepRemoto.Checked = True Then
            chkBxSleepLuminoso.Enabled = True
            chkBxSleepSonoro.Enabled = True
            chkBxSleepSonoro.Checked = True
        Else
            chkBxSleepLuminoso.Enabled = False
            chkBxSleepSonoro.Enabled = False
            chkBxSleepLuminoso.Checked = False
            chkBxSleepSonoro.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' While remote sleep is on, the sound output cannot be cleared if the light output is also
    ''' clear. The handler puts the check back, which raises this handler again with Checked True,
    ''' and that second call does nothing.
    ''' </summary>
    Private Sub chkBxSleepSonoro_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBxSleepSonoro.CheckedChanged

        If chkBxSleepSonoro.Checked = False And chkBxSleepRemoto.Checked = True Then
            If chkBxSleepLuminoso.Checked = False Then
                chkBxSleepSonoro.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' This is the same guard in mirror form. Between the two handlers, at least one of light and
    ''' sound stays checked whenever remote sleep is checked.
    ''' </summary>
    Private Sub chkBxSleepLuminoso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBxSleepLuminoso.CheckedChanged

        If chkBxSleepLuminoso.Checked = False And chkBxSleepRemoto.Checked = True Then
            If chkBxSleepSonoro.Checked = False Then
                chkBxSleepLuminoso.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' RTC sync is enabled only when RTC is checked and chkBxMestreSincLeds is not checked. If the
    ''' master box is checked, checking RTC leaves RTC sync's Enabled state as it was.
    ''' </summary>
    Private Sub chkBxRTC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBxRTC.CheckedChanged

        If chkBxRTC.Checked = True Then
            If chkBxMestreSincLeds.Checked = False Then
                chkBxRTCSinc.Enabled = True
            End If
        Else
            chkBxRTCSinc.Enabled = False
            chkBxRTCSinc.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' The RCX4, RCX5 and RCX6 handlers follow one pattern. The Q box enables its QLQS box, and it
    ''' enables its RE box only when the model is none of the five listed strings; that list is the
    ''' four-model group plus "ME3011e".
    ''' </summary>
    Private Sub chkBxRCX4Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxRCX4Q.CheckedChanged

        If chkBxRCX4Q.Checked = True Then
            chkBxRCX4QLQS.Enabled = True
            ' For the five excluded models this branch leaves RE's Enabled state unchanged rather
            ' than setting it to False.
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011c+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011cr" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011d+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011dr" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e" Then
                chkBxRCX4RE.Enabled = True
            End If
        Else
            ' Unchecking Q disables QLQS but keeps its Checked value. RE is both cleared and
            ' disabled.
            chkBxRCX4QLQS.Enabled = False
            chkBxRCX4RE.Checked = False
            chkBxRCX4RE.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Same rules as the RCX4 handler, applied to the RCX5 controls.
    ''' </summary>
    Private Sub chkBxRCX5Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxRCX5Q.CheckedChanged

        If chkBxRCX5Q.Checked = True Then
            chkBxRCX5QLQS.Enabled = True
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011c+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011cr" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011d+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011dr" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e" Then
                chkBxRCX5RE.Enabled = True
            End If
        Else
            chkBxRCX5QLQS.Enabled = False
            chkBxRCX5RE.Checked = False
            chkBxRCX5RE.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Same rules as the RCX4 handler, applied to the RCX6 controls.
    ''' </summary>
    Private Sub chkBxRCX6Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxRCX6Q.CheckedChanged

        If chkBxRCX6Q.Checked = True Then
            chkBxRCX6QLQS.Enabled = True
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011c+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011cr" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011d+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011dr" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e" Then
                chkBxRCX6RE.Enabled = True
            End If
        Else
            chkBxRCX6QLQS.Enabled = False
            chkBxRCX6RE.Checked = False
            chkBxRCX6RE.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The E1 to E9 handlers each tie their QLQS box's Enabled state to their Q box. No model test
    ''' is applied, and QLQS keeps its Checked value while disabled.
    ''' </summary>
    Private Sub chkBxE1Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxE1Q.CheckedChanged

        chkBxE1QLQS.Enabled = chkBxE1Q.Checked

    End Sub

    Private Sub chkBxE2Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxE2Q.CheckedChanged

        chkBxE2QLQS.Enabled = chkBxE2Q.Checked

    End Sub

    Private Sub chkBxE3Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxE3Q.CheckedChanged

        chkBxE3QLQS.Enabled = chkBxE3Q.Checked

    End Sub

    Private Sub chkBxE4Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxE4Q.CheckedChanged

        chkBxE4QLQS.Enabled = chkBxE4Q.Checked

    End Sub

    Private Sub chkBxE5Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxE5Q.CheckedChanged

        chkBxE5QLQS.Enabled = chkBxE5Q.Checked

    End Sub

    Private Sub chkBxE6Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxE6Q.CheckedChanged

        chkBxE6QLQS.Enabled = chkBxE6Q.Checked

    End Sub

    Private Sub chkBxE7Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxE7Q.CheckedChanged

        chkBxE7QLQS.Enabled = chkBxE7Q.Checked

    End Sub

    Private Sub chkBxE8Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxE8Q.CheckedChanged

        chkBxE8QLQS.Enabled = chkBxE8Q.Checked

    End Sub

    Private Sub chkBxE9Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxE9Q.CheckedChanged

        chkBxE9QLQS.Enabled = chkBxE9Q.Checked

    End Sub

    ''' <summary>
    ''' The five serial settings (address, speed, parity, stop bits and RS-485 delay) can only be
    ''' edited while Modbus is checked.
    ''' </summary>
    Private Sub chkBxModbus_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBxModbus.CheckedChanged

        If chkBxModbus.Checked = True Then
            nUDEndereco.Enabled = True
            cmbBxVelocidade.Enabled = True
            cmbBxParidade.Enabled = True
            cmbBxBitsParada.Enabled = True
            txtBxDelay485.Enabled = True
        Else
            nUDEndereco.Enabled = False
            cmbBxVelocidade.Enabled = False
            cmbBxParidade.Enabled = False
            cmbBxBitsParada.Enabled = False
            txtBxDelay485.Enabled = False
        End If

    End Sub

#End Region

End Class
