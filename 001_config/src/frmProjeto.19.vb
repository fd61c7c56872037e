' Validates and normalises the filter entries (VDC, VAC, power) on the project form, and limits
' the RS485 delay box to digits. Each handler reads the model of the current annunciator from
' [Global].vetAnunciadoresAberto at index [Global].intAnunciadorAtual and chooses its rule from
' that model. The four ME3011 models take even integers from 2 to 510, and any other model takes
' multiples of 2.5 up to 600. KeyUp fills in defaults while the user types, and Leave applies the
' full clamp when focus moves away.
Imports ExistUserData
Imports System.Runtime.InteropServices
Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

#Region " Definição Filtro FAC/FDC/Pot"

    Private Sub txtBxVDCFiltro_txtBxVACFiltro_txtBxPtFiltro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBxVDCFiltro.Leave, _
                                                                                                                             txtBxVACFiltro.Leave, _
                                                                                                                             txtBxPtFiltro.Leave
        ' One handler serves all three filter boxes, so the box being edited is taken from sender.
        Dim vtxtBxAtu As TextBox = CType(sender, TextBox)

        ' These four model strings select the even-integer range, and any other model falls to the
        ' 2.5-step branch.
        If [Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).Modelo = "ME3011c+" Or _
            [Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).Modelo = "ME3011cr" Or _
            [Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).Modelo = "ME3011d+" Or _
            [Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).Modelo = "ME3011dr" Then
            Try
                ' OrElse stops at an empty box, so CDbl is not reached and the box gets "2".
                If vtxtBxAtu.Text = "" OrElse CDbl(vtxtBxAtu.Text) < 2 Then vtxtBxAtu.Text = "2"

                    ' CInt rounds to the nearest integer rather than truncating, so 3.6 becomes 4
                    ' before the odd check.
                    vtxtBxAtu.Text = CInt(vtxtBxAtu.Text)


                ' An odd value steps down to the even number below it, e.g. 7 becomes 6. The next
                ' two checks keep the result within 2..510, e.g. 999 becomes 998 and then 510.
                If (CDbl(vtxtBxAtu.Text) Mod 2) = 1 Then vtxtBxAtu.Text = CDbl(vtxtBxAtu.Text) - 1
                If CDbl(vtxtBxAtu.Text) = 0 Then vtxtBxAtu.Text = "2"
                If CDbl(vtxtBxAtu.Text) > 510 Then vtxtBxAtu.Text = "510"

            Catch ex As Exception
                ' Text that CDbl or CInt cannot parse throws and lands here, so the box is reset
                ' to the minimum.
                vtxtBxAtu.Text = "2"
            End Try
        Else
            Try
                If vtxtBxAtu.Text = "" Then vtxtBxAtu.Text = "2,5"

                ' Rounds down to a multiple of 2.5: 7 gives Floor(2.8)*2.5 = 5, and 1 gives 0,
                ' which the check below turns into "2,5". CDbl reads "2,5" as 2.5 only under a
                ' culture that uses a decimal comma.
                vtxtBxAtu.Text = Math.Floor(CDbl(vtxtBxAtu.Text) / 2.5) * 2.5
                If CDbl(vtxtBxAtu.Text) > 600 Then vtxtBxAtu.Text = "600"
                If CDbl(vtxtBxAtu.Text) <= 0 Then vtxtBxAtu.Text = "2,5"

            Catch ex As Exception
                ' Non-numeric text resets the box to the smallest step.
                vtxtBxAtu.Text = "2,5"
            End Try
        End If


    End Sub

    Private Sub txtbxVDCFiltro_txtBxVacFiltro_txtBxPtFiltro_KeyUp(ByVal sender As Object, _
                                                               ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBxVDCFiltro.KeyUp, _
                                                                                                              txtBxVACFiltro.KeyUp, _
                                                                                                              txtBxPtFiltro.KeyUp
        Dim vtxtBxAtu As TextBox = CType(sender, TextBox)

        If [Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).Modelo = "ME3011c+" Or _
            [Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).Modelo = "ME3011cr" Or _
            [Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).Modelo = "ME3011d+" Or _
            [Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).Modelo = "ME3011dr" Then
            Try
                ' While typing, a parsed value below 1 is replaced at once. Empty text is left
                ' alone so the user can clear the box, and Leave supplies "2" afterwards.
                If vtxtBxAtu.Text <> "" AndAlso CDbl(vtxtBxAtu.Text) < 1 Then vtxtBxAtu.Text = "2"

            Catch ex As Exception
                If vtxtBxAtu.Text = "" Then vtxtBxAtu.Text = "4"
            End Try
        Else
            Try
                ' In this branch an emptied box is refilled on every key release, so clearing it
                ' leaves "2,5".
                If vtxtBxAtu.Text = "" Then vtxtBxAtu.Text = "2,5"

            Catch ex As Exception
                If vtxtBxAtu.Text = "" Then vtxtBxAtu.Text = "2,5"
            End Try
        End If


    End Sub
#End Region

    ' #########################################
    '     SESSÃO: Log de Eventos
    ' #########################################
#Region " Log de Eventos "
    ' #########################################
    '     VERIFICAR Se só números em TEXTBOX
    ' #########################################
    Private Sub txtBxDelay485_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBxDelay485.KeyPress

        Try

            ' Only digits and backspace (code 8) get through, because setting Handled drops any
            ' other character before it reaches the box.
            If Not (Char.IsDigit(e.KeyChar) OrElse Asc(e.KeyChar) = 8) Then e.Handled = True

        Catch ex As Exception

            Dim vtxtBxAtu As TextBox = CType(sender, TextBox)

            ' The fallback uses the same model split as the filter handlers to pick the default.
            If [Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).Modelo = "ME3011c+" Or _
                [Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).Modelo = "ME3011cr" Or _
                [Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).Modelo = "ME3011d+" Or _
                [Global].vetAnunciadoresAberto([Global].intAnunciadorAtual).Modelo = "ME3011dr" Then
                If vtxtBxAtu.Text = "" Then vtxtBxAtu.Text = "2"
            Else
                If vtxtBxAtu.Text = "" Then vtxtBxAtu.Text = "2,5"
            End If

        End Try


    End Sub

#End Region

End Class
