' Reads the whole configuration of the connected annunciator over the EnviaDados link into a new
' AnunciadorTemp, plus one Ponto per point into PontosTemp. It first reads the point count and the
' model code and derives the formation and the point position table. It then decodes the system,
' relay, repeater, timing, Modbus and VDC/VAC window bytes, and finally reads each point's bytes
' by its table position. Each fcEnviarDadosConfig call refills BytesRx, so every decode must sit
' right after its own read. Any failed read returns False, and the Finally block restores the tabs
' and closes the wait form on every exit.
Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

    '==========================================================================================
    'Funcao:  fcObterDadosAnunciador()
    'Objetivo: Obter os dados de configuração/operação do Anunciador (Parametrizacoes do Sistema, Pontos e Códigos Acústicos) 
    Public Function fcObterDadosAnunciador() As Boolean
        Dim stLetraEE As String
        Dim stLetraEE2 As String
        Dim nCountPontos As Integer
        Dim nIndex As Integer
        Dim nLinhaEE As Integer
        Dim nColunaEE As Integer
        Dim nFirstLineSourceEE As Integer
        Dim nFirstLineSourceEE2 As Integer
        Dim nFirstLineOffEE As Integer
        Dim nLinhaFiltroEE As Integer
        Dim nLinhaModoEE As Integer
        Dim nLinhaTonEE As Integer
        Dim nLinhaToffEE As Integer
        Dim lblPonto As CustomLabelControl.CustomLabel
        Dim nNumLinhasEnviar As Integer
        Dim nRestoLinhasEnviar As Integer
        Dim nEndIniEEConfig As Integer
        Dim nLinha As Integer
        Dim nColuna As Integer
        ' Starts at 0 and is only set in the ME3011b branch. It is a Double because the code there
        ' subtracts 4.5.
        Dim RestoLinha As Double = 0
        Dim NumMaxCarByte As Integer
        Dim NumeroPontosFisicos As Integer
        ' Created before the Try so that Finally can close it on every exit, including the early
        ' returns that happen before Show is ever called.
        Dim frmProcessandoNovaAux As New frmAguarde
        ' Filled by fcOrganizaPontos_b or fcOrganizaPontos_c_d_e. It maps a point index (1-based,
        ' as the loop uses it) to the memory position that decides which read letter, base address
        ' and offset are used for that point.
        Dim vetPosLabelAux() As Integer

        Try
            'Loop de leitura dos Pontos
            nCountPontos = 0

            'desabilita a navegacao enquanto o projeto esta sendo lido
            tbCtrlConfiguracao.Enabled = False
            ' Both tab controls stay disabled until the Finally block. This keeps the user from
            ' navigating while the many sequential reads and the DoEvents calls in the point loop
            ' are running.
            tbCtrlPainelControle.Enabled = False

            ' A fresh object is built on each call, so any field not decoded below keeps whatever
            ' value a new Anunciador starts with. Only the project name, ID and name are copied
            ' from the currently open entry.
            AnunciadorTemp = New Anunciador
            AnunciadorTemp.NomeProjeto = vetAnunciadoresAberto(intAnunciadorAtual).NomeProjeto
            AnunciadorTemp.IDAnunciador = vetAnunciadoresAberto(intAnunciadorAtual).IDAnunciador
            AnunciadorTemp.NomeAnunciador = vetAnunciadoresAberto(intAnunciadorAtual).NomeAnunciador

            'LE a quantidade de pontos ativos do Anunciador
            If EnviaDados.fcEnviarDadosConfig("l"c, 2, 0, 0) = False Then Return False
            ' BytesRx(1) is the first data byte of the reply, and the decodes in this method read
            ' it unless a point read selects BytesRx(2).
            AnunciadorTemp.QtdePontos = EnviaDados.BytesRx(1)
            ' Caps the count at 252 before any formation arithmetic, so a larger reply cannot
            ' drive the column or point math past that limit.
            If AnunciadorTemp.QtdePontos > 252 Then AnunciadorTemp.QtdePontos = 252

            ' This reply is a model code. Codes 0, 16, 32, 9, 25, 41 and 10 name specific models,
            ' and every other value falls to the ME3011b branch, where the code itself becomes a
            ' column figure.
            If EnviaDados.fcEnviarDadosConfig("f"c, 0, 0, 0) = False Then Return False
            If EnviaDados.BytesRx(1) = 0 Then
                AnunciadorTemp.Modelo = "ME3011c"
                AnunciadorTemp.FormacaoV = 8
                ' The point count plus 4 is divided by 8 rows. For example, 60 points gives
                ' (60+4)/8 = 8 columns, and 28 points gives 4 columns. The / operator divides in
                ' floating point, so a count that is not 4 short of a multiple of 8 gives a
                ' fraction before it is stored.
                AnunciadorTemp.FormacaoH = (AnunciadorTemp.QtdePontos + 4) / 8
                ' Caps the column count at 8, so with 8 rows the c-family formation is at most 8v
                ' x 8h.
                If AnunciadorTemp.FormacaoH > 8 Then AnunciadorTemp.FormacaoH = 8
            ElseIf EnviaDados.BytesRx(1) = 16 Then
                AnunciadorTemp.Modelo = "ME3011c+"
                AnunciadorTemp.FormacaoV = 8
                AnunciadorTemp.FormacaoH = (AnunciadorTemp.QtdePontos + 4) / 8
                If AnunciadorTemp.FormacaoH > 8 Then AnunciadorTemp.FormacaoH = 8
            ElseIf EnviaDados.BytesRx(1) = 32 Then
                AnunciadorTemp.Modelo = "ME3011cr"
                AnunciadorTemp.FormacaoV = 8
                AnunciadorTemp.FormacaoH = (AnunciadorTemp.QtdePontos + 4) / 8
                If AnunciadorTemp.FormacaoH > 8 Then AnunciadorTemp.FormacaoH = 8
            ElseIf EnviaDados.BytesRx(1) = 9 Then
                AnunciadorTemp.Modelo = "ME3011d"
                ' The d models get a zero formation here. They skip the odd-row fix and the
                ' recount below, and take their formation from the point count in the Else branch
                ' further down.
                AnunciadorTemp.FormacaoV = 0
                AnunciadorTemp.FormacaoH = 0
            ElseIf EnviaDados.BytesRx(1) = 25 Then
                AnunciadorTemp.Modelo = "ME3011d+"
                AnunciadorTemp.FormacaoV = 0
                AnunciadorTemp.FormacaoH = 0
            ElseIf EnviaDados.BytesRx(1) = 41 Then
                AnunciadorTemp.Modelo = "ME3011dr"
                AnunciadorTemp.FormacaoV = 0
                AnunciadorTemp.FormacaoH = 0
            ElseIf EnviaDados.BytesRx(1) = 10 Then
                AnunciadorTemp.Modelo = "ME3011e"
                AnunciadorTemp.FormacaoV = 8
                ' The e model ignores the point count for its formation, which is fixed at 8 rows
                ' by 2 columns. The recount below then sets its point count to 16.
                AnunciadorTemp.FormacaoH = 2
            Else
                ' This is the fallback for any model code not matched above, so an unknown code is
                ' treated as an ME3011b and its value is read as a width.
                AnunciadorTemp.Modelo = "ME3011b"
                'o Fator de x4 permite trabalhar com as fracoes de 1/4 sem loops desnecessarios
                If EnviaDados.BytesRx(1) < 5 Then
                    ' Codes below 5 are used as they stand. For example, code 3 gives RestoLinha
                    ' 3, so FormacaoH = 12 columns.
                    RestoLinha = EnviaDados.BytesRx(1)
                Else
                    ' Codes of 5 and up are offset by 4.5. For example, code 6 gives 1.5 and so 6
                    ' columns, and code 5 gives 0.5 and so 2 columns. This lets half steps be
                    ' expressed, which the multiply-by-4 below turns into whole columns.
                    RestoLinha = EnviaDados.BytesRx(1) - 4.5
                End If
                AnunciadorTemp.FormacaoH = RestoLinha * 4
                ' Rows are floor((points + 4) / columns). For example, 44 points with code 3 gives
                ' floor(48/12) = 4 rows, and 32 points with code 6 gives floor(36/6) = 6 rows. A
                ' code of 0 never reaches here, because code 0 selects ME3011c.
                AnunciadorTemp.FormacaoV = System.Math.Floor((AnunciadorTemp.QtdePontos + 4) / (RestoLinha * 4))

                ' Caps the b-model rows at 24 before the odd-row fix, so the widest vertical
                ' formation is 24.
                If AnunciadorTemp.FormacaoV > 24 Then AnunciadorTemp.FormacaoV = 24
            End If
            'arruma a formacao caso seja impar 
            If AnunciadorTemp.Modelo <> "ME3011d" And AnunciadorTemp.Modelo <> "ME3011d+" And AnunciadorTemp.Modelo <> "ME3011dr" Then
                ' Forces an even row count. For example, 5 rows becomes 4, and that smaller value
                ' is then used in the point recount.
                If (AnunciadorTemp.FormacaoV Mod 2) = 1 Then
                    AnunciadorTemp.FormacaoV -= 1
                End If

                ' Builds the text as rows, "v x ", columns, "h". For example, 4 rows and 12
                ' columns give "4v x 12h".
                AnunciadorTemp.Formacao = AnunciadorTemp.FormacaoV & "v x " & AnunciadorTemp.FormacaoH & "h"
                ' For the c-family and e models, this text is replaced by whatever
                ' GetFriendlyFormation returns for the model. The b model keeps the raw "Nv x Mh"
                ' text.
                If AnunciadorTemp.Modelo = "ME3011c" Or AnunciadorTemp.Modelo = "ME3011c+" Or AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011e" Then AnunciadorTemp.Formacao = GetFriendlyFormation(AnunciadorTemp.Modelo, AnunciadorTemp.Formacao)
                If AnunciadorTemp.Modelo <> "ME3011e" Then
                    ' Recounts the points from the final formation, so an odd-row trim or a
                    ' fractional division changes QtdePontos. For example, 8v x 8h gives 64 - 4 =
                    ' 60, and 4v x 12h gives 44. This recount decides how many points the loop
                    ' below reads.
                    AnunciadorTemp.QtdePontos = (AnunciadorTemp.FormacaoH * AnunciadorTemp.FormacaoV) - 4
                Else
                    ' The e model uses the full grid with no 4 subtracted, so 8 x 2 gives 16
                    ' points.
                    AnunciadorTemp.QtdePontos = (AnunciadorTemp.FormacaoH * AnunciadorTemp.FormacaoV)
                End If
            Else
                ' For the d models the point count read from the device is kept. Only the counts
                ' 4, 10 and 16 get a numeric formation, assigned as the count itself.
                If AnunciadorTemp.QtdePontos = 4 Then
                    AnunciadorTemp.Formacao = 4
                ElseIf AnunciadorTemp.QtdePontos = 10 Then
                    AnunciadorTemp.Formacao = 10
                ElseIf AnunciadorTemp.QtdePontos = 16 Then
                    AnunciadorTemp.Formacao = 16
                Else
                    ' Any other d-model count takes the formation text currently shown in
                    ' lblCurrentFormation, so the result depends on the form's state at call time.
                    AnunciadorTemp.Formacao = lblCurrentFormation.Text
                End If
            End If

            'organizacao para que as colunas impares e pares comecem da tecla 1 (linha superior) e vao se intercalando de 2 em 2 (uma coluna par/reciproco, outra coluna impar)
            Select Case vetAnunciadoresAberto(intAnunciadorAtual).Modelo
                ' The choice here uses the model stored in the open-project entry, not the model
                ' just detected. BytesRx(1) passed to fcOrganizaPontos_b is still the model-code
                ' byte from the "f" read, because no read has happened since.
                Case "ME3011b"
                    'configuration of auxiliar vector (b model)
                    vetPosLabelAux = fcOrganizaPontos_b(EnviaDados.BytesRx(1), AnunciadorTemp)
                Case "ME3011c"
                    'configuration of auxiliar vector
                    vetPosLabelAux = fcOrganizaPontos_c_d_e(AnunciadorTemp)
                Case "ME3011c+", "ME3011cr"
                    'configuration of auxiliar vector
                    vetPosLabelAux = fcOrganizaPontos_c_d_e(AnunciadorTemp)
                ' The d, e and any unlisted model share the same layout routine as the c family.
                Case Else
                    'configuration of auxiliar vector
                    vetPosLabelAux = fcOrganizaPontos_c_d_e(AnunciadorTemp)
            End Select

            'LE os Parametros do Sistema 
            If EnviaDados.fcEnviarDadosConfig("l"c, 3, 0, 0) = False Then Return False
            ' Byte 3 holds the system parameters as single-bit flags. Each flag is stored as 1 or
            ' 0.
            If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                AnunciadorTemp.SLAutomatica = 1
            Else
                AnunciadorTemp.SLAutomatica = 0
            End If
            If (EnviaDados.BytesRx(1) And &H2) = &H2 Then
                AnunciadorTemp.SLSimultanea = 1
            Else
                AnunciadorTemp.SLSimultanea = 0
            End If
            If (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                ' Bit 2 chooses between the two test modes, so TesteFuncional and TesteLuminoso
                ' are always opposite. When bit 2 is clear, the luminous test is selected.
                AnunciadorTemp.TesteFuncional = 1
                AnunciadorTemp.TesteLuminoso = 0
            Else
                AnunciadorTemp.TesteFuncional = 0
                AnunciadorTemp.TesteLuminoso = 1
            End If
            ' The e model skips bits 3, 5, 6 and 7 of this byte, so its sleep, RTC-sync and
            ' logic-input fields keep their initial values.
            If AnunciadorTemp.Modelo <> "ME3011e" Then
                If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                    AnunciadorTemp.SleepLuminoso = 1
                Else
                    AnunciadorTemp.SleepLuminoso = 0
                End If
                If (EnviaDados.BytesRx(1) And &H20) = &H20 Then
                    AnunciadorTemp.RTCSinc = 1
                Else
                    AnunciadorTemp.RTCSinc = 0
                End If
                If (EnviaDados.BytesRx(1) And &H40) = &H40 Then
                    AnunciadorTemp.SleepSonoro = 1
                Else
                    AnunciadorTemp.SleepSonoro = 0
                End If
                If (EnviaDados.BytesRx(1) And &H80) = &H80 Then
                    AnunciadorTemp.EntradaLogica = 1
                Else
                    AnunciadorTemp.EntradaLogica = 0
                End If
            End If
            ' Bit 4 is decoded for all models, including the e model.
            If (EnviaDados.BytesRx(1) And &H10) = &H10 Then
                AnunciadorTemp.TesteLuminosoSonoro = 1
            Else
                AnunciadorTemp.TesteLuminosoSonoro = 0
            End If
            ' Byte 4 replaces the byte 3 reply in BytesRx, so all the relay bits below come from
            ' byte 4.
            If EnviaDados.fcEnviarDadosConfig("l"c, 4, 0, 0) = False Then Return False

            ' For the e model the RCX6 energize and Q bits (1, 3 and 6) are not read, while the
            ' RCX4, RCX5 and internal siren bits below are read for all models.
            If AnunciadorTemp.Modelo <> "ME3011e" Then
                If (EnviaDados.BytesRx(1) And &H2) = &H2 Then
                    AnunciadorTemp.SleepRemoto = 1
                Else
                    AnunciadorTemp.SleepRemoto = 0
                End If

                If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                    AnunciadorTemp.RCX6Energ = 1
                Else
                    AnunciadorTemp.RCX6Energ = 0
                End If

                If (EnviaDados.BytesRx(1) And &H40) = &H40 Then
                    AnunciadorTemp.RCX6Q = 1
                Else
                    AnunciadorTemp.RCX6Q = 0
                End If
            End If

            ' Bit 0 of byte 4 is the internal siren flag. Bits 2, 4, 5 and 7 give the RCX4 and
            ' RCX5 energize and Q flags, read for every model.
            If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                AnunciadorTemp.SireneInterna = 1
            Else
                AnunciadorTemp.SireneInterna = 0
            End If

            If (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                AnunciadorTemp.RCX4Energ = 1
            Else
                AnunciadorTemp.RCX4Energ = 0
            End If

            If (EnviaDados.BytesRx(1) And &H10) = &H10 Then
                AnunciadorTemp.RCX5Energ = 1
            Else
                AnunciadorTemp.RCX5Energ = 0
            End If

            If (EnviaDados.BytesRx(1) And &H20) = &H20 Then
                AnunciadorTemp.RCX4Q = 1
            Else
                AnunciadorTemp.RCX4Q = 0
            End If

            If (EnviaDados.BytesRx(1) And &H80) = &H80 Then
                AnunciadorTemp.RCX5Q = 1
            Else
                AnunciadorTemp.RCX5Q = 0
            End If

            'LE as Funcionalidades / Comunicacao
            If EnviaDados.fcEnviarDadosConfig("l"c, 1, 0, 0) = False Then Return False

            ' From here BytesRx holds byte 1, the functions/communication byte. Its RTC, Modbus,
            ' event log and RCX6 QLQS bits are skipped for the e model.
            If AnunciadorTemp.Modelo <> "ME3011e" Then
                If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                    AnunciadorTemp.RTC = 1
                Else
                    AnunciadorTemp.RTC = 0
                End If

                If (EnviaDados.BytesRx(1) And &H2) = &H2 Then
                    AnunciadorTemp.Modbus = 1
                Else
                    AnunciadorTemp.Modbus = 0
                End If

                If (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.RegistroEventos = 1
                Else
                    AnunciadorTemp.RegistroEventos = 0
                End If

                If (EnviaDados.BytesRx(1) And &H40) = &H40 Then
                    AnunciadorTemp.RCX6QLQS = 1
                Else
                    AnunciadorTemp.RCX6QLQS = 0
                End If
            End If

            ' Bits 3, 5 and 7 of byte 1 are decoded for all models.
            If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                AnunciadorTemp.AlarmeQuitante = 1
            Else
                AnunciadorTemp.AlarmeQuitante = 0
            End If

            If (EnviaDados.BytesRx(1) And &H20) = &H20 Then
                AnunciadorTemp.RCX4QLQS = 1
            Else
                AnunciadorTemp.RCX4QLQS = 0
            End If

            If (EnviaDados.BytesRx(1) And &H80) = &H80 Then
                AnunciadorTemp.RCX5QLQS = 1
            Else
                AnunciadorTemp.RCX5QLQS = 0
            End If

            ' Only the repeater variants ME3011cr and ME3011dr read bytes 58 to 63. Each pair of
            ' bytes spreads nine repeater outputs over one full byte for outputs 1 to 8 and bit 0
            ' of the next byte for output 9.
            If AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011dr" Then
                'LER O BYTE 58 (EE)
                If EnviaDados.fcEnviarDadosConfig("l"c, 58, 0, 0) = False Then Return False

                ' Byte 58 bits 0 to 7 map in order to E1Energ through E8Energ.
                If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                    AnunciadorTemp.E1Energ = 1
                Else
                    AnunciadorTemp.E1Energ = 0
                End If

                If (EnviaDados.BytesRx(1) And &H2) = &H2 Then
                    AnunciadorTemp.E2Energ = 1
                Else
                    AnunciadorTemp.E2Energ = 0
                End If

                If (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.E3Energ = 1
                Else
                    AnunciadorTemp.E3Energ = 0
                End If

                If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                    AnunciadorTemp.E4Energ = 1
                Else
                    AnunciadorTemp.E4Energ = 0
                End If

                If (EnviaDados.BytesRx(1) And &H10) = &H10 Then
                    AnunciadorTemp.E5Energ = 1
                Else
                    AnunciadorTemp.E5Energ = 0
                End If

                If (EnviaDados.BytesRx(1) And &H20) = &H20 Then
                    AnunciadorTemp.E6Energ = 1
                Else
                    AnunciadorTemp.E6Energ = 0
                End If

                If (EnviaDados.BytesRx(1) And &H40) = &H40 Then
                    AnunciadorTemp.E7Energ = 1
                Else
                    AnunciadorTemp.E7Energ = 0
                End If

                If (EnviaDados.BytesRx(1) And &H80) = &H80 Then
                    AnunciadorTemp.E8Energ = 1
                Else
                    AnunciadorTemp.E8Energ = 0
                End If

                'LER O BYTE 59 (EE)
                If EnviaDados.fcEnviarDadosConfig("l"c, 59, 0, 0) = False Then Return False

                ' Only bit 0 of byte 59 is used, and it gives the ninth output's energize flag.
                If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                    AnunciadorTemp.E9Energ = 1
                Else
                    AnunciadorTemp.E9Energ = 0
                End If

                'LER O BYTE 60 (EE)
                If EnviaDados.fcEnviarDadosConfig("l"c, 60, 0, 0) = False Then Return False

                ' Byte 60 bits 0 to 7 map in order to E1Q through E8Q, following the same layout
                ' as byte 58.
                If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                    AnunciadorTemp.E1Q = 1
                Else
                    AnunciadorTemp.E1Q = 0
                End If

                If (EnviaDados.BytesRx(1) And &H2) = &H2 Then
                    AnunciadorTemp.E2Q = 1
                Else
                    AnunciadorTemp.E2Q = 0
                End If

                If (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.E3Q = 1
                Else
                    AnunciadorTemp.E3Q = 0
                End If

                If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                    AnunciadorTemp.E4Q = 1
                Else
                    AnunciadorTemp.E4Q = 0
                End If

                If (EnviaDados.BytesRx(1) And &H10) = &H10 Then
                    AnunciadorTemp.E5Q = 1
                Else
                    AnunciadorTemp.E5Q = 0
                End If

                If (EnviaDados.BytesRx(1) And &H20) = &H20 Then
                    AnunciadorTemp.E6Q = 1
                Else
                    AnunciadorTemp.E6Q = 0
                End If

                If (EnviaDados.BytesRx(1) And &H40) = &H40 Then
                    AnunciadorTemp.E7Q = 1
                Else
                    AnunciadorTemp.E7Q = 0
                End If

                If (EnviaDados.BytesRx(1) And &H80) = &H80 Then
                    AnunciadorTemp.E8Q = 1
                Else
                    AnunciadorTemp.E8Q = 0
                End If

                'LER O BYTE 61 (EE)
                If EnviaDados.fcEnviarDadosConfig("l"c, 61, 0, 0) = False Then Return False

                ' Bit 0 of byte 61 completes the Q set with E9Q.
                If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                    AnunciadorTemp.E9Q = 1
                Else
                    AnunciadorTemp.E9Q = 0
                End If

                'LER O BYTE 62 (EE)
                If EnviaDados.fcEnviarDadosConfig("l"c, 62, 0, 0) = False Then Return False

                ' Byte 62 bits 0 to 7 give E1QLQS to E8QLQS, and byte 63 bit 0 gives E9QLQS.
                If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                    AnunciadorTemp.E1QLQS = 1
                Else
                    AnunciadorTemp.E1QLQS = 0
                End If

                If (EnviaDados.BytesRx(1) And &H2) = &H2 Then
                    AnunciadorTemp.E2QLQS = 1
                Else
                    AnunciadorTemp.E2QLQS = 0
                End If

                If (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.E3QLQS = 1
                Else
                    AnunciadorTemp.E3QLQS = 0
                End If

                If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                    AnunciadorTemp.E4QLQS = 1
                Else
                    AnunciadorTemp.E4QLQS = 0
                End If

                If (EnviaDados.BytesRx(1) And &H10) = &H10 Then
                    AnunciadorTemp.E5QLQS = 1
                Else
                    AnunciadorTemp.E5QLQS = 0
                End If

                If (EnviaDados.BytesRx(1) And &H20) = &H20 Then
                    AnunciadorTemp.E6QLQS = 1
                Else
                    AnunciadorTemp.E6QLQS = 0
                End If

                If (EnviaDados.BytesRx(1) And &H40) = &H40 Then
                    AnunciadorTemp.E7QLQS = 1
                Else
                    AnunciadorTemp.E7QLQS = 0
                End If

                If (EnviaDados.BytesRx(1) And &H80) = &H80 Then
                    AnunciadorTemp.E8QLQS = 1
                Else
                    AnunciadorTemp.E8QLQS = 0
                End If

                'LER O BYTE 63 (EE)
                If EnviaDados.fcEnviarDadosConfig("l"c, 63, 0, 0) = False Then Return False

                If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                    AnunciadorTemp.E9QLQS = 1
                Else
                    AnunciadorTemp.E9QLQS = 0
                End If
            End If

            'Le Led de Falha
            If EnviaDados.fcEnviarDadosConfig("l"c, 194, 0, 0) = False Then Return False
            ' The checks run in priority order bit 0, then bit 2, then bit 1. A byte with several
            ' bits set takes the first match, so &H06 gives 2, not 3. A byte with none of these
            ' bits set gives 0.
            If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                AnunciadorTemp.LedFalha = 1 'LED22
            ElseIf (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                AnunciadorTemp.LedFalha = 2 'LED23
            ElseIf (EnviaDados.BytesRx(1) And &H2) = &H2 Then
                AnunciadorTemp.LedFalha = 3 'LED24
            Else
                AnunciadorTemp.LedFalha = 0
            End If

            ' The plus and repeater models scale the timing bytes by 2, while the other models
            ' scale them by 2.5. The same split applies to the RS-485 delay and the filters below.
            If AnunciadorTemp.Modelo = "ME3011c+" Or AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011d+" Or AnunciadorTemp.Modelo = "ME3011dr" Then
                'LE a Tempo de acionamento da Q
                If EnviaDados.fcEnviarDadosConfig("l"c, 5, 0, 0) = False Then Return False
                ' For example, a raw byte of 10 gives TempoQS 20 here. Byte 7 is scaled the same
                ' way for TempoQL.
                AnunciadorTemp.TempoQS = EnviaDados.BytesRx(1) * 2

                If EnviaDados.fcEnviarDadosConfig("l"c, 7, 0, 0) = False Then Return False
                AnunciadorTemp.TempoQL = EnviaDados.BytesRx(1) * 2
            Else
                'LE a Tempo de acionamento da Q
                If EnviaDados.fcEnviarDadosConfig("l"c, 5, 0, 0) = False Then Return False
                ' For example, a raw byte of 10 gives 25 here. The result is fractional for odd
                ' raw values, such as 3 giving 7.5.
                AnunciadorTemp.TempoQS = EnviaDados.BytesRx(1) * 2.5

                If EnviaDados.fcEnviarDadosConfig("l"c, 7, 0, 0) = False Then Return False
                AnunciadorTemp.TempoQL = EnviaDados.BytesRx(1) * 2.5
            End If
            'LE os Delay RS-485
            If AnunciadorTemp.Modelo <> "ME3011e" Then
                ' The e model skips the whole RS-485, Modbus and VDC-channel block. Those fields
                ' keep their initial values, including the repeater VDC flags.
                If EnviaDados.fcEnviarDadosConfig("l"c, 24, 0, 0) = False Then Return False
                If AnunciadorTemp.Modelo = "ME3011c+" Or AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011d+" Or AnunciadorTemp.Modelo = "ME3011dr" Then
                    ' Address 24 holds the RS-485 delay, scaled by 2 on the plus and repeater
                    ' models and by 2.5 on the others.
                    AnunciadorTemp.Delay485 = EnviaDados.BytesRx(1) * 2
                Else
                    AnunciadorTemp.Delay485 = EnviaDados.BytesRx(1) * 2.5
                End If

                ' The Modbus address is read from address 13.
                If EnviaDados.fcEnviarDadosConfig("l"c, 13, 0, 0) = False Then Return False
                AnunciadorTemp.EnderecoModbus = EnviaDados.BytesRx(1)

                ' Byte 14 packs the serial framing: bits 0 to 2 select the baud rate, bit 4 sets
                ' the stop bits, bit 5 sets the data bits and bits 6 and 7 set the parity.
                If EnviaDados.fcEnviarDadosConfig("l"c, 14, 0, 0) = False Then Return False

                ' Bits 0 to 2 read as a number from 0 to 6 select 110, 300, 1200, 2400, 4800, 9600
                ' or 19200. For example, &H05 (value 5) gives 9600.
                If ((EnviaDados.BytesRx(1) And &H1) = 0 And (EnviaDados.BytesRx(1) And &H2) = 0 And (EnviaDados.BytesRx(1) And &H4) = 0) Then
                    AnunciadorTemp.VelocidadeModbus = 110
                ElseIf ((EnviaDados.BytesRx(1) And &H1) = &H1 And (EnviaDados.BytesRx(1) And &H2) = 0 And (EnviaDados.BytesRx(1) And &H4) = 0) Then
                    AnunciadorTemp.VelocidadeModbus = 300
                ElseIf ((EnviaDados.BytesRx(1) And &H1) = 0 And (EnviaDados.BytesRx(1) And &H2) = &H2 And (EnviaDados.BytesRx(1) And &H4) = 0) Then
                    AnunciadorTemp.VelocidadeModbus = 1200
                ElseIf ((EnviaDados.BytesRx(1) And &H1) = &H1 And (EnviaDados.BytesRx(1) And &H2) = &H2 And (EnviaDados.BytesRx(1) And &H4) = 0) Then
                    AnunciadorTemp.VelocidadeModbus = 2400
                ElseIf ((EnviaDados.BytesRx(1) And &H1) = 0 And (EnviaDados.BytesRx(1) And &H2) = 0 And (EnviaDados.BytesRx(1) And &H4) = &H4) Then
                    AnunciadorTemp.VelocidadeModbus = 4800
                ElseIf ((EnviaDados.BytesRx(1) And &H1) = &H1 And (EnviaDados.BytesRx(1) And &H2) = 0 And (EnviaDados.BytesRx(1) And &H4) = &H4) Then
                    AnunciadorTemp.VelocidadeModbus = 9600
                ElseIf ((EnviaDados.BytesRx(1) And &H1) = 0 And (EnviaDados.BytesRx(1) And &H2) = &H2 And (EnviaDados.BytesRx(1) And &H4) = &H4) Then
                    ' The value 7, with all three bits set, matches no branch, so VelocidadeModbus
                    ' keeps its initial value.
                    AnunciadorTemp.VelocidadeModbus = 19200
                End If

                ' The stop bits are 2 when bit 4 is set and 1 otherwise. The data bits that follow
                ' are 7 when bit 5 is set and 8 otherwise.
                If (EnviaDados.BytesRx(1) And &H10) = &H10 Then
                    AnunciadorTemp.StopBitsModbus = 2
                Else
                    AnunciadorTemp.StopBitsModbus = 1
                End If

                If (EnviaDados.BytesRx(1) And &H20) = &H20 Then
                    AnunciadorTemp.BitsDadosModbus = 7
                Else
                    AnunciadorTemp.BitsDadosModbus = 8
                End If

                ' Bit 7 turns parity on and bit 6 then picks the kind. Bit 7 alone gives 2, bits 7
                ' and 6 give 1, and without bit 7 the result is 0 whatever bit 6 holds.
                If (EnviaDados.BytesRx(1) And &H80) = &H80 Then
                    If (EnviaDados.BytesRx(1) And &H40) = &H40 Then
                        AnunciadorTemp.ParidadeModbus = 1
                    Else
                        AnunciadorTemp.ParidadeModbus = 2
                    End If
                Else
                    AnunciadorTemp.ParidadeModbus = 0
                End If
                ' Byte 192 holds the VDC channel routing and enable. Bits 0, 1 and 2 map to RCX4,
                ' RCX6 and RCX5 (in that order, not numeric), and bit 7 is the enable.
                If EnviaDados.fcEnviarDadosConfig("l"c, 192, 0, 0) = False Then Return False
                If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                    AnunciadorTemp.VDCRCX4 = 1
                Else
                    AnunciadorTemp.VDCRCX4 = 0
                End If

                If (EnviaDados.BytesRx(1) And &H2) = &H2 Then
                    AnunciadorTemp.VDCRCX6 = 1
                Else
                    AnunciadorTemp.VDCRCX6 = 0
                End If

                If (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.VDCRCX5 = 1
                Else
                    AnunciadorTemp.VDCRCX5 = 0
                End If

                If (EnviaDados.BytesRx(1) And &H80) = &H80 Then
                    AnunciadorTemp.VDCHabilitado = 1
                Else
                    AnunciadorTemp.VDCHabilitado = 0
                End If
                ' On the repeater models, bit 3 of byte 192 gives the ninth repeater flag. The
                ' other eight repeater flags come from a separate "L" read at 0.
                If AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011dr" Then
                    If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                        AnunciadorTemp.VDCE9 = 1
                    Else
                        AnunciadorTemp.VDCE9 = 0
                    End If

                    'INICIO VDC REPETIDOR EE
                    If EnviaDados.fcEnviarDadosConfig("L"c, 0, 0, 0) = False Then Return False
                    ' The bits of the "L" read at 0 map in order to VDCE1 through VDCE8. This read
                    ' overwrites BytesRx, so it has to follow the bit 3 check above.
                    If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                        AnunciadorTemp.VDCE1 = 1
                    Else
                        AnunciadorTemp.VDCE1 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H2) = &H2 Then
                        AnunciadorTemp.VDCE2 = 1
                    Else
                        AnunciadorTemp.VDCE2 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                        AnunciadorTemp.VDCE3 = 1
                    Else
                        AnunciadorTemp.VDCE3 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                        AnunciadorTemp.VDCE4 = 1
                    Else
                        AnunciadorTemp.VDCE4 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H10) = &H10 Then
                        AnunciadorTemp.VDCE5 = 1
                    Else
                        AnunciadorTemp.VDCE5 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H20) = &H20 Then
                        AnunciadorTemp.VDCE6 = 1
                    Else
                        AnunciadorTemp.VDCE6 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H40) = &H40 Then
                        AnunciadorTemp.VDCE7 = 1
                    Else
                        AnunciadorTemp.VDCE7 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H80) = &H80 Then
                        AnunciadorTemp.VDCE8 = 1
                    Else
                        AnunciadorTemp.VDCE8 = 0
                    End If
                End If

                'FIM VDC REPETIDOR

            End If


            'LE os parametros Modo de operacao
            If EnviaDados.fcEnviarDadosConfig("l"c, 15, 0, 0) = False Then Return False
            ' Byte 15 holds the operation mode flags. The e model decodes none of its bits here,
            ' and it is also excluded from the MestreSincLeds decode below.
            If AnunciadorTemp.Modelo <> "ME3011e" Then
                If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                    AnunciadorTemp.VACJanelaTeclado = 1
                Else
                    AnunciadorTemp.VACJanelaTeclado = 0
                End If
                If (EnviaDados.BytesRx(1) And &H2) = &H2 Then
                    AnunciadorTemp.VDCJanelaTeclado = 1
                Else
                    AnunciadorTemp.VDCJanelaTeclado = 0
                End If

                If (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.ConfigTeclado = 1
                Else
                    AnunciadorTemp.ConfigTeclado = 0
                End If

                If (EnviaDados.BytesRx(1) And &H10) = &H10 Then
                    AnunciadorTemp.IRIGB = 1
                Else
                    AnunciadorTemp.IRIGB = 0
                End If

                ' The relay RE bits 5, 6 and 7 are decoded only on models that are not plus or
                ' repeater variants, which means the b and plain c and d models.
                If AnunciadorTemp.Modelo <> "ME3011c+" And AnunciadorTemp.Modelo <> "ME3011cr" And AnunciadorTemp.Modelo <> "ME3011d+" And AnunciadorTemp.Modelo <> "ME3011dr" Then
                    If (EnviaDados.BytesRx(1) And &H20) = &H20 Then
                        AnunciadorTemp.RCX4RE = 1
                    Else
                        AnunciadorTemp.RCX4RE = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H40) = &H40 Then
                        AnunciadorTemp.RCX6RE = 1
                    Else
                        AnunciadorTemp.RCX6RE = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H80) = &H80 Then
                        AnunciadorTemp.RCX5RE = 1
                    Else
                        AnunciadorTemp.RCX5RE = 0
                    End If

                End If
            End If

            ' BytesRx(1) still holds the byte read from address 15. Bit 3 becomes
            ' MestreSincLeds only on c and d models; b and e leave the field as created.
            If AnunciadorTemp.Modelo = "ME3011c" Or AnunciadorTemp.Modelo = "ME3011c+" Or AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011d" Or AnunciadorTemp.Modelo = "ME3011d+" Or AnunciadorTemp.Modelo = "ME3011dr" Then
                ' Bit 3 of byte 15 is read here, after the mode block, so no other read may be
                ' placed between this check and the byte 15 read.
                If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                    AnunciadorTemp.MestreSincLeds = 1
                Else
                    AnunciadorTemp.MestreSincLeds = 0
                End If
            End If


            ' The VDC window block and the VAC window block below are both skipped for the e
            ' model.
            If AnunciadorTemp.Modelo <> "ME3011e" Then
                'Le o VDC Janela teclado
                'INICIO VDC JANELA TECLADO
                If EnviaDados.fcEnviarDadosConfig("l"c, 128, 0, 0) = False Then Return False
                ' Byte 128 is the VDC filter, scaled by 2 or 2.5 following the same model split
                ' used for the timings.
                If AnunciadorTemp.Modelo = "ME3011c+" Or AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011d+" Or AnunciadorTemp.Modelo = "ME3011dr" Then
                    AnunciadorTemp.VDCFiltro = EnviaDados.BytesRx(1) * 2
                Else
                    AnunciadorTemp.VDCFiltro = EnviaDados.BytesRx(1) * 2.5
                End If

                If AnunciadorTemp.Modelo = "ME3011c+" Or AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011d+" Or AnunciadorTemp.Modelo = "ME3011dr" Then

                    ' The prescaler must be read before Ton and Toff, because both of them are
                    ' multiplied by it.
                    If EnviaDados.fcEnviarDadosConfig("L"c, &HC0, 0, 0) = False Then Return False
                    AnunciadorTemp.VDCPrescaler = EnviaDados.BytesRx(1)

                    If EnviaDados.fcEnviarDadosConfig("L"c, &H40, 0, 0) = False Then Return False
                    ' The result is raw times 2 times the prescaler. For example, a raw value of 5
                    ' with prescaler 3 gives 30, and a prescaler of 0 makes Ton 0.
                    AnunciadorTemp.VDCTon = EnviaDados.BytesRx(1) * 2 * AnunciadorTemp.VDCPrescaler

                    If EnviaDados.fcEnviarDadosConfig("L"c, &H80, 0, 0) = False Then Return False
                    AnunciadorTemp.VDCToff = EnviaDados.BytesRx(1) * 2 * AnunciadorTemp.VDCPrescaler

                End If

                ' The "l" read at &H40 gives the VDC mode byte. Its bits 0 to 2 select the siren
                ' mode, bit 3 is the inverted activity flag and bits 4 to 7 select the ISA mode.
                If EnviaDados.fcEnviarDadosConfig("l"c, &H40, 0, 0) = False Then Return False

                ' Only four bit-0-to-2 patterns are recognised: 000 gives 0, 100 (bit 2 only)
                ' gives 1, 101 gives 2 and 111 gives 3. Any other pattern leaves VDCSireneInterna
                ' unchanged.
                If (EnviaDados.BytesRx(1) And &H1) = 0 And (EnviaDados.BytesRx(1) And &H2) = 0 And (EnviaDados.BytesRx(1) And &H4) = 0 Then
                    AnunciadorTemp.VDCSireneInterna = 0
                ElseIf (EnviaDados.BytesRx(1) And &H1) = 0 And (EnviaDados.BytesRx(1) And &H2) = 0 And (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.VDCSireneInterna = 1
                ElseIf (EnviaDados.BytesRx(1) And &H1) = &H1 And (EnviaDados.BytesRx(1) And &H2) = 0 And (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.VDCSireneInterna = 2
                ElseIf (EnviaDados.BytesRx(1) And &H1) = &H1 And (EnviaDados.BytesRx(1) And &H2) = &H2 And (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.VDCSireneInterna = 3
                End If

                ' This flag is inverted: a set bit 3 means activity 0 and a clear bit 3 means
                ' activity 1.
                If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                    AnunciadorTemp.VDCAtividade = 0
                Else
                    AnunciadorTemp.VDCAtividade = 1
                End If

                ' The high nibble 0 gives mode 7, and a nibble n from 1 to 7 gives n - 1. For
                ' example, &H30 gives 2. When bit 7 is set, no branch matches and VDCModoISA keeps
                ' its value.
                If (EnviaDados.BytesRx(1) And &H10) = 0 And (EnviaDados.BytesRx(1) And &H20) = 0 And (EnviaDados.BytesRx(1) And &H40) = 0 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VDCModoISA = 7
                ElseIf (EnviaDados.BytesRx(1) And &H10) = &H10 And (EnviaDados.BytesRx(1) And &H20) = 0 And (EnviaDados.BytesRx(1) And &H40) = 0 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VDCModoISA = 0
                ElseIf (EnviaDados.BytesRx(1) And &H10) = 0 And (EnviaDados.BytesRx(1) And &H20) = &H20 And (EnviaDados.BytesRx(1) And &H40) = 0 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VDCModoISA = 1
                ElseIf (EnviaDados.BytesRx(1) And &H10) = &H10 And (EnviaDados.BytesRx(1) And &H20) = &H20 And (EnviaDados.BytesRx(1) And &H40) = 0 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VDCModoISA = 2
                ElseIf (EnviaDados.BytesRx(1) And &H10) = 0 And (EnviaDados.BytesRx(1) And &H20) = 0 And (EnviaDados.BytesRx(1) And &H40) = &H40 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VDCModoISA = 3
                ElseIf (EnviaDados.BytesRx(1) And &H10) = &H10 And (EnviaDados.BytesRx(1) And &H20) = 0 And (EnviaDados.BytesRx(1) And &H40) = &H40 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VDCModoISA = 4
                ElseIf (EnviaDados.BytesRx(1) And &H10) = 0 And (EnviaDados.BytesRx(1) And &H20) = &H20 And (EnviaDados.BytesRx(1) And &H40) = &H40 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VDCModoISA = 5
                ElseIf (EnviaDados.BytesRx(1) And &H10) = &H10 And (EnviaDados.BytesRx(1) And &H20) = &H20 And (EnviaDados.BytesRx(1) And &H40) = &H40 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VDCModoISA = 6
                End If

                'FIM VDC JANELA TECLADO

                'INICIO VAC JANELA TECLADO
                If EnviaDados.fcEnviarDadosConfig("l"c, &HC1, 0, 0) = False Then Return False
                ' The "l" read at &HC1 is the VAC counterpart of byte 192, with the same bit
                ' layout: bits 0, 1 and 2 for RCX4, RCX6 and RCX5, and bit 7 for the enable.
                If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                    AnunciadorTemp.VACRCX4 = 1
                Else
                    AnunciadorTemp.VACRCX4 = 0
                End If

                If (EnviaDados.BytesRx(1) And &H2) = &H2 Then
                    AnunciadorTemp.VACRCX6 = 1
                Else
                    AnunciadorTemp.VACRCX6 = 0
                End If

                If (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.VACRCX5 = 1
                Else
                    AnunciadorTemp.VACRCX5 = 0
                End If

                If (EnviaDados.BytesRx(1) And &H80) = &H80 Then
                    AnunciadorTemp.VACHabilitado = 1
                Else
                    AnunciadorTemp.VACHabilitado = 0
                End If

                ' On the repeater models, bit 3 gives VACE9. The "L" read at 1 then replaces
                ' BytesRx, and its eight bits give VACE1 through VACE8.
                If AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011dr" Then
                    If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                        AnunciadorTemp.VACE9 = 1
                    Else
                        AnunciadorTemp.VACE9 = 0
                    End If
                    'INICIO VAC REPETIDOR EE
                    If EnviaDados.fcEnviarDadosConfig("L"c, 1, 0, 0) = False Then Return False
                    ' Bits 0 to 7 of the "L" byte at address 1 map in order to VACE1 through
                    ' VACE8.
                    If (EnviaDados.BytesRx(1) And &H1) = &H1 Then
                        AnunciadorTemp.VACE1 = 1
                    Else
                        AnunciadorTemp.VACE1 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H2) = &H2 Then
                        AnunciadorTemp.VACE2 = 1
                    Else
                        AnunciadorTemp.VACE2 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                        AnunciadorTemp.VACE3 = 1
                    Else
                        AnunciadorTemp.VACE3 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                        AnunciadorTemp.VACE4 = 1
                    Else
                        AnunciadorTemp.VACE4 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H10) = &H10 Then
                        AnunciadorTemp.VACE5 = 1
                    Else
                        AnunciadorTemp.VACE5 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H20) = &H20 Then
                        AnunciadorTemp.VACE6 = 1
                    Else
                        AnunciadorTemp.VACE6 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H40) = &H40 Then
                        AnunciadorTemp.VACE7 = 1
                    Else
                        AnunciadorTemp.VACE7 = 0
                    End If

                    If (EnviaDados.BytesRx(1) And &H80) = &H80 Then
                        AnunciadorTemp.VACE8 = 1
                    Else
                        AnunciadorTemp.VACE8 = 0
                    End If
                End If

                'FIM VAC REPETIDOR
                '************************************************************************************************

                'Le byte 129 (EE)
                If EnviaDados.fcEnviarDadosConfig("l"c, 129, 0, 0) = False Then Return False
                ' Byte 129 is the VAC filter, read just after the VDC filter at 128, with the same
                ' scaling by 2 or 2.5.
                If AnunciadorTemp.Modelo = "ME3011c+" Or AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011d+" Or AnunciadorTemp.Modelo = "ME3011dr" Then
                    AnunciadorTemp.VACFiltro = EnviaDados.BytesRx(1) * 2
                Else
                    AnunciadorTemp.VACFiltro = EnviaDados.BytesRx(1) * 2.5
                End If
                If AnunciadorTemp.Modelo = "ME3011c+" Or AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011d+" Or AnunciadorTemp.Modelo = "ME3011dr" Then

                    ' The VAC prescaler, Ton and Toff live at the "L" addresses &HC1, &H41 and
                    ' &H81, each one above its VDC counterpart. As for VDC, the prescaler is read
                    ' first.
                    If EnviaDados.fcEnviarDadosConfig("L"c, &HC1, 0, 0) = False Then Return False
                    AnunciadorTemp.VACPrescaler = EnviaDados.BytesRx(1)

                    If EnviaDados.fcEnviarDadosConfig("L"c, &H41, 0, 0) = False Then Return False
                    ' The result is raw times 2 times the prescaler, the same as VDCTon. For
                    ' example, a raw value of 4 with prescaler 2 gives 16.
                    AnunciadorTemp.VACTon = EnviaDados.BytesRx(1) * 2 * AnunciadorTemp.VACPrescaler

                    If EnviaDados.fcEnviarDadosConfig("L"c, &H81, 0, 0) = False Then Return False
                    AnunciadorTemp.VACToff = EnviaDados.BytesRx(1) * 2 * AnunciadorTemp.VACPrescaler

                End If


                ' The VAC mode byte at &H41 is decoded with exactly the same siren, activity and
                ' ISA rules as the VDC mode byte at &H40.
                If EnviaDados.fcEnviarDadosConfig("l"c, &H41, 0, 0) = False Then Return False
                If (EnviaDados.BytesRx(1) And &H1) = 0 And (EnviaDados.BytesRx(1) And &H2) = 0 And (EnviaDados.BytesRx(1) And &H4) = 0 Then
                    AnunciadorTemp.VACSireneInterna = 0
                ElseIf (EnviaDados.BytesRx(1) And &H1) = 0 And (EnviaDados.BytesRx(1) And &H2) = 0 And (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.VACSireneInterna = 1
                ElseIf (EnviaDados.BytesRx(1) And &H1) = &H1 And (EnviaDados.BytesRx(1) And &H2) = 0 And (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.VACSireneInterna = 2
                ElseIf (EnviaDados.BytesRx(1) And &H1) = &H1 And (EnviaDados.BytesRx(1) And &H2) = &H2 And (EnviaDados.BytesRx(1) And &H4) = &H4 Then
                    AnunciadorTemp.VACSireneInterna = 3
                End If
                If (EnviaDados.BytesRx(1) And &H8) = &H8 Then
                    AnunciadorTemp.VACAtividade = 0
                Else
                    AnunciadorTemp.VACAtividade = 1
                End If

                ' Same nibble rule as VDCModoISA: 0 gives 7, n gives n - 1, and a byte with bit 7
                ' set leaves the field unchanged.
                If (EnviaDados.BytesRx(1) And &H10) = 0 And (EnviaDados.BytesRx(1) And &H20) = 0 And (EnviaDados.BytesRx(1) And &H40) = 0 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VACModoISA = 7
                ElseIf (EnviaDados.BytesRx(1) And &H10) = &H10 And (EnviaDados.BytesRx(1) And &H20) = 0 And (EnviaDados.BytesRx(1) And &H40) = 0 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VACModoISA = 0
                ElseIf (EnviaDados.BytesRx(1) And &H10) = 0 And (EnviaDados.BytesRx(1) And &H20) = &H20 And (EnviaDados.BytesRx(1) And &H40) = 0 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VACModoISA = 1
                ElseIf (EnviaDados.BytesRx(1) And &H10) = &H10 And (EnviaDados.BytesRx(1) And &H20) = &H20 And (EnviaDados.BytesRx(1) And &H40) = 0 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VACModoISA = 2
                ElseIf (EnviaDados.BytesRx(1) And &H10) = 0 And (EnviaDados.BytesRx(1) And &H20) = 0 And (EnviaDados.BytesRx(1) And &H40) = &H40 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VACModoISA = 3
                ElseIf (EnviaDados.BytesRx(1) And &H10) = &H10 And (EnviaDados.BytesRx(1) And &H20) = 0 And (EnviaDados.BytesRx(1) And &H40) = &H40 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VACModoISA = 4
                ElseIf (EnviaDados.BytesRx(1) And &H10) = 0 And (EnviaDados.BytesRx(1) And &H20) = &H20 And (EnviaDados.BytesRx(1) And &H40) = &H40 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VACModoISA = 5
                ElseIf (EnviaDados.BytesRx(1) And &H10) = &H10 And (EnviaDados.BytesRx(1) And &H20) = &H20 And (EnviaDados.BytesRx(1) And &H40) = &H40 And (EnviaDados.BytesRx(1) And &H80) = 0 Then
                    AnunciadorTemp.VACModoISA = 6
                End If

                'FIM VAC

            End If

            'Obtem os Dados dos Pontos
            frmProcessandoNovaAux.Show(Me)
            ' The wait form is shown owned by this form before the per-point reads start. It is
            ' refreshed again after each point.
            frmProcessandoNovaAux.Refresh()

            stLetraEE = "l"           'Letra para identificar a EE a transmitir (um ou tres toques)
            ' The uppercase letter is used for the second read set, which holds the repeater,
            ' prescaler and on/off bytes of a point.
            stLetraEE2 = "L"
            ' The loop runs once per point, up to the count recomputed above. vetPosLabelAux and
            ' vetLabelsAnOrdem are indexed from 1 in step with it, and PontosTemp is filled at the
            ' same index.
            For nIndex = 1 To AnunciadorTemp.QtdePontos
                'Display the Labels
                lblPonto = vetLabelsAnOrdem(nIndex)
                ' If a label is missing for this index, the read stops with False. The paint timer
                ' is re-enabled before leaving, and the points already stored in PontosTemp
                ' remain.
                If lblPonto Is Nothing Then
                    tmrPintaPontos.Enabled = True
                    Return False
                End If
                ' Tag and description get a single space rather than staying empty. The LED colour
                ' is chosen from the detected model.
                PontoTemp = New Ponto
                PontoTemp.NumPonto = nIndex
                PontoTemp.NomeProjeto = AnunciadorTemp.NomeProjeto
                PontoTemp.IDAnunciador = AnunciadorTemp.IDAnunciador
                PontoTemp.Tag = " "
                PontoTemp.Descricao = " "
                If AnunciadorTemp.Modelo = "ME3011b" Then
                    PontoTemp.Cor = Ponto.corLed.Latao '3
                ElseIf AnunciadorTemp.Modelo = "ME3011c" Or AnunciadorTemp.Modelo = "ME3011c+" Or AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011e" Then
                    PontoTemp.Cor = Ponto.corLed.Amarelo '0
                Else
                    PontoTemp.Cor = Ponto.corLed.Branco '4
                End If

                'Le as configuraçoes dos pontos
                If vetPosLabelAux(nIndex) < 65 Then
                    stLetraEE = "l"
                    stLetraEE2 = "L"
                    nLinhaEE = 1
                    nFirstLineSourceEE = 196
                    nLinhaFiltroEE = 132
                    nLinhaModoEE = 68
                    nFirstLineSourceEE2 = 4
                    nLinhaTonEE = 68
                    nLinhaToffEE = 132
                    nFirstLineOffEE = 196
                    ' The address is the base plus (position - 5). For example, position 10 gives
                    ' source 201, filter 137 and mode 73. Position 64 gives 255, 191 and 127. The
                    ' "L"-side bases (4, 68, 132, 196) are assigned only in this branch.
                    nColuna = vetPosLabelAux(nIndex) - 5  'Pos = 0 60
                    nRestoLinhasEnviar = 0
                ElseIf vetPosLabelAux(nIndex) < 129 Then
                    stLetraEE = "t"
                    nLinhaEE = 2
                    nFirstLineSourceEE = 81
                    nLinhaFiltroEE = 69
                    nLinhaModoEE = 67
                    nColuna = 0
                    nRestoLinhasEnviar = vetPosLabelAux(nIndex) - 65 'Pos = 60 124
                ElseIf vetPosLabelAux(nIndex) < 193 Then
                    stLetraEE = "t"
                    nLinhaEE = 2
                    nFirstLineSourceEE = 145
                    nLinhaFiltroEE = 133
                    nLinhaModoEE = 131
                    nColuna = 0
                    nRestoLinhasEnviar = vetPosLabelAux(nIndex) - 129 'Pos = 124 188
                Else
                    stLetraEE = "t"
                    nLinhaEE = 2
                    nFirstLineSourceEE = 209
                    nLinhaFiltroEE = 197
                    nLinhaModoEE = 195
                    nColuna = 0
                    nRestoLinhasEnviar = vetPosLabelAux(nIndex) - 193 'Pos = 188 252
                End If
                ' For example, with a low position of 10 the source read goes to address 196 + 5 =
                ' 201 with an offset of 0.
                nLinha = nFirstLineSourceEE + nColuna
                ' This source byte gives the point's relay routing: bits 0, 1 and 2 for RCX4, RCX6
                ' and RCX5, bit 7 for the physical input, and bit 3 for E9 on the repeater models.
                If EnviaDados.fcEnviarDadosConfig(stLetraEE, nLinha, nRestoLinhasEnviar, 0) = False Then Return False

                ' nLinhaEE picks which reply byte holds the value: BytesRx(1) for the "l" reads
                ' and BytesRx(2) for the "t" reads.
                If (EnviaDados.BytesRx(nLinhaEE) And &H1) = &H1 Then
                    PontoTemp.RCX4 = 1
                Else
                    PontoTemp.RCX4 = 0
                End If

                ' The e model leaves RCX6 unset for each point, matching its skipped RCX6 system
                ' flags.
                If AnunciadorTemp.Modelo <> "ME3011e" Then
                    If (EnviaDados.BytesRx(nLinhaEE) And &H2) = &H2 Then
                        PontoTemp.RCX6 = 1
                    Else
                        PontoTemp.RCX6 = 0
                    End If
                End If

                If (EnviaDados.BytesRx(nLinhaEE) And &H4) = &H4 Then
                    PontoTemp.RCX5 = 1
                Else
                    PontoTemp.RCX5 = 0
                End If

                If (EnviaDados.BytesRx(nLinhaEE) And &H80) = &H80 Then
                    PontoTemp.EntradaFisica = 1
                Else
                    PontoTemp.EntradaFisica = 0
                End If
                ' For the repeater models the E9 flag comes from bit 3 of the byte just read. E1
                ' to E8 then come from a second read using the uppercase letter at 4 plus the
                ' column.
                If AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011dr" Then
                    If (EnviaDados.BytesRx(nLinhaEE) And &H8) = &H8 Then
                        PontoTemp.E9 = 1
                    Else
                        PontoTemp.E9 = 0
                    End If
                    'inicio ponto de repetidor
                    nLinha = nFirstLineSourceEE2 + nColuna
                    ' This read overwrites BytesRx, so E9 has to be decoded before it. Bits 0 to 7
                    ' of the new reply map to E1 through E8.
                    If EnviaDados.fcEnviarDadosConfig(stLetraEE2, nLinha, nRestoLinhasEnviar, 0) = False Then Return False
                    If (EnviaDados.BytesRx(nLinhaEE) And &H1) = &H1 Then
                        PontoTemp.E1 = 1
                    Else
                        PontoTemp.E1 = 0
                    End If

                    If (EnviaDados.BytesRx(nLinhaEE) And &H2) = &H2 Then
                        PontoTemp.E2 = 1
                    Else
                        PontoTemp.E2 = 0
                    End If

                    If (EnviaDados.BytesRx(nLinhaEE) And &H4) = &H4 Then
                        PontoTemp.E3 = 1
                    Else
                        PontoTemp.E3 = 0
                    End If

                    If (EnviaDados.BytesRx(nLinhaEE) And &H8) = &H8 Then
                        PontoTemp.E4 = 1
                    Else
                        PontoTemp.E4 = 0
                    End If

                    If (EnviaDados.BytesRx(nLinhaEE) And &H10) = &H10 Then
                        PontoTemp.E5 = 1
                    Else
                        PontoTemp.E5 = 0
                    End If

                    If (EnviaDados.BytesRx(nLinhaEE) And &H20) = &H20 Then
                        PontoTemp.E6 = 1
                    Else
                        PontoTemp.E6 = 0
                    End If

                    If (EnviaDados.BytesRx(nLinhaEE) And &H40) = &H40 Then
                        PontoTemp.E7 = 1
                    Else
                        PontoTemp.E7 = 0
                    End If

                    If (EnviaDados.BytesRx(nLinhaEE) And &H80) = &H80 Then
                        PontoTemp.E8 = 1
                    Else
                        PontoTemp.E8 = 0
                    End If
                    'fim ponto repetidor
                End If

                'Le byte 2 (EE)
                nLinha = nLinhaFiltroEE + nColuna
                ' The filter read uses the same letter, offset and reply byte as the source read.
                ' Only the base changes.
                If EnviaDados.fcEnviarDadosConfig(stLetraEE, nLinha, nRestoLinhasEnviar, 0) = False Then Return False
                ' The plus and repeater models scale the filter by 2, and the others by 2.5. For
                ' example, raw 8 gives 16 or 20.
                If AnunciadorTemp.Modelo = "ME3011c+" Or AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011d+" Or AnunciadorTemp.Modelo = "ME3011dr" Then
                    PontoTemp.Filtro = EnviaDados.BytesRx(nLinhaEE) * 2
                Else
                    PontoTemp.Filtro = EnviaDados.BytesRx(nLinhaEE) * 2.5
                End If

                If AnunciadorTemp.Modelo = "ME3011c+" Or AnunciadorTemp.Modelo = "ME3011cr" Or AnunciadorTemp.Modelo = "ME3011d+" Or AnunciadorTemp.Modelo = "ME3011dr" Then
                    'Le byte da prescaler
                    nLinha = nFirstLineOffEE + nColuna
                    ' The per-point prescaler is read first, because the Ton and Toff reads below
                    ' each multiply by it.
                    If EnviaDados.fcEnviarDadosConfig(stLetraEE2, nLinha, nRestoLinhasEnviar, 0) = False Then Return False
                    PontoTemp.Prescaler = EnviaDados.BytesRx(nLinhaEE)
                    'Le byte Tempo On
                    nLinha = nLinhaTonEE + nColuna
                    If EnviaDados.fcEnviarDadosConfig(stLetraEE2, nLinha, nRestoLinhasEnviar, 0) = False Then Return False
                    ' The result is raw times 2 times the prescaler. For example, a raw value of 6
                    ' with prescaler 4 gives 48.
                    PontoTemp.Ton = EnviaDados.BytesRx(nLinhaEE) * 2 * PontoTemp.Prescaler
                    'Le byte Tempo Off
                    nLinha = nLinhaToffEE + nColuna
                    If EnviaDados.fcEnviarDadosConfig(stLetraEE2, nLinha, nRestoLinhasEnviar, 0) = False Then Return False
                    PontoTemp.Toff = EnviaDados.BytesRx(nLinhaEE) * 2 * PontoTemp.Prescaler
                End If
                'Le o byte 1 (EE)
                nLinha = nLinhaModoEE + nColuna
                ' The mode byte is read last for each point and is decoded with the same siren,
                ' activity and ISA rules as the VDC and VAC mode bytes.
                If EnviaDados.fcEnviarDadosConfig(stLetraEE, nLinha, nRestoLinhasEnviar, 0) = False Then Return False

                ' For example, byte &H25 gives siren 2 (bits 101), activity 1 (bit 3 clear) and
                ' ISA 1 (nibble 2). Unlisted low-bit patterns leave SireneInterna unset.
                If (EnviaDados.BytesRx(nLinhaEE) And &H1) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H2) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H4) = 0 Then
                    PontoTemp.SireneInterna = 0
                ElseIf (EnviaDados.BytesRx(nLinhaEE) And &H1) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H2) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H4) = &H4 Then
                    PontoTemp.SireneInterna = 1
                ElseIf (EnviaDados.BytesRx(nLinhaEE) And &H1) = &H1 And (EnviaDados.BytesRx(nLinhaEE) And &H2) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H4) = &H4 Then
                    PontoTemp.SireneInterna = 2
                ElseIf (EnviaDados.BytesRx(nLinhaEE) And &H1) = &H1 And (EnviaDados.BytesRx(nLinhaEE) And &H2) = &H2 And (EnviaDados.BytesRx(nLinhaEE) And &H4) = &H4 Then
                    PontoTemp.SireneInterna = 3
                End If

                If (EnviaDados.BytesRx(nLinhaEE) And &H8) = &H8 Then
                    PontoTemp.Atividade = 0
                Else
                    PontoTemp.Atividade = 1
                End If

                ' A high nibble of 0 gives 7, and n gives n - 1. When bit 7 is set, no branch
                ' matches and ModoISA stays as created.
                If (EnviaDados.BytesRx(nLinhaEE) And &H10) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H20) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H40) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H80) = 0 Then
                    PontoTemp.ModoISA = 7
                ElseIf (EnviaDados.BytesRx(nLinhaEE) And &H10) = &H10 And (EnviaDados.BytesRx(nLinhaEE) And &H20) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H40) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H80) = 0 Then
                    PontoTemp.ModoISA = 0
                ElseIf (EnviaDados.BytesRx(nLinhaEE) And &H10) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H20) = &H20 And (EnviaDados.BytesRx(nLinhaEE) And &H40) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H80) = 0 Then
                    PontoTemp.ModoISA = 1
                ElseIf (EnviaDados.BytesRx(nLinhaEE) And &H10) = &H10 And (EnviaDados.BytesRx(nLinhaEE) And &H20) = &H20 And (EnviaDados.BytesRx(nLinhaEE) And &H40) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H80) = 0 Then
                    PontoTemp.ModoISA = 2
                ElseIf (EnviaDados.BytesRx(nLinhaEE) And &H10) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H20) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H40) = &H40 And (EnviaDados.BytesRx(nLinhaEE) And &H80) = 0 Then
                    PontoTemp.ModoISA = 3
                ElseIf (EnviaDados.BytesRx(nLinhaEE) And &H10) = &H10 And (EnviaDados.BytesRx(nLinhaEE) And &H20) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H40) = &H40 And (EnviaDados.BytesRx(nLinhaEE) And &H80) = 0 Then
                    PontoTemp.ModoISA = 4
                ElseIf (EnviaDados.BytesRx(nLinhaEE) And &H10) = 0 And (EnviaDados.BytesRx(nLinhaEE) And &H20) = &H20 And (EnviaDados.BytesRx(nLinhaEE) And &H40) = &H40 And (EnviaDados.BytesRx(nLinhaEE) And &H80) = 0 Then
                    PontoTemp.ModoISA = 5
                ElseIf (EnviaDados.BytesRx(nLinhaEE) And &H10) = &H10 And (EnviaDados.BytesRx(nLinhaEE) And &H20) = &H20 And (EnviaDados.BytesRx(nLinhaEE) And &H40) = &H40 And (EnviaDados.BytesRx(nLinhaEE) And &H80) = 0 Then
                    PontoTemp.ModoISA = 6
                End If
                ' The finished point is stored at its index, and the working reference is then
                ' cleared so the next pass builds a new Ponto.
                PontosTemp(nIndex) = PontoTemp
                PontoTemp = Nothing
                'Display the Labels
                lblPonto.BackColor = System.Drawing.Color.LightGray
                ' Each label is greyed and repainted as soon as its point has been read, which
                ' shows the progress point by point.
                lblPonto.Refresh()
                ' DoEvents lets the form and the wait window repaint between the slow reads. The
                ' tabs were disabled above, so the user cannot navigate during these pauses.
                System.Windows.Forms.Application.DoEvents()
                frmProcessandoNovaAux.Refresh()
            Next
            ' The paint timer is re-enabled only on this success path and on the missing-label
            ' path, not when a read fails partway.
            tmrPintaPontos.Enabled = True
            Return True

        Catch exError As Exception
            ' Any exception is shown to the user under the software name and then appended to
            ' error.log in the data folder. The method then returns False.
            MsgBox(exError.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, strNomeSoftware)
            ' The log is opened in append mode with Unicode encoding, and each entry is the
            ' current time followed by the full exception text.
            Dim srFile As New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, New System.Text.UnicodeEncoding)
            srFile.WriteLine(Now & "  -  " & exError.ToString)
            srFile.Close()
            Return False
        Finally
            'Libera o Menu
            tbCtrlConfiguracao.Enabled = True
            tbCtrlPainelControle.Enabled = True
            ' The Finally block runs on every Return above, including the early returns, so the
            ' tabs always come back and the wait form is closed even if it was never shown.
            frmProcessandoNovaAux.fcFechar()

            ' Focus is handed back to the main form after the wait window closes.
            frmPrincipalEX.Activate()
        End Try
    End Function

End Class
