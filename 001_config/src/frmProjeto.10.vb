Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares the read settings in AnunciadorTemp against AnunciadorTemp2, then the read points
    ''' in PontosTemp against the open project's points for intAnunciadorAtual. Which fields take
    ''' part depends on the project's Modelo. If anything differs, the user is asked whether to
    ''' adopt the read settings. Yes replaces the project entry and its points but keeps each
    ''' point's Cor, Descricao and Tag. No changes nothing. If nothing differs, an information
    ''' message is shown instead.
    ''' </summary>
    Public Sub fcComparaProjetoAnunciador()
        'Compara as configurações destes anunciador com os que já existem na TELA
        Try
            ' Shared by the point comparison loops and the merge loop below. Point arrays are used
            ' from index 1.
            Dim intI As Integer
            ' Set by the first differing header field or point. It stays False only when
            ' everything compared matched, and that alone selects the no-difference message at the
            ' end.
            Dim blnAlterouAnunciador As Boolean = False

            ' fcObterInfoProjeto runs before any comparison. Every test below reads
            ' AnunciadorTemp2 and AnunciadorTemp, and on Yes it is AnunciadorTemp that becomes the
            ' project entry.
            fcObterInfoProjeto()

            'Comparando dados do anunciador
            If Not vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                ' ME3011e has already been excluded by the enclosing test. Any model not named in
                ' these four tests, ME3011d included, takes this first branch with the base field
                ' list. c+, cr, d+ and dr each fall into exactly one of the two branches further
                ' down, so every non-e model is checked by one list only.
                If Not vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" And Not vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" And Not vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" And Not vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    'Anunciador não é ME3011e nem ME3011c+
                    If AnunciadorTemp2.SLAutomatica <> AnunciadorTemp.SLAutomatica Then
                        ' The ElseIf chain stops at the first differing field; only the flag
                        ' matters, not which field it was. A field added to the annunciator has to
                        ' be added to every model branch that uses it. Otherwise a change in that
                        ' field alone is reported as no difference.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.QtdePontos <> AnunciadorTemp.QtdePontos Then
                        ' A different point count is caught here, at header level. The point loop
                        ' below is therefore never reached when AnunciadorTemp2 and AnunciadorTemp
                        ' disagree on QtdePontos.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.ConfigTeclado <> AnunciadorTemp.ConfigTeclado Then
                        ' Reordering these ElseIf tests never changes the outcome, because every
                        ' branch sets the same flag. It only changes which field ends the chain.
                        ' Removing a test is different: that field then drops out of the
                        ' comparison entirely for every model this list serves.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SLSimultanea <> AnunciadorTemp.SLSimultanea Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TesteLuminoso <> AnunciadorTemp.TesteLuminoso Then
                        ' Example: SLAutomatica, QtdePontos, ConfigTeclado and SLSimultanea are
                        ' equal on both sides, but TesteLuminoso is 1 in AnunciadorTemp2 and 0 in
                        ' AnunciadorTemp. The chain stops here with the flag True. TesteFuncional
                        ' and every later field are never read.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TesteFuncional <> AnunciadorTemp.TesteFuncional Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TesteLuminosoSonoro <> AnunciadorTemp.TesteLuminosoSonoro Then
                        ' The three test settings TesteLuminoso, TesteFuncional and
                        ' TesteLuminosoSonoro are compared separately. A change in just one of
                        ' them is enough to offer the read settings.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SleepSonoro <> AnunciadorTemp.SleepSonoro Then
                        ' SleepSonoro, SleepLuminoso and SleepRemoto are each tested on their own.
                        ' Any single one differing sets the flag, whatever the other two hold.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SleepLuminoso <> AnunciadorTemp.SleepLuminoso Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SleepRemoto <> AnunciadorTemp.SleepRemoto Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SireneInterna <> AnunciadorTemp.SireneInterna Then
                        ' This is the annunciator-level SireneInterna from AnunciadorTemp2 and
                        ' AnunciadorTemp. The per-point SireneInterna is compared separately in
                        ' the point loop below. Either one can lead to the dialog without the
                        ' other.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.EntradaLogica <> AnunciadorTemp.EntradaLogica Then
                        ' EntradaLogica and MestreSincLeds appear in all three non-e lists at this
                        ' same position, straight after SireneInterna.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.MestreSincLeds <> AnunciadorTemp.MestreSincLeds Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX4Energ <> AnunciadorTemp.RCX4Energ Then
                        ' The relay fields come in triples, RCX4, RCX5 and RCX6, for each of the
                        ' Energ, Q and QLQS forms. This list checks all nine; the ME3011e list
                        ' checks only the RCX4 and RCX5 members of each triple.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX5Energ <> AnunciadorTemp.RCX5Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX6Energ <> AnunciadorTemp.RCX6Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX4Q <> AnunciadorTemp.RCX4Q Then
                        ' The Q triple follows the Energ triple directly here. In the cr and dr
                        ' list, E1 to E9 of each form sit between the triples.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX5Q <> AnunciadorTemp.RCX5Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX6Q <> AnunciadorTemp.RCX6Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX4QLQS <> AnunciadorTemp.RCX4QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX5QLQS <> AnunciadorTemp.RCX5QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX6QLQS <> AnunciadorTemp.RCX6QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX4RE <> AnunciadorTemp.RCX4RE Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX5RE <> AnunciadorTemp.RCX5RE Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX6RE <> AnunciadorTemp.RCX6RE Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.AlarmeQuitante <> AnunciadorTemp.AlarmeQuitante Then
                        ' AlarmeQuitante, LedFalha, TempoQS and TempoQL are checked in every model
                        ' list, ME3011e included. A difference in any of them is reported whatever
                        ' the Modelo.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RegistroEventos <> AnunciadorTemp.RegistroEventos Then
                        ' RegistroEventos, RTC, RTCSinc and IRIGB are compared for every model
                        ' except ME3011e.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RTC <> AnunciadorTemp.RTC Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RTCSinc <> AnunciadorTemp.RTCSinc Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.IRIGB <> AnunciadorTemp.IRIGB Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.LedFalha <> AnunciadorTemp.LedFalha Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TempoQS <> AnunciadorTemp.TempoQS Then
                        ' TempoQS and TempoQL are compared by plain inequality. Any difference at
                        ' all sets the flag, with no tolerance.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TempoQL <> AnunciadorTemp.TempoQL Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.Modbus <> AnunciadorTemp.Modbus Then
                        ' Modbus and its parameters Delay485, EnderecoModbus, VelocidadeModbus,
                        ' ParidadeModbus and StopBitsModbus are compared independently. With
                        ' Modbus equal on both sides, a differing EnderecoModbus still sets the
                        ' flag here.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.Delay485 <> AnunciadorTemp.Delay485 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.EnderecoModbus <> AnunciadorTemp.EnderecoModbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VelocidadeModbus <> AnunciadorTemp.VelocidadeModbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.ParidadeModbus <> AnunciadorTemp.ParidadeModbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.StopBitsModbus <> AnunciadorTemp.StopBitsModbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCModoISA <> AnunciadorTemp.VDCModoISA Then
                        ' The VDC block starts here, and the VAC block after it mirrors it field
                        ' for field. In this base list neither block includes Prescaler, Ton, Toff
                        ' or E1 to E9. For the models served here, those fields never affect the
                        ' result.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCAtividade <> AnunciadorTemp.VDCAtividade Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCSireneInterna <> AnunciadorTemp.VDCSireneInterna Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCFiltro <> AnunciadorTemp.VDCFiltro Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCRCX4 <> AnunciadorTemp.VDCRCX4 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCRCX5 <> AnunciadorTemp.VDCRCX5 Then
                        ' VDCRCX4, VDCRCX5 and VDCRCX6 follow VDCFiltro directly in this list. In
                        ' the c+, d+, cr and dr lists, Prescaler, Ton and Toff come first.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCRCX6 <> AnunciadorTemp.VDCRCX6 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCJanelaTeclado <> AnunciadorTemp.VDCJanelaTeclado Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCHabilitado <> AnunciadorTemp.VDCHabilitado Then
                        ' The VDC values above are compared whatever VDCHabilitado holds. No VDC
                        ' field is skipped because of this flag's value.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACModoISA <> AnunciadorTemp.VACModoISA Then
                        ' The VAC block repeats the VDC checks in the same order. A field added to
                        ' one block has to be added to the other as well, or only one side is
                        ' compared.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACAtividade <> AnunciadorTemp.VACAtividade Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACSireneInterna <> AnunciadorTemp.VACSireneInterna Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACFiltro <> AnunciadorTemp.VACFiltro Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACRCX4 <> AnunciadorTemp.VACRCX4 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACRCX5 <> AnunciadorTemp.VACRCX5 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACRCX6 <> AnunciadorTemp.VACRCX6 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACJanelaTeclado <> AnunciadorTemp.VACJanelaTeclado Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACHabilitado <> AnunciadorTemp.VACHabilitado Then
                        ' This is the last test of the base chain. If it passes without a
                        ' mismatch, blnAlterouAnunciador is still False and control reaches the
                        ' point gate below.
                        blnAlterouAnunciador = True
                    End If
                    ' Points are compared only when every header field matched. Once the header
                    ' differs, the outcome is already decided and the per-point work is skipped.
                    If Not blnAlterouAnunciador Then
                        'Anunciador não foi alterado
                        'Vamos comparar os pontos
                        For intI = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                            ' The loop is bounded by the project's QtdePontos and starts at index
                            ' 1. With zero points it does not run, and the points count as
                            ' matching. Cor, Descricao and Tag are not compared, so a point that
                            ' differs only in those counts as unchanged. Exit For stops at the
                            ' first differing point.
                            If PontosAberto(intAnunciadorAtual, intI).ModoISA <> PontosTemp(intI).ModoISA Then
                                ' ModoISA is the first point field tested. A point that differs in
                                ' several fields ends the chain here whenever ModoISA is one of
                                ' them.
                                blnAlterouAnunciador = True
                                ' Exit For leaves intI at the index of the differing point, for
                                ' example 3 when points 1 and 2 matched. Nothing reads that value
                                ' afterwards, because the merge loop below starts again from 1.
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).Atividade <> PontosTemp(intI).Atividade Then
                                blnAlterouAnunciador = True
                                ' The flag alone does not end the For loop, so each branch needs
                                ' its own Exit For. Without it the remaining points would still be
                                ' compared. The outcome would not change, since nothing sets the
                                ' flag back to False.
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).SireneInterna <> PontosTemp(intI).SireneInterna Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).Filtro <> PontosTemp(intI).Filtro Then
                                blnAlterouAnunciador = True
                                ' Filtro is compared here for every model, ME3011e included.
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).RCX4 <> PontosTemp(intI).RCX4 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).RCX5 <> PontosTemp(intI).RCX5 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).RCX6 <> PontosTemp(intI).RCX6 Then
                                blnAlterouAnunciador = True
                                ' RCX6 is compared per point for the base models. The ME3011e
                                ' point loop leaves it out, so there a point differing only in
                                ' RCX6 counts as unchanged.
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).EntradaFisica <> PontosTemp(intI).EntradaFisica Then
                                blnAlterouAnunciador = True
                                ' EntradaFisica is the last point field in every model's loop. A
                                ' point that matches in all eight fields tested here lets the loop
                                ' move on to intI + 1.
                                Exit For
                            End If
                        Next
                    End If
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    'Anunciador é ME3011cr ou ME3011dr
                    If AnunciadorTemp2.SLAutomatica <> AnunciadorTemp.SLAutomatica Then
                        ' ME3011cr and ME3011dr: the base fields plus E1 to E9 in their Energ, Q
                        ' and QLQS forms. On the VDC and VAC side they also add Prescaler, Ton,
                        ' Toff and E1 to E9.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.QtdePontos <> AnunciadorTemp.QtdePontos Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.ConfigTeclado <> AnunciadorTemp.ConfigTeclado Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SLSimultanea <> AnunciadorTemp.SLSimultanea Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TesteLuminoso <> AnunciadorTemp.TesteLuminoso Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TesteFuncional <> AnunciadorTemp.TesteFuncional Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TesteLuminosoSonoro <> AnunciadorTemp.TesteLuminosoSonoro Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SleepSonoro <> AnunciadorTemp.SleepSonoro Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SleepLuminoso <> AnunciadorTemp.SleepLuminoso Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SleepRemoto <> AnunciadorTemp.SleepRemoto Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SireneInterna <> AnunciadorTemp.SireneInterna Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.EntradaLogica <> AnunciadorTemp.EntradaLogica Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.MestreSincLeds <> AnunciadorTemp.MestreSincLeds Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX4Energ <> AnunciadorTemp.RCX4Energ Then
                        ' In the cr and dr list, each relay triple is followed by the nine
                        ' matching E fields. The Energ part therefore runs RCX4Energ, RCX5Energ,
                        ' RCX6Energ, then E1Energ to E9Energ, before the Q part starts.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX5Energ <> AnunciadorTemp.RCX5Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX6Energ <> AnunciadorTemp.RCX6Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E1Energ <> AnunciadorTemp.E1Energ Then
                        ' Example: only E1Energ differs. Under ME3011cr the chain stops here with
                        ' the flag True. The same data under ME3011c+ passes that list untouched,
                        ' because it has no E fields, and the result then depends on the points
                        ' alone.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E2Energ <> AnunciadorTemp.E2Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E3Energ <> AnunciadorTemp.E3Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E4Energ <> AnunciadorTemp.E4Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E5Energ <> AnunciadorTemp.E5Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E6Energ <> AnunciadorTemp.E6Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E7Energ <> AnunciadorTemp.E7Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E8Energ <> AnunciadorTemp.E8Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E9Energ <> AnunciadorTemp.E9Energ Then
                        ' E9Energ closes the Energ run. The E fields are tested one by one, so a
                        ' further E field would need its own ElseIf in the Energ, Q and QLQS runs,
                        ' in both VDC and VAC, and in the point loop.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX4Q <> AnunciadorTemp.RCX4Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX5Q <> AnunciadorTemp.RCX5Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX6Q <> AnunciadorTemp.RCX6Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E1Q <> AnunciadorTemp.E1Q Then
                        ' The Q run has the same pattern as the Energ run: three relay fields,
                        ' then E1Q to E9Q.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E2Q <> AnunciadorTemp.E2Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E3Q <> AnunciadorTemp.E3Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E4Q <> AnunciadorTemp.E4Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E5Q <> AnunciadorTemp.E5Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E6Q <> AnunciadorTemp.E6Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E7Q <> AnunciadorTemp.E7Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E8Q <> AnunciadorTemp.E8Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E9Q <> AnunciadorTemp.E9Q Then
                        ' E9Q closes the Q run, and the QLQS run follows in the same layout.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX4QLQS <> AnunciadorTemp.RCX4QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX5QLQS <> AnunciadorTemp.RCX5QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX6QLQS <> AnunciadorTemp.RCX6QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E1QLQS <> AnunciadorTemp.E1QLQS Then
                        ' Example: everything up to E1QLQS matches, and E1QLQS differs. The flag
                        ' is set here, and AlarmeQuitante and every later field are never read.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E2QLQS <> AnunciadorTemp.E2QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E3QLQS <> AnunciadorTemp.E3QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E4QLQS <> AnunciadorTemp.E4QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E5QLQS <> AnunciadorTemp.E5QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E6QLQS <> AnunciadorTemp.E6QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E7QLQS <> AnunciadorTemp.E7QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E8QLQS <> AnunciadorTemp.E8QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.E9QLQS <> AnunciadorTemp.E9QLQS Then
                        ' This is the last E field of the header part. After it the cr and dr list
                        ' continues exactly like the base list, from AlarmeQuitante through
                        ' StopBitsModbus, in the same order.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.AlarmeQuitante <> AnunciadorTemp.AlarmeQuitante Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RegistroEventos <> AnunciadorTemp.RegistroEventos Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RTC <> AnunciadorTemp.RTC Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RTCSinc <> AnunciadorTemp.RTCSinc Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.IRIGB <> AnunciadorTemp.IRIGB Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.LedFalha <> AnunciadorTemp.LedFalha Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TempoQS <> AnunciadorTemp.TempoQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TempoQL <> AnunciadorTemp.TempoQL Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.Modbus <> AnunciadorTemp.Modbus Then
                        ' Modbus and its five parameters are compared for cr and dr just as in the
                        ' base list. They are not affected by the extra E fields.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.Delay485 <> AnunciadorTemp.Delay485 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.EnderecoModbus <> AnunciadorTemp.EnderecoModbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VelocidadeModbus <> AnunciadorTemp.VelocidadeModbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.ParidadeModbus <> AnunciadorTemp.ParidadeModbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.StopBitsModbus <> AnunciadorTemp.StopBitsModbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCModoISA <> AnunciadorTemp.VDCModoISA Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCAtividade <> AnunciadorTemp.VDCAtividade Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCSireneInterna <> AnunciadorTemp.VDCSireneInterna Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCFiltro <> AnunciadorTemp.VDCFiltro Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCPrescaler <> AnunciadorTemp.VDCPrescaler Then
                        ' VDCPrescaler, VDCTon and VDCToff sit between VDCFiltro and VDCRCX4 here.
                        ' The c+ and d+ list checks the same three at the same point. A change in
                        ' them alone is reported for cr, dr, c+ and d+, but not for base models or
                        ' ME3011e.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCTon <> AnunciadorTemp.VDCTon Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCToff <> AnunciadorTemp.VDCToff Then
                        ' Ton and Toff are separate tests. Swapping their values, for example 2
                        ' and 5 against 5 and 2, sets the flag already at VDCTon.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCRCX4 <> AnunciadorTemp.VDCRCX4 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCRCX5 <> AnunciadorTemp.VDCRCX5 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCRCX6 <> AnunciadorTemp.VDCRCX6 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCE1 <> AnunciadorTemp.VDCE1 Then
                        ' VDCE1 to VDCE9 follow the VDC relay fields and exist only in this list.
                        ' Under ME3011cr, with only VDCE5 differing, the chain reaches this run
                        ' and stops at VDCE5.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCE2 <> AnunciadorTemp.VDCE2 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCE3 <> AnunciadorTemp.VDCE3 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCE4 <> AnunciadorTemp.VDCE4 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCE5 <> AnunciadorTemp.VDCE5 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCE6 <> AnunciadorTemp.VDCE6 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCE7 <> AnunciadorTemp.VDCE7 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCE8 <> AnunciadorTemp.VDCE8 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCE9 <> AnunciadorTemp.VDCE9 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCJanelaTeclado <> AnunciadorTemp.VDCJanelaTeclado Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCHabilitado <> AnunciadorTemp.VDCHabilitado Then
                        ' VDCHabilitado ends the VDC block. The VAC block that follows has the
                        ' same shape, including Prescaler, Ton, Toff and E1 to E9.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACModoISA <> AnunciadorTemp.VACModoISA Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACAtividade <> AnunciadorTemp.VACAtividade Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACSireneInterna <> AnunciadorTemp.VACSireneInterna Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACFiltro <> AnunciadorTemp.VACFiltro Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACPrescaler <> AnunciadorTemp.VACPrescaler Then
                        ' VACPrescaler, VACTon and VACToff mirror the VDC trio above. Both sides
                        ' have to be kept in step when fields are added.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACTon <> AnunciadorTemp.VACTon Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACToff <> AnunciadorTemp.VACToff Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACRCX4 <> AnunciadorTemp.VACRCX4 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACRCX5 <> AnunciadorTemp.VACRCX5 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACRCX6 <> AnunciadorTemp.VACRCX6 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACE1 <> AnunciadorTemp.VACE1 Then
                        ' VACE1 to VACE9 close the VAC electrical fields for cr and dr, before
                        ' VACJanelaTeclado and VACHabilitado.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACE2 <> AnunciadorTemp.VACE2 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACE3 <> AnunciadorTemp.VACE3 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACE4 <> AnunciadorTemp.VACE4 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACE5 <> AnunciadorTemp.VACE5 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACE6 <> AnunciadorTemp.VACE6 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACE7 <> AnunciadorTemp.VACE7 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACE8 <> AnunciadorTemp.VACE8 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACE9 <> AnunciadorTemp.VACE9 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACJanelaTeclado <> AnunciadorTemp.VACJanelaTeclado Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACHabilitado <> AnunciadorTemp.VACHabilitado Then
                        ' This is the last test of the cr and dr chain. Reaching its End If with
                        ' the flag False means every header field in this list matched.
                        blnAlterouAnunciador = True
                    End If
                    ' This is the same gate as in the base branch. The cr and dr point loop, the
                    ' longest of the four, runs only when this branch's header list found no
                    ' difference.
                    If Not blnAlterouAnunciador Then
                        'Anunciador não foi alterado
                        'Vamos comparar os pontos
                        For intI = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                            ' For cr and dr, each point also compares Prescaler, Ton, Toff and E1
                            ' to E9, matching the extra header fields of this branch.
                            If PontosAberto(intAnunciadorAtual, intI).ModoISA <> PontosTemp(intI).ModoISA Then
                                ' For cr and dr, a point can be flagged by any of twenty fields:
                                ' ModoISA, Atividade, SireneInterna, Filtro, Prescaler, Ton, Toff,
                                ' RCX4, RCX5, RCX6, E1 to E9 and EntradaFisica.
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).Atividade <> PontosTemp(intI).Atividade Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).SireneInterna <> PontosTemp(intI).SireneInterna Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).Filtro <> PontosTemp(intI).Filtro Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).Prescaler <> PontosTemp(intI).Prescaler Then
                                ' Per-point Prescaler is compared only in this loop and in the c+
                                ' and d+ loop. For base models and ME3011e, a point that differs
                                ' only in Prescaler, Ton or Toff counts as unchanged.
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).Ton <> PontosTemp(intI).Ton Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).Toff <> PontosTemp(intI).Toff Then
                                blnAlterouAnunciador = True
                                ' Toff is the last of the timing trio. The relay fields RCX4 to
                                ' RCX6 come next, before any E field.
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).RCX4 <> PontosTemp(intI).RCX4 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).RCX5 <> PontosTemp(intI).RCX5 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).RCX6 <> PontosTemp(intI).RCX6 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).E1 <> PontosTemp(intI).E1 Then
                                ' Example: point 2 matches everywhere except E1, which is 0 in the
                                ' project and 1 in the read data. The flag is set here, Exit For
                                ' runs, and points 3 onward are never examined.
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).E2 <> PontosTemp(intI).E2 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).E3 <> PontosTemp(intI).E3 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).E4 <> PontosTemp(intI).E4 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).E5 <> PontosTemp(intI).E5 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).E6 <> PontosTemp(intI).E6 Then
                                blnAlterouAnunciador = True
                                ' As in the header, each E field has its own ElseIf. A point
                                ' differing only in E6 is still caught here after E1 to E5
                                ' matched.
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).E7 <> PontosTemp(intI).E7 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).E8 <> PontosTemp(intI).E8 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).E9 <> PontosTemp(intI).E9 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).EntradaFisica <> PontosTemp(intI).EntradaFisica Then
                                blnAlterouAnunciador = True
                                ' EntradaFisica is checked after all nine E fields, so for cr and
                                ' dr it is reached only by points whose E values all matched.
                                Exit For
                            End If
                        Next
                    End If
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Then
                    'Anunciador é ME3011c+ ou ME3011d+
                    If AnunciadorTemp2.SLAutomatica <> AnunciadorTemp.SLAutomatica Then
                        ' ME3011c+ and ME3011d+: the base fields plus VDC and VAC Prescaler, Ton
                        ' and Toff, without any of the E1 to E9 fields.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.QtdePontos <> AnunciadorTemp.QtdePontos Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.ConfigTeclado <> AnunciadorTemp.ConfigTeclado Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SLSimultanea <> AnunciadorTemp.SLSimultanea Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TesteLuminoso <> AnunciadorTemp.TesteLuminoso Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TesteFuncional <> AnunciadorTemp.TesteFuncional Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TesteLuminosoSonoro <> AnunciadorTemp.TesteLuminosoSonoro Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SleepSonoro <> AnunciadorTemp.SleepSonoro Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SleepLuminoso <> AnunciadorTemp.SleepLuminoso Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SleepRemoto <> AnunciadorTemp.SleepRemoto Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.SireneInterna <> AnunciadorTemp.SireneInterna Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.EntradaLogica <> AnunciadorTemp.EntradaLogica Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.MestreSincLeds <> AnunciadorTemp.MestreSincLeds Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX4Energ <> AnunciadorTemp.RCX4Energ Then
                        ' The c+ and d+ relay section is identical to the base list: the three
                        ' Energ, the three Q and the three QLQS fields, with no E fields between
                        ' them.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX5Energ <> AnunciadorTemp.RCX5Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX6Energ <> AnunciadorTemp.RCX6Energ Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX4Q <> AnunciadorTemp.RCX4Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX5Q <> AnunciadorTemp.RCX5Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX6Q <> AnunciadorTemp.RCX6Q Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX4QLQS <> AnunciadorTemp.RCX4QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX5QLQS <> AnunciadorTemp.RCX5QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RCX6QLQS <> AnunciadorTemp.RCX6QLQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.AlarmeQuitante <> AnunciadorTemp.AlarmeQuitante Then
                        ' The c+ and d+ list checks the same alarm, clock and Modbus fields as the
                        ' base list, in the same order.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RegistroEventos <> AnunciadorTemp.RegistroEventos Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RTC <> AnunciadorTemp.RTC Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.RTCSinc <> AnunciadorTemp.RTCSinc Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.IRIGB <> AnunciadorTemp.IRIGB Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.LedFalha <> AnunciadorTemp.LedFalha Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TempoQS <> AnunciadorTemp.TempoQS Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.TempoQL <> AnunciadorTemp.TempoQL Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.Modbus <> AnunciadorTemp.Modbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.Delay485 <> AnunciadorTemp.Delay485 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.EnderecoModbus <> AnunciadorTemp.EnderecoModbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VelocidadeModbus <> AnunciadorTemp.VelocidadeModbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.ParidadeModbus <> AnunciadorTemp.ParidadeModbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.StopBitsModbus <> AnunciadorTemp.StopBitsModbus Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCModoISA <> AnunciadorTemp.VDCModoISA Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCAtividade <> AnunciadorTemp.VDCAtividade Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCSireneInterna <> AnunciadorTemp.VDCSireneInterna Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCFiltro <> AnunciadorTemp.VDCFiltro Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCPrescaler <> AnunciadorTemp.VDCPrescaler Then
                        ' Compared with the base list, the c+ and d+ list adds only these three
                        ' fields after VDCFiltro and the matching three after VACFiltro. Under
                        ' ME3011c+, a VDCPrescaler of 4 against 8 sets the flag here, while a base
                        ' model would pass the same data.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCTon <> AnunciadorTemp.VDCTon Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCToff <> AnunciadorTemp.VDCToff Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCRCX4 <> AnunciadorTemp.VDCRCX4 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCRCX5 <> AnunciadorTemp.VDCRCX5 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCRCX6 <> AnunciadorTemp.VDCRCX6 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCJanelaTeclado <> AnunciadorTemp.VDCJanelaTeclado Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VDCHabilitado <> AnunciadorTemp.VDCHabilitado Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACModoISA <> AnunciadorTemp.VACModoISA Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACAtividade <> AnunciadorTemp.VACAtividade Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACSireneInterna <> AnunciadorTemp.VACSireneInterna Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACFiltro <> AnunciadorTemp.VACFiltro Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACPrescaler <> AnunciadorTemp.VACPrescaler Then
                        ' The VAC trio mirrors the VDC trio above it at the matching position.
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACTon <> AnunciadorTemp.VACTon Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACToff <> AnunciadorTemp.VACToff Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACRCX4 <> AnunciadorTemp.VACRCX4 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACRCX5 <> AnunciadorTemp.VACRCX5 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACRCX6 <> AnunciadorTemp.VACRCX6 Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACJanelaTeclado <> AnunciadorTemp.VACJanelaTeclado Then
                        blnAlterouAnunciador = True
                    ElseIf AnunciadorTemp2.VACHabilitado <> AnunciadorTemp.VACHabilitado Then
                        ' This is the last test of the c+ and d+ chain. A mismatch anywhere above
                        ' it has already ended the chain.
                        blnAlterouAnunciador = True
                    End If
                    ' Same gate as in the other non-e branches: the point loop below runs only
                    ' when the c+ and d+ header list found nothing.
                    If Not blnAlterouAnunciador Then
                        'Anunciador não foi alterado
                        'Vamos comparar os pontos
                        For intI = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                            ' Points here compare Prescaler, Ton and Toff on top of the base point
                            ' fields, but no E1 to E9.
                            If PontosAberto(intAnunciadorAtual, intI).ModoISA <> PontosTemp(intI).ModoISA Then
                                ' For c+ and d+, a point can be flagged by eleven fields: the
                                ' eight base point fields plus Prescaler, Ton and Toff.
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).Atividade <> PontosTemp(intI).Atividade Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).SireneInterna <> PontosTemp(intI).SireneInterna Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).Filtro <> PontosTemp(intI).Filtro Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).Prescaler <> PontosTemp(intI).Prescaler Then
                                ' Prescaler, Ton and Toff are tested per point here in the same
                                ' order as in the cr and dr loop, but no E1 to E9 follow them.
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).Ton <> PontosTemp(intI).Ton Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).Toff <> PontosTemp(intI).Toff Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).RCX4 <> PontosTemp(intI).RCX4 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).RCX5 <> PontosTemp(intI).RCX5 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).RCX6 <> PontosTemp(intI).RCX6 Then
                                blnAlterouAnunciador = True
                                Exit For
                            ElseIf PontosAberto(intAnunciadorAtual, intI).EntradaFisica <> PontosTemp(intI).EntradaFisica Then
                                blnAlterouAnunciador = True
                                ' Here EntradaFisica comes straight after RCX6, because this loop
                                ' has no E fields.
                                Exit For
                            End If
                        Next
                    End If

                End If
            Else
                'Anunciador é ME3011e
                If AnunciadorTemp2.SLAutomatica <> AnunciadorTemp.SLAutomatica Then
                    ' ME3011e uses a shorter list. It has no ConfigTeclado, sleep settings,
                    ' EntradaLogica, MestreSincLeds, RCX6, RegistroEventos, RTC, RTCSinc, IRIGB,
                    ' Modbus or VDC and VAC fields. A difference only in one of those is not
                    ' reported for this model.
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.QtdePontos <> AnunciadorTemp.QtdePontos Then
                    ' QtdePontos is compared for ME3011e as for every other model. A different
                    ' count ends the chain before any relay field is read.
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.SLSimultanea <> AnunciadorTemp.SLSimultanea Then
                    ' Because ConfigTeclado is absent from this list, SLSimultanea is the third
                    ' header field tested for ME3011e.
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.TesteLuminoso <> AnunciadorTemp.TesteLuminoso Then
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.TesteFuncional <> AnunciadorTemp.TesteFuncional Then
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.TesteLuminosoSonoro <> AnunciadorTemp.TesteLuminosoSonoro Then
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.SireneInterna <> AnunciadorTemp.SireneInterna Then
                    ' SireneInterna is the last general setting in the ME3011e list. After it come
                    ' only relay and alarm fields.
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.RCX4Energ <> AnunciadorTemp.RCX4Energ Then
                    ' For ME3011e each relay form has two tests, RCX4 and RCX5, so Energ, Q and
                    ' QLQS together take six.
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.RCX5Energ <> AnunciadorTemp.RCX5Energ Then
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.RCX4Q <> AnunciadorTemp.RCX4Q Then
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.RCX5Q <> AnunciadorTemp.RCX5Q Then
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.RCX4QLQS <> AnunciadorTemp.RCX4QLQS Then
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.RCX5QLQS <> AnunciadorTemp.RCX5QLQS Then
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.AlarmeQuitante <> AnunciadorTemp.AlarmeQuitante Then
                    ' AlarmeQuitante, LedFalha, TempoQS and TempoQL make up the end of the ME3011e
                    ' list. They are the same four fields that every other list also checks.
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.LedFalha <> AnunciadorTemp.LedFalha Then
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.TempoQS <> AnunciadorTemp.TempoQS Then
                    blnAlterouAnunciador = True
                ElseIf AnunciadorTemp2.TempoQL <> AnunciadorTemp.TempoQL Then
                    ' TempoQL is the last ME3011e test. Fields the list does not name, even if
                    ' they differ, cannot set the flag for this model.
                    blnAlterouAnunciador = True
                End If
                ' The ME3011e point loop is gated the same way as the others. It runs only when
                ' the seventeen header tests above all passed.
                If Not blnAlterouAnunciador Then
                    'Anunciador não foi alterado
                    'Vamos comparar os pontos
                    For intI = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                        ' Among the relay fields, ME3011e points compare only RCX4 and RCX5, in
                        ' line with the header list above.
                        If PontosAberto(intAnunciadorAtual, intI).ModoISA <> PontosTemp(intI).ModoISA Then
                            ' For ME3011e, a point can be flagged by seven fields: ModoISA,
                            ' Atividade, SireneInterna, Filtro, RCX4, RCX5 and EntradaFisica.
                            blnAlterouAnunciador = True
                            Exit For
                        ElseIf PontosAberto(intAnunciadorAtual, intI).Atividade <> PontosTemp(intI).Atividade Then
                            blnAlterouAnunciador = True
                            Exit For
                        ElseIf PontosAberto(intAnunciadorAtual, intI).SireneInterna <> PontosTemp(intI).SireneInterna Then
                            blnAlterouAnunciador = True
                            Exit For
                        ElseIf PontosAberto(intAnunciadorAtual, intI).Filtro <> PontosTemp(intI).Filtro Then
                            blnAlterouAnunciador = True
                            Exit For
                        ElseIf PontosAberto(intAnunciadorAtual, intI).RCX4 <> PontosTemp(intI).RCX4 Then
                            blnAlterouAnunciador = True
                            Exit For
                        ElseIf PontosAberto(intAnunciadorAtual, intI).RCX5 <> PontosTemp(intI).RCX5 Then
                            blnAlterouAnunciador = True
                            ' RCX5 is the last relay field compared per point for ME3011e. A point
                            ' differing only in RCX6 passes, as does one differing only in
                            ' Prescaler, Ton, Toff or E1 to E9.
                            Exit For
                        ElseIf PontosAberto(intAnunciadorAtual, intI).EntradaFisica <> PontosTemp(intI).EntradaFisica Then
                            blnAlterouAnunciador = True
                            ' Exit For here also ends the ME3011e loop at the first differing
                            ' point. Later points are left unexamined.
                            Exit For
                        End If
                    Next
                End If
            End If

            ' The flag covers header and point differences alike, so the dialog cannot say which
            ' of them differed.
            If blnAlterouAnunciador Then
                ' Texts 207 and 208 come from vetTextosIdioma, so the wording follows the loaded
                ' language. Only Yes adopts anything. Any other answer leaves the project,
                ' AnunciadorTemp and PontosTemp as they are.
                If MsgBox(vetTextosIdioma(207), MsgBoxStyle.YesNo, strNomeSoftware) = MsgBoxResult.Yes Then 'Projeto e anunciador apresentam parâmetros diferentes para o anunciador em questão. Deseja utilizar as configurações do projeto armazenadas no anunciador?

                    ' This test reads the project's Modelo before the entry is replaced. Modelo is
                    ' not among the compared fields, so after the assignment below the project
                    ' takes whatever Modelo AnunciadorTemp carries, even if it is a different
                    ' model.
                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Then
                        ' Only ME3011d gets its formation through fcChangeME3011dFormation, using
                        ' the read Formacao. Formacao is not compared anywhere, so on Yes it can
                        ' change even though no test looked at it.
                        fcChangeME3011dFormation(AnunciadorTemp.Formacao)
                    Else
                        ' Every model other than ME3011d, ME3011e included, has the read Formacao
                        ' written straight into the combo box. The project entry still holds the
                        ' old values at this point, so any code that reacts to this change and
                        ' reads that entry sees the old settings.
                        cmbBxFormacao.Text = AnunciadorTemp.Formacao
                    End If

                    ' From here on, the project entry for this annunciator holds the read
                    ' settings. Every later read of vetAnunciadoresAberto(intAnunciadorAtual) sees
                    ' the adopted values, including fcAtualizarDadosProjeto and the loop bound
                    ' below.
                    vetAnunciadoresAberto(intAnunciadorAtual) = AnunciadorTemp
                    ' AnunciadorTemp is emptied once adopted, so it has to be filled again before
                    ' this comparison can run a second time.
                    AnunciadorTemp = Nothing

                    'Gravando dados do equipamento
                    Call fcAtualizarDadosProjeto()

                    ' The bound is the adopted QtdePontos. Example: if AnunciadorTemp.QtdePontos
                    ' was 16, intI runs from 1 to 16 and merges PontosTemp(1) to PontosTemp(16),
                    ' whatever count the project had before.
                    For intI = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                        ' Cor, Descricao and Tag are the point fields the comparison above never
                        ' looks at, and the only ones carried over from the project.
                        PontosTemp(intI).Cor = PontosAberto(intAnunciadorAtual, intI).Cor
                        ' Cor, Descricao and Tag are copied by index. Each one stays attached to
                        ' its point position intI, not to any other value of the point.
                        PontosTemp(intI).Descricao = PontosAberto(intAnunciadorAtual, intI).Descricao
                        ' Tag is the last of the three preserved fields. A new point field that
                        ' has to survive adoption needs its own copy line here, before the
                        ' assignment that follows.
                        PontosTemp(intI).Tag = PontosAberto(intAnunciadorAtual, intI).Tag
                        ' Cor, Descricao and Tag were just copied from the project point into the
                        ' read point. Overwriting the project point here therefore keeps those
                        ' three fields and takes every other field from the read data. If this
                        ' assignment moved above the three copies, the project's colour,
                        ' description and tag would be lost.
                        PontosAberto(intAnunciadorAtual, intI) = PontosTemp(intI)
                        ' Each read point is cleared once merged. PontosTemp entries above the
                        ' loop bound are left as they were.
                        PontosTemp(intI) = Nothing
                    Next

                    ' The 4 is a fixed position in tbCtrlConfiguracao. If its tabs are added or
                    ' reordered, this test and the reselection below have to change together.
                    If tbCtrlConfiguracao.SelectedIndex = 4 Then
                        ' The detour changes SelectedIndex twice, so the change event is raised
                        ' for index 0 and then for index 4. Any handler runs once for each.
                        tbCtrlConfiguracao.SelectedIndex = 0
                        ' Setting SelectedIndex to the value it already has raises no
                        ' SelectedIndexChanged event in Windows Forms. So the control goes to tab
                        ' 0 and back to 4, which makes that tab's change handling run again
                        ' against the points just adopted. This happens only when tab 4 is the one
                        ' showing; any other tab gets no refresh here.
                        Me.tbCtrlConfiguracao.SelectedIndex = 4
                    End If

                End If
            Else 'blnAlterouAnunciador false
                ' Reached only when every compared field and point matched. AnunciadorTemp and
                ' PontosTemp are not cleared on this path.
                MsgBox(vetTextosIdioma(208), MsgBoxStyle.Information, strNomeSoftware) 'Não existem diferenças entre as configurações deste anunciador e as armazenadas no projeto!
            End If

        Catch ex As Exception
            ' Throw ex rethrows the same exception object, but in .NET it resets the stack trace
            ' to this line. If it is raised after the Yes path has replaced the project entry,
            ' that entry stays replaced, and only the points before the failing index have been
            ' merged.
            Throw ex
        End Try

    End Sub
End Class
