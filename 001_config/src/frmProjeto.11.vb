' Turns the project form's check boxes, combo boxes and text boxes into byte values and writes
' them to the open annunciator, one address per EnviaDados.fcEnviarDadosConfig call. Each byte is
' built by adding a power of two for each ticked option, and the Modelo string of
' vetAnunciadoresAberto(intAnunciadorAtual) decides which options and addresses take part.
' fcEnviarConfiguracaoGeral covers general, input and timing options, and fcEnviarAlimentacao
' covers the VAC and VDC supply inputs; both write address 15 from the same controls. Two
' addresses are read-modify-written by sending an "l" call first and reusing bits from
' EnviaDados.BytesRx(1). Both methods stop at the first failed send and return False.
Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the general configuration in a fixed order of addresses and returns True only when
    ''' every send succeeds. Writes made before a failure or exception are not undone, so a False
    ''' result can leave the device with only the earlier addresses updated.
    ''' </summary>
    Public Function fcEnviarConfiguracaoGeral() As Boolean

        Dim intTemp As Integer
        Dim intByteDados As Integer

        Try
            ' intByteDados is reset to 0 before each new byte. Adding bit weights with += acts as
            ' a bitwise OR here only because each weight is added at most once per byte.
            intByteDados = 0

            ' Envio a Quantidade de Fontes de Alimentação para o Anunciador
            If UsuarioAtual.EditarFormacao = 1 Then
                ' Only users whose EditarFormacao is 1 send QtdePontos to address 2; for other
                ' users this write is skipped and the rest of the configuration is still sent.
                If Not EnviaDados.fcEnviarDadosConfig("e", 2, 0, vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos) Then
                    Return False
                End If

            End If

            ' Envio a configuração E3 do ME3011
            If Not (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e") Then

                ' For every model other than ME3011e, bits 8, 32, 64 and 128 of address 3 come
                ' from these boxes; on ME3011e they stay 0.
                If chkBxSleepLuminoso.Checked Then
                    intByteDados += 8
                End If
                If chkBxRTCSinc.Checked Then
                    intByteDados += 32
                End If
                If chkBxSleepSonoro.Checked Then
                    intByteDados += 64
                End If
                If chkBxEntradaLogica.Checked Then
                    intByteDados += 128
                End If

            End If

            ' Bits 1, 2, 4 and 16 of address 3 are set for every model. Example: SLAutomatica and
            ' TesteFuncional ticked on an ME3011e give 1 + 4 = 5.
            If chkBxSLAutomatica.Checked Then
                intByteDados += 1
            End If
            If chkBxSLSimultanea.Checked Then
                intByteDados += 2
            End If
            If chkBxTesteFuncional.Checked Then
                intByteDados += 4
            End If
            If chkBxTesteLuminosoSonoro.Checked Then
                intByteDados += 16
            End If

            ' A failed send ends the method at once, so no later address is written.
            If Not EnviaDados.fcEnviarDadosConfig("e", 3, 0, intByteDados) Then
                Return False
            End If

            intByteDados = 0

            ' Envio a configuração E4 do ME3011
            If Not (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e") Then
                ' Address 15 on non-ME3011e models: VAC keyboard window = 1, VDC keyboard window =
                ' 2, keyboard config = 4, IRIGB = 16.
                If chkBxVACJanelaTeclado.Checked Then
                    intByteDados += 1
                End If
                If chkBxVDCJanelaTeclado.Checked Then
                    intByteDados += 2
                End If

                If chkBxConfigTeclado.Checked Then
                    intByteDados += 4
                End If
                If chkBxIRIGB.Checked Then
                    intByteDados += 16
                End If
                ' The RCX relay bits 32, 64 and 128 are added only for models outside c+, cr, d+
                ' and dr; on those four models the bits stay 0.
                If Not (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+") And _
                   Not (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr") And _
                   Not (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+") And _
                   Not (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr") Then
                    If chkBxRCX4RE.Checked Then
                        intByteDados += 32
                    End If
                    If chkBxRCX6RE.Checked Then
                        intByteDados += 64
                    End If
                    If chkBxRCX5RE.Checked Then
                        intByteDados += 128
                    End If
                End If


            End If

            ' MestreSincLeds (bit 8) sits outside the ME3011e test, but its model list leaves out
            ' ME3011e, so on ME3011e address 15 is always sent as 0.
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or _
               vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or _
               vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or _
               vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or _
               vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or _
               vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                If chkBxMestreSincLeds.Checked Then
                    intByteDados += 8
                End If
            End If

            ' Register 15 is also rebuilt in full by fcEnviarAlimentacao from the
            ' same check boxes, so whichever method runs last decides its value.
            If Not EnviaDados.fcEnviarDadosConfig("e", 15, 0, intByteDados) Then
                Return False
            End If

            intByteDados = 0


            ' Envio a configuração E7 do ME3011
            If Not (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e") Then
                ' Address 4 bits 2, 8 and 64 are used only on non-ME3011e models; bits 1, 4, 16,
                ' 32 and 128 apply to all. Example: SireneInterna and RCX4Q ticked give 1 + 32 =
                ' 33.
                If chkBxSleepRemoto.Checked Then
                    intByteDados += 2
                End If
                If chkBxRCX6Energ.Checked Then
                    intByteDados += 8
                End If
                If chkBxRCX6Q.Checked Then
                    intByteDados += 64
                End If
            End If

            If chkBxSireneInterna.Checked Then
                intByteDados += 1
            End If
            If chkBxRCX4Energ.Checked Then
                intByteDados += 4
            End If
            If chkBxRCX5Energ.Checked Then
                intByteDados += 16
            End If

            If chkBxRCX4Q.Checked Then
                intByteDados += 32
            End If
            If chkBxRCX5Q.Checked Then
                intByteDados += 128
            End If

            If Not EnviaDados.fcEnviarDadosConfig("e", 4, 0, intByteDados) Then
                Return False
            End If

            ' Only ME3011cr and ME3011dr have nine inputs E1 to E9. Each flag group is split over
            ' two addresses: E1 to E8 fill one byte and E9 goes alone into the next address,
            ' giving the pairs 58/59, 60/61 and 62/63.
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then

                ' Configuração das Entradas E1 a E9

                intByteDados = 0
                ' E1 through E8 map to weights 1, 2, 4 up to 128, so E3 and E8 ticked give 4 + 128
                ' = 132 for address 58.
                If chkBxE1Energ.Checked Then
                    intByteDados = intByteDados + 1
                End If
                If chkBxE2Energ.Checked Then
                    intByteDados = intByteDados + 2
                End If
                If chkBxE3Energ.Checked Then
                    intByteDados = intByteDados + 4
                End If
                If chkBxE4Energ.Checked Then
                    intByteDados = intByteDados + 8
                End If
                If chkBxE5Energ.Checked Then
                    intByteDados = intByteDados + 16
                End If
                If chkBxE6Energ.Checked Then
                    intByteDados = intByteDados + 32
                End If
                If chkBxE7Energ.Checked Then
                    intByteDados = intByteDados + 64
                End If
                If chkBxE8Energ.Checked Then
                    intByteDados = intByteDados + 128
                End If

                If Not EnviaDados.fcEnviarDadosConfig("e", 58, 0, intByteDados) Then
                    Return False
                End If

                ' E9 does not fit in the eight-bit byte, so address 59 gets only 0 or 1.
                intByteDados = 0
                If chkBxE9Energ.Checked Then
                    intByteDados += 1
                End If

                If Not EnviaDados.fcEnviarDadosConfig("e", 59, 0, intByteDados) Then
                    Return False
                End If

                intByteDados = 0
                ' Same E1 to E8 layout as above, for the Q flags, sent to address 60.
                If chkBxE1Q.Checked Then
                    intByteDados = intByteDados + 1
                End If
                If chkBxE2Q.Checked Then
                    intByteDados = intByteDados + 2
                End If
                If chkBxE3Q.Checked Then
                    intByteDados = intByteDados + 4
                End If
                If chkBxE4Q.Checked Then
                    intByteDados = intByteDados + 8
                End If
                If chkBxE5Q.Checked Then
                    intByteDados = intByteDados + 16
                End If
                If chkBxE6Q.Checked Then
                    intByteDados = intByteDados + 32
                End If
                If chkBxE7Q.Checked Then
                    intByteDados = intByteDados + 64
                End If
                If chkBxE8Q.Checked Then
                    intByteDados = intByteDados + 128
                End If

                If Not EnviaDados.fcEnviarDadosConfig("e", 60, 0, intByteDados) Then
                    Return False
                End If


                intByteDados = 0
                ' E9's Q flag goes alone to address 61 as 0 or 1.
                If chkBxE9Q.Checked Then
                    intByteDados += 1
                End If

                If Not EnviaDados.fcEnviarDadosConfig("e", 61, 0, intByteDados) Then
                    Return False
                End If

                intByteDados = 0
                ' Same layout for the QLQS flags, sent to address 62, with E9 following at address
                ' 63.
                If chkBxE1QLQS.Checked Then
                    intByteDados = intByteDados + 1
                End If
                If chkBxE2QLQS.Checked Then
                    intByteDados = intByteDados + 2
                End If
                If chkBxE3QLQS.Checked Then
                    intByteDados = intByteDados + 4
                End If
                If chkBxE4QLQS.Checked Then
                    intByteDados = intByteDados + 8
                End If
                If chkBxE5QLQS.Checked Then
                    intByteDados = intByteDados + 16
                End If
                If chkBxE6QLQS.Checked Then
                    intByteDados = intByteDados + 32
                End If
                If chkBxE7QLQS.Checked Then
                    intByteDados = intByteDados + 64
                End If
                If chkBxE8QLQS.Checked Then
                    intByteDados = intByteDados + 128
                End If

                If Not EnviaDados.fcEnviarDadosConfig("e", 62, 0, intByteDados) Then
                    Return False
                End If

                intByteDados = 0
                If chkBxE9QLQS.Checked Then
                    intByteDados += 1
                End If

                If Not EnviaDados.fcEnviarDadosConfig("e", 63, 0, intByteDados) Then
                    Return False
                End If

            End If


            ' Envio a configuração L1 do ME3011
            If Not EnviaDados.fcEnviarDadosConfig("l", 1, 0, 0) Then
                Return False
            End If

            ' Address 1 is rebuilt from the form except for bit 2, which is taken from the value
            ' EnviaDados.BytesRx(1) holds after the "l" call for address 1 just above.
            intByteDados = 0
            If Not (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e") Then
                If chkBxRTC.Checked Then
                    intByteDados += 1
                End If
                If chkBxRegistroEventos.Checked Then
                    intByteDados += 4
                End If
                If chkBxRCX6QLQS.Checked Then
                    intByteDados += 64
                End If
            End If

            ' And 2 isolates bit 2 of that byte; for example 7 gives 2 and sets the bit, while 5
            ' gives 0 and leaves it clear.
            If (EnviaDados.BytesRx(1) And 2) = 2 Then
                intByteDados += 2
            End If
            ' Alarm-acknowledge (8), RCX4 QLQS (32) and RCX5 QLQS (128) apply to every model; RTC
            ' (1), event log (4) and RCX6 QLQS (64) only outside ME3011e.
            If chkBxAlarmeQuitante.Checked Then
                intByteDados += 8
            End If

            If chkBxRCX4QLQS.Checked Then
                intByteDados += 32
            End If
            If chkBxRCX5QLQS.Checked Then
                intByteDados += 128
            End If

            If Not EnviaDados.fcEnviarDadosConfig("e", 1, 0, intByteDados) Then
                Return False
            End If


            ' Envia a configuração L194 do ME3011 

            If Not EnviaDados.fcEnviarDadosConfig("l", 194, 0, 0) Then
                Return False
            End If
            ' And &HF8 keeps bits 8 through 128 of BytesRx(1) after the "l" call for address 194
            ' and clears the low three, so only bits 1, 2 and 4 are replaced. Example: 45 masked
            ' gives 40.
            intByteDados = EnviaDados.BytesRx(1) And &HF8
            ' With the LED fault box unticked the low three bits stay 0. When ticked, the combo
            ' index sets exactly one: 0 gives 1, 1 gives 4, 2 gives 2; any other index, including
            ' -1 for no selection, sets none. Example: 40 from above with index 1 sends 44.
            If chkBxLedFalha.Checked Then
                Select Case cmbBxLedFalha.SelectedIndex
                    Case 0
                        intByteDados = intByteDados + 1
                    Case 1
                        intByteDados = intByteDados + 4
                    Case 2
                        intByteDados = intByteDados + 2
                End Select
            End If

            If Not EnviaDados.fcEnviarDadosConfig("e", 194, 0, intByteDados) Then
                Return False
            End If


            ' Times for addresses 5 and 7 are divided by 2 on c+, cr, d+ and dr and by 2.5 on
            ' other models. The text is converted to Double and the quotient to Integer, where
            ' halves round to even: 25 gives 12 on c+ and 10 elsewhere. Text that is not a number
            ' raises an exception handled by the Catch below.
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or _
               vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or _
               vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or _
               vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                ' Envia a configuração T1 do ME3011
                intByteDados = txtBxTempoQS.Text / 2
                If Not EnviaDados.fcEnviarDadosConfig("e", 5, 0, intByteDados) Then
                    Return False
                End If

                ' Envia a configuração T2 do ME3011
                intByteDados = txtBxTempoQL.Text / 2
                If Not EnviaDados.fcEnviarDadosConfig("e", 7, 0, intByteDados) Then
                    Return False
                End If
            Else
                ' Envia a configuração T1 do ME3011
                intByteDados = txtBxTempoQS.Text / 2.5
                If Not EnviaDados.fcEnviarDadosConfig("e", 5, 0, intByteDados) Then
                    Return False
                End If

                ' Envia a configuração T2 do ME3011
                intByteDados = txtBxTempoQL.Text / 2.5
                If Not EnviaDados.fcEnviarDadosConfig("e", 7, 0, intByteDados) Then
                    Return False
                End If
            End If

            Return True

        Catch ex As Exception
            ' Any exception shows its message, appends a timestamped line with the full exception
            ' text to error.log in g_DataFilesFolder (append mode, UTF-16 via UnicodeEncoding) and
            ' returns False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim s As New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, New System.Text.UnicodeEncoding)
            s.WriteLine(Now + "  -  " + ex.ToString) : s.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the VAC and VDC supply input settings: enable masks, per-input masks on cr and dr,
    ''' address 15, siren and ISA mode bytes, then filters and, on c+, cr, d+ and dr, on and off
    ''' times with a prescaler. For ME3011e nothing is sent and True is returned. Like the general
    ''' method, it stops at the first failed send.
    ''' </summary>
    Public Function fcEnviarAlimentacao() As Boolean
        Dim intByteDados As Integer
        Dim prescalerVAC As Integer
        Dim prescalerVDC As Integer

        Dim VACTon As Integer
        Dim VACToff As Integer
        Dim VDCTon As Integer
        Dim VDCToff As Integer

        Try

            If Not vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                ' Configuração das Entradas VAC do E1 a E9

                intByteDados = 0

                ' Address 193 for VAC: RCX4 = 1, RCX6 = 2, RCX5 = 4, E9 = 8 on cr and dr only, and
                ' 128 for the enable box. Example: RCX4, RCX5 and enable ticked give 1 + 4 + 128 =
                ' 133.
                If chkBxVACRCX4.Checked Then
                    intByteDados = intByteDados + 1
                End If
                If chkBxVACRCX6.Checked Then
                    intByteDados = intByteDados + 2
                End If
                If chkBxVACRCX5.Checked Then
                    intByteDados = intByteDados + 4
                End If

                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or _
                   vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    If chkBxVACE9.Checked Then
                        intByteDados += 8
                    End If
                End If

                If chkBxVACHabilitado.Checked Then
                    intByteDados += 128
                End If

                If Not EnviaDados.fcEnviarDadosConfig("e", 193, 0, intByteDados) Then
                    Return False
                End If

                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or _
                   vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    intByteDados = 0
                    ' On cr and dr, VAC inputs E1 to E8 each take one bit (E1 = 1 up to E8 = 128),
                    ' sent with "E" address 1; E9 is already carried as bit 8 of address 193.
                    If chkBxVACE1.Checked Then
                        intByteDados = intByteDados + 1
                    End If
                    If chkBxVACE2.Checked Then
                        intByteDados = intByteDados + 2
                    End If
                    If chkBxVACE3.Checked Then
                        intByteDados = intByteDados + 4
                    End If
                    If chkBxVACE4.Checked Then
                        intByteDados = intByteDados + 8
                    End If
                    If chkBxVACE5.Checked Then
                        intByteDados = intByteDados + 16
                    End If
                    If chkBxVACE6.Checked Then
                        intByteDados = intByteDados + 32
                    End If
                    If chkBxVACE7.Checked Then
                        intByteDados = intByteDados + 64
                    End If
                    If chkBxVACE8.Checked Then
                        intByteDados = intByteDados + 128
                    End If
                    If Not EnviaDados.fcEnviarDadosConfig("E", 1, 0, intByteDados) Then
                        Return False
                    End If
                End If

                ' Configuração das Entradas VDC do E1 a E9

                intByteDados = 0
                ' VDC mirrors the VAC layout: the mask goes to address 192 and the per-input E1 to
                ' E8 byte to "E" address 0.
                If chkBxVDCRCX4.Checked Then
                    intByteDados = intByteDados + 1
                End If
                If chkBxVDCRCX6.Checked Then
                    intByteDados = intByteDados + 2
                End If
                If chkBxVDCRCX5.Checked Then
                    intByteDados = intByteDados + 4
                End If

                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or _
                   vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    If chkBxVDCE9.Checked Then
                        intByteDados += 8
                    End If
                End If

                If chkBxVDCHabilitado.Checked Then
                    intByteDados += 128
                End If

                If Not EnviaDados.fcEnviarDadosConfig("e", 192, 0, intByteDados) Then
                    Return False
                End If

                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or _
                   vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    intByteDados = 0
                    If chkBxVDCE1.Checked Then
                        intByteDados = intByteDados + 1
                    End If
                    If chkBxVDCE2.Checked Then
                        intByteDados = intByteDados + 2
                    End If
                    If chkBxVDCE3.Checked Then
                        intByteDados = intByteDados + 4
                    End If
                    If chkBxVDCE4.Checked Then
                        intByteDados = intByteDados + 8
                    End If
                    If chkBxVDCE5.Checked Then
                        intByteDados = intByteDados + 16
                    End If
                    If chkBxVDCE6.Checked Then
                        intByteDados = intByteDados + 32
                    End If
                    If chkBxVDCE7.Checked Then
                        intByteDados = intByteDados + 64
                    End If
                    If chkBxVDCE8.Checked Then
                        intByteDados = intByteDados + 128
                    End If
                    If Not EnviaDados.fcEnviarDadosConfig("E", 0, 0, intByteDados) Then
                        Return False
                    End If
                End If


                ' Inside this non-ME3011e branch the bit rules match those of
                ' fcEnviarConfiguracaoGeral for address 15, so the same controls produce the same
                ' byte.
                intByteDados = 0
                If chkBxVACJanelaTeclado.Checked Then
                    intByteDados = intByteDados + 1
                End If
                If chkBxVDCJanelaTeclado.Checked Then
                    intByteDados = intByteDados + 2
                End If

                If chkBxConfigTeclado.Checked Then
                    intByteDados += 4
                End If

                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or _
                   vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or _
                   vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or _
                   vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or _
                   vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or _
                   vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    If chkBxMestreSincLeds.Checked Then
                        intByteDados += 8
                    End If
                End If

                If chkBxIRIGB.Checked Then
                    intByteDados += 16
                End If
                If Not (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+") And _
                   Not (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr") And _
                   Not (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+") And _
                   Not (vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr") Then
                    If chkBxRCX4RE.Checked Then
                        intByteDados += 32
                    End If
                    If chkBxRCX6RE.Checked Then
                        intByteDados += 64
                    End If
                    If chkBxRCX5RE.Checked Then
                        intByteDados += 128
                    End If
                End If

                If Not EnviaDados.fcEnviarDadosConfig("e", 15, 0, intByteDados) Then
                    Return False
                End If

                intByteDados = 0
                ' SelectedIndex - 1 means index 0, and no selection (-1), add nothing; index 1
                ' gives 4, 2 gives 5, 3 gives 7, and higher indexes add nothing. These values use
                ' only the low three bits.
                Select Case cmbBxVACSireneInterna.SelectedIndex - 1
                    Case 0
                        intByteDados = intByteDados + 4
                    Case 1
                        intByteDados = intByteDados + 5
                    Case 2
                        intByteDados = intByteDados + 7
                End Select

                ' Activity index 0 sets bit 8; any other index, or no selection, leaves it clear.
                If cmbBxVACAtividade.SelectedIndex = 0 Then

                    intByteDados = intByteDados + 8
                End If

                ' ISA mode index k from 0 to 6 adds (k + 1) × 16, a three-bit value in bits 16 to
                ' 64; index 2 adds 48 and any other index adds nothing. Full example: siren index
                ' 2 (5), activity index 0 (8) and ISA index 3 (64) send 77 to address 65.
                Select Case cmbBxVACModoISA.SelectedIndex
                    Case 0
                        intByteDados = intByteDados + 16
                    Case 1
                        intByteDados = intByteDados + 32
                    Case 2
                        intByteDados = intByteDados + 32 + 16
                    Case 3
                        intByteDados = intByteDados + 64
                    Case 4
                        intByteDados = intByteDados + 64 + 16
                    Case 5
                        intByteDados = intByteDados + 64 + 32
                    Case 6
                        intByteDados = intByteDados + 64 + 32 + 16
                End Select

                If Not EnviaDados.fcEnviarDadosConfig("e", 65, 0, intByteDados) Then
                    Return False
                End If

                intByteDados = 0
                ' The VDC siren, activity and ISA mode boxes follow the same rules as the VAC
                ' ones, and the result goes to address 64.
                Select Case cmbBxVDCSireneInterna.SelectedIndex - 1
                    Case 0
                        intByteDados = intByteDados + 4
                    Case 1
                        intByteDados = intByteDados + 5
                    Case 2
                        intByteDados = intByteDados + 7
                End Select

                If cmbBxVDCAtividade.SelectedIndex = 0 Then
                    intByteDados = intByteDados + 8
                End If

                Select Case cmbBxVDCModoISA.SelectedIndex
                    Case 0
                        intByteDados = intByteDados + 16
                    Case 1
                        intByteDados = intByteDados + 32
                    Case 2
                        intByteDados = intByteDados + 32 + 16
                    Case 3
                        intByteDados = intByteDados + 64
                    Case 4
                        intByteDados = intByteDados + 64 + 16
                    Case 5
                        intByteDados = intByteDados + 64 + 32
                    Case 6
                        intByteDados = intByteDados + 64 + 32 + 16
                End Select

                If Not EnviaDados.fcEnviarDadosConfig("e", 64, 0, intByteDados) Then
                    Return False
                End If

                ' On c+, cr, d+ and dr the filters are divided by 2 and on/off times with a
                ' prescaler follow. Other models only send the filters, divided by 2.5, and skip
                ' the timing and prescaler addresses.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or _
                   vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or _
                   vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or _
                   vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then

                    'Filtro VAC
                    intByteDados = txtBxVACFiltro.Text / 2
                    ' Example: filter 15 gives 7.5, which rounds to 8 on assignment to Integer.
                    If Not EnviaDados.fcEnviarDadosConfig("e", 129, 0, intByteDados) Then
                        Return False
                    End If

                    'Filtro VDC
                    intByteDados = txtBxVDCFiltro.Text / 2
                    If Not EnviaDados.fcEnviarDadosConfig("e", 128, 0, intByteDados) Then
                        Return False
                    End If

                    'Ton VAC
                    Dim Ton As Integer = CInt(Mid(cmbBxVACTon.Text, 1, InStr(cmbBxVACTon.Text, " ") - 1))
                    ' Ton is the number before the first space in the combo text. Text containing
                    ' " s" is scaled by 1000, so "2 s" becomes 2000 while "500 ms" stays 500. Text
                    ' without a space makes InStr return 0 and Mid get length -1, which raises an
                    ' exception handled by Catch.
                    If cmbBxVACTon.Text.Contains(" s") Then Ton *= 1000
                    ' The prescaler is chosen from Ton alone and reused for Toff, so both times
                    ' are divided by the same factor. It is then written after them to "E" address
                    ' 193.
                    prescalerVAC = fcObterPrescaler(Ton)
                    ' Ton / prescaler / 2 is computed as Double and rounded on assignment; for
                    ' example Ton 1000 with a prescaler of 4 gives 125.
                    intByteDados = Ton / prescalerVAC / 2
                    If Not EnviaDados.fcEnviarDadosConfig("E", 65, 0, intByteDados) Then
                        Return False
                    End If

                    'Toff VAC
                    Dim Toff As Integer = CInt(Mid(cmbBxVACToff.Text, 1, InStr(cmbBxVACToff.Text, " ") - 1))
                    If cmbBxVACToff.Text.Contains(" s") Then Toff *= 1000
                    ' Toff is parsed the same way as Ton but divided by prescalerVAC, not by a
                    ' prescaler of its own.
                    intByteDados = Toff / prescalerVAC / 2
                    If Not EnviaDados.fcEnviarDadosConfig("E", 129, 0, intByteDados) Then
                        Return False
                    End If

                    'Prescaler VAC
                    intByteDados = prescalerVAC
                    If Not EnviaDados.fcEnviarDadosConfig("E", 193, 0, intByteDados) Then
                        Return False
                    End If


                    'Ton VDC
                    Dim Ton1 As Integer = CInt(Mid(cmbBxVDCTon.Text, 1, InStr(cmbBxVDCTon.Text, " ") - 1))
                    If cmbBxVDCTon.Text.Contains(" s") Then Ton1 *= 1000
                    ' The VDC timing repeats the VAC steps with prescalerVDC chosen from Ton1,
                    ' writing "E" addresses 64, 128 and 192.
                    prescalerVDC = fcObterPrescaler(Ton1)
                    intByteDados = Ton1 / prescalerVDC / 2
                    If Not EnviaDados.fcEnviarDadosConfig("E", 64, 0, intByteDados) Then
                        Return False
                    End If

                    'Toff VDC
                    Dim Toff1 As Integer = CInt(Mid(cmbBxVDCToff.Text, 1, InStr(cmbBxVDCToff.Text, " ") - 1))
                    If cmbBxVDCToff.Text.Contains(" s") Then Toff1 *= 1000
                    intByteDados = Toff1 / prescalerVDC / 2
                    If Not EnviaDados.fcEnviarDadosConfig("E", 128, 0, intByteDados) Then
                        Return False
                    End If

                    'Prescaler VDC
                    intByteDados = prescalerVDC
                    If Not EnviaDados.fcEnviarDadosConfig("E", 192, 0, intByteDados) Then
                        Return False
                    End If
                Else
                    'Filtro VAC
                    intByteDados = txtBxVACFiltro.Text / 2.5
                    ' Example: filter 10 divided by 2.5 gives 4.
                    If Not EnviaDados.fcEnviarDadosConfig("e", 129, 0, intByteDados) Then
                        Return False
                    End If

                    'Filtro VDC
                    intByteDados = txtBxVDCFiltro.Text / 2.5
                    If Not EnviaDados.fcEnviarDadosConfig("e", 128, 0, intByteDados) Then
                        Return False
                    End If
                End If
            End If
            ' Reached directly on ME3011e, where the whole block is skipped and no address is
            ' written.
            Return True

        Catch ex As Exception
            ' Same handling as in fcEnviarConfiguracaoGeral: message box, appended line in
            ' error.log, then False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim s As New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, New System.Text.UnicodeEncoding)
            s.WriteLine(Now + "  -  " + ex.ToString) : s.Close()
            Return False
        End Try
    End Function

End Class
