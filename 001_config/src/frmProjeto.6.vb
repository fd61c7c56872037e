' Fits the project form and its controls to the screen, and copies the settings of the annunciator
' being edited into the configuration controls. fcRedimensiona measures the maximized window,
' returns to normal state, then sizes and places each control from sizes it has already set.
' fcAtualizarDadosProjeto reads the shared record vetAnunciadoresAberto(intAnunciadorAtual) and
' uses its Modelo string to choose which groups of controls are loaded and which are left as they
' were. Both methods pass any exception back to their caller.
Imports System.Math
Imports DME111027.DME11

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

    'Redimenciona formulário
    Private Sub fcRedimensiona()
        ' Every exception raised while laying out is rethrown in the Catch below, so the caller
        ' decides how to handle a failed resize.
        Try

            'Define tamanho do form
            WindowState = FormWindowState.Maximized
            ' The window is maximized only to read the usable screen size; Width and Height read
            ' now hold the maximized size. Switching back to Normal right after is what lets the
            ' explicit Size and Location below take effect.
            Dim intWidth As Integer = Width
            Dim intHeight As Integer = Height
            WindowState = FormWindowState.Normal

            'Centraliza e define posição do form
            StartPosition = FormStartPosition.CenterScreen
            ' The form is made 28 pixels narrower and 40 pixels shorter than the maximized window
            ' and placed at (9, 2). For example, a maximized 1936 x 1056 window gives a 1908 x
            ' 1016 form.
            Size = New Point(intWidth - 28, intHeight - 40)
            Location = New Point(9, 2)

            'Define tamanho do catálogo de componentes
            pctBxTelaAnunciador.Size = New Point(Me.Size.Width - 24 - Me.tbCtrlPainelControle.Size.Width, Me.Size.Height - 8 - Me.tbCtrlConfiguracao.Size.Height - 8 - 8)
            ' The picture box sized just above takes the form width minus 24 and the control panel
            ' tab width, and the form height minus the configuration tab height and 24. The panel
            ' inside it is 40 pixels smaller each way: a 1000 x 700 picture box gives a 960 x 660
            ' panel. Every placement below reads these two sizes, so they must be set first.
            pnEspacoAnunciador.Size = New Point(Me.pctBxTelaAnunciador.Size.Width - 40, pctBxTelaAnunciador.Size.Height - 40)

            'Define posição do painel de configuração
            If Size.Width - 8 - tbCtrlConfiguracao.Size.Width > pctBxTelaAnunciador.Location.X Then
                ' When the configuration tab ends to the right of the picture box's left edge, it
                ' is centred under the picture box and sits 8 pixels above the form's bottom. For
                ' example, a picture box 1000 wide at X 300 and a tab 400 wide give X = 500 - 200
                ' + 300 = 600. CInt rounds the Double result to whole pixels.
                tbCtrlConfiguracao.Location = New Point(CInt(pctBxTelaAnunciador.Size.Width / 2 - tbCtrlConfiguracao.Size.Width / 2 + pctBxTelaAnunciador.Location.X), Me.Size.Height - 8 - tbCtrlConfiguracao.Size.Height)
            Else
                ' Otherwise the tab is aligned 8 pixels in from the form's right and bottom edges.
                tbCtrlConfiguracao.Location = New Point(Size.Width - 8 - tbCtrlConfiguracao.Size.Width, Size.Height - 8 - tbCtrlConfiguracao.Size.Height)
            End If

            'Define tamanho e posição das barras de rolagem
            scrBrMoveH.Location = New Point(pctBxTelaAnunciador.Location.X + 16, CInt(pctBxTelaAnunciador.Size.Height + 8 - scrBrMoveH.Size.Height / 2 - 16))
            ' The horizontal bar above is placed 16 pixels in from the picture box's left edge,
            ' near its bottom. Its width is 16 less than the panel's width, and its height is left
            ' as designed.
            scrBrMoveH.Size = New Point(pnEspacoAnunciador.Size.Width - 16, scrBrMoveH.Size.Height)
            ' The vertical bar goes near the picture box's right edge and 16 pixels below its top.
            ' Halving its width gives a Double, so CInt rounds it, and a .5 result goes to the
            ' even integer.
            scrBrMoveV.Location = New Point(CInt(pctBxTelaAnunciador.Size.Width + pctBxTelaAnunciador.Location.X - scrBrMoveV.Size.Width / 2 - 16), pctBxTelaAnunciador.Location.Y + 16)
            ' Its height is 16 less than the panel's height, matching the horizontal bar. The logo
            ' below is placed 2 pixels past the panel's bottom right corner, so it moves whenever
            ' the panel is resized.
            scrBrMoveV.Size = New Point(scrBrMoveV.Size.Width, pnEspacoAnunciador.Size.Height - 16)

            'Define posição da logo Selbevio
            pctBxLogoSelbevio.Location = New Point(pnEspacoAnunciador.Location.X + pnEspacoAnunciador.Size.Width + 2, pnEspacoAnunciador.Location.Y + pnEspacoAnunciador.Size.Height + 2)

        Catch ex As Exception
            ' Rethrows the layout error to the caller.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Fills the controls from the current annunciator record. intAnunciadorAtual must be a valid
    ''' index into vetAnunciadoresAberto. Controls skipped for the current model keep the values
    ''' they had before, except the three RE checkboxes, which are reset.
    ''' </summary>
    Public Sub fcAtualizarDadosProjeto()
        Try
            ' The models ME3011d, ME3011d+ and ME3011dr only show their formation as label text.
            ' All other models rebuild the formation combo and select an entry in it.
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                lblCurrentFormation.Text = vetAnunciadoresAberto(intAnunciadorAtual).Formacao
            Else
                ' blnEstado records whether the combo started out disabled. It is enabled while
                ' its list and text are replaced, then disabled again, so the call leaves its
                ' Enabled state as it found it.
                Dim blnEstado As Boolean = False
                If cmbBxFormacao.Enabled = False Then
                    blnEstado = True
                End If

                If blnEstado Then
                    cmbBxFormacao.Enabled = True
                End If
                ' The list is rebuilt from the model and FormacaoH before the text is set.
                ' GetFriendlyFormation then sets the text to the display form of the stored
                ' Formacao, chosen against the fresh list.
                Call fcGeraFormacoesDisponiveis(vetAnunciadoresAberto(intAnunciadorAtual).Modelo, vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH)
                cmbBxFormacao.Text = GetFriendlyFormation(vetAnunciadoresAberto(intAnunciadorAtual).Modelo, vetAnunciadoresAberto(intAnunciadorAtual).Formacao)
                If blnEstado Then
                    cmbBxFormacao.Enabled = False
                End If
            End If

            'Inicializa pontos comuns
            chkBxRCX4RE.Checked = False
            ' The RE checkboxes are cleared first because only one branch further down reloads
            ' them. Without this, a model that skips that branch would still show the checks of
            ' the annunciator loaded before it.
            chkBxRCX5RE.Checked = False
            chkBxRCX6RE.Checked = False

            'Inicializa valores configurados
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e" Then

                'Carrega valores
                chkBxConfigTeclado.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).ConfigTeclado))
                ' CBool(Math.Abs(x)) turns any nonzero stored value into True and zero into False.
                ' For example, -1 gives Abs 1, which is True.
                chkBxSleepSonoro.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).SleepSonoro))
                chkBxSleepLuminoso.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).SleepLuminoso))
                chkBxSleepRemoto.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).SleepRemoto))
                chkBxEntradaLogica.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).EntradaLogica))
                chkBxMestreSincLeds.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).MestreSincLeds))
                chkBxRCX6Energ.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RCX6Energ))
                chkBxRCX6Q.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RCX6Q))
                chkBxRCX6QLQS.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RCX6QLQS))
                chkBxRegistroEventos.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RegistroEventos))
                chkBxRTC.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RTC))
                chkBxRTCSinc.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RTCSinc))
                chkBxIRIGB.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).IRIGB))
                chkBxModbus.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).Modbus))
                ' The numeric Modbus fields are assigned as text through implicit conversion, so
                ' the combos and boxes show the stored numbers as they are.
                txtBxDelay485.Text = vetAnunciadoresAberto(intAnunciadorAtual).Delay485
                nUDEndereco.Text = vetAnunciadoresAberto(intAnunciadorAtual).EnderecoModbus
                cmbBxVelocidade.Text = vetAnunciadoresAberto(intAnunciadorAtual).VelocidadeModbus
                ' ParidadeModbus is used directly as an index. A value outside the combo's item
                ' range makes the ComboBox throw ArgumentOutOfRangeException, which the Catch
                ' passes to the caller.
                cmbBxParidade.SelectedIndex = vetAnunciadoresAberto(intAnunciadorAtual).ParidadeModbus
                cmbBxBitsParada.Text = vetAnunciadoresAberto(intAnunciadorAtual).StopBitsModbus

                'Exibe opções de VDC
                chkBxVDCHabilitado.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCHabilitado))

                'Exibe opções do Central de Testes
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then

                    'Energização
                    chkBxE1Energ.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E1Energ))
                    ' The nine energization inputs E1 to E9 exist only on ME3011cr and ME3011dr.
                    ' On other models these checkboxes are not touched.
                    chkBxE2Energ.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E2Energ))
                    chkBxE3Energ.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E3Energ))
                    chkBxE4Energ.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E4Energ))
                    chkBxE5Energ.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E5Energ))
                    chkBxE6Energ.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E6Energ))
                    chkBxE7Energ.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E7Energ))
                    chkBxE8Energ.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E8Energ))
                    chkBxE9Energ.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E9Energ))

                    'Quitação
                    chkBxE1Q.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E1Q))
                    ' Each input has a Q flag and a QLQS flag, loaded in pairs for E1 to E9.
                    chkBxE1QLQS.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E1QLQS))
                    chkBxE2Q.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E2Q))
                    chkBxE2QLQS.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E2QLQS))
                    chkBxE3Q.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E3Q))
                    chkBxE3QLQS.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E3QLQS))
                    chkBxE4Q.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E4Q))
                    chkBxE4QLQS.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E4QLQS))
                    chkBxE5Q.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E5Q))
                    chkBxE5QLQS.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E5QLQS))
                    chkBxE6Q.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E6Q))
                    chkBxE6QLQS.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E6QLQS))
                    chkBxE7Q.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E7Q))
                    chkBxE7QLQS.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E7QLQS))
                    chkBxE8Q.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E8Q))
                    chkBxE8QLQS.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E8QLQS))
                    chkBxE9Q.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E9Q))
                    chkBxE9QLQS.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).E9QLQS))

                End If

                ' ME3011c+, cr, d+ and dr show VDC and VAC timing. The other models, except
                ' ME3011e, load the three RE relay flags instead.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then

                    'Exibe informações do VDC
                    Dim strResultado As String
                    ' Times of 1000 ms or more are shown in whole seconds, with CInt rounding
                    ' halves to even. For example, 2500 becomes 2.5, then "2 s"; 1500 also becomes
                    ' "2 s"; 750 stays "750 ms". This means a stored value that is not a whole
                    ' number of seconds is shown only approximately.
                    If vetAnunciadoresAberto(intAnunciadorAtual).VDCTon >= 1000 Then
                        strResultado = CStr(CInt(vetAnunciadoresAberto(intAnunciadorAtual).VDCTon / 1000)) & " s"
                    Else
                        strResultado = CStr(vetAnunciadoresAberto(intAnunciadorAtual).VDCTon) & " ms"
                    End If

                    cmbBxVDCTon.Text = strResultado
                    ' CalculateVDCToffValues runs with the stored prescaler after the Ton text is
                    ' set and before the Toff text is written. Keep this order so whatever it does
                    ' to the Toff choices is done before the stored Toff value is shown.
                    CalculateVDCToffValues(vetAnunciadoresAberto(intAnunciadorAtual).VDCPrescaler)

                    If vetAnunciadoresAberto(intAnunciadorAtual).VDCToff >= 1000 Then
                        strResultado = CStr(CInt(vetAnunciadoresAberto(intAnunciadorAtual).VDCToff / 1000)) & " s"
                    Else
                        strResultado = CStr(vetAnunciadoresAberto(intAnunciadorAtual).VDCToff) & " ms"
                    End If

                    ' The Toff time is formatted with the same seconds-or-milliseconds rule as
                    ' Ton.
                    cmbBxVDCToff.Text = strResultado

                    'Exibe informações do VAC
                    If vetAnunciadoresAberto(intAnunciadorAtual).VACTon >= 1000 Then
                        strResultado = CStr(CInt(vetAnunciadoresAberto(intAnunciadorAtual).VACTon / 1000)) & " s"
                    Else
                        strResultado = CStr(vetAnunciadoresAberto(intAnunciadorAtual).VACTon) & " ms"
                    End If

                    cmbBxVACTon.Text = strResultado
                    ' Same ordering as the VDC block: the prescaler call comes before the VAC Toff
                    ' text is written.
                    CalculateVACToffValues(vetAnunciadoresAberto(intAnunciadorAtual).VACPrescaler)

                    If vetAnunciadoresAberto(intAnunciadorAtual).VACToff >= 1000 Then
                        strResultado = CStr(CInt(vetAnunciadoresAberto(intAnunciadorAtual).VACToff / 1000)) & " s"
                    Else
                        strResultado = CStr(vetAnunciadoresAberto(intAnunciadorAtual).VACToff) & " ms"
                    End If

                    cmbBxVACToff.Text = strResultado

                Else
                    ' The RE relay flags are reloaded only here; for the four timing models they
                    ' stay cleared from the reset above.
                    chkBxRCX4RE.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RCX4RE))
                    chkBxRCX5RE.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RCX5RE))
                    chkBxRCX6RE.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RCX6RE))
                End If

                'Exibe opções do VDC
                If chkBxVDCHabilitado.Checked Then
                    ' These VDC detail controls are loaded only when the checkbox just set from
                    ' VDCHabilitado is checked. When it is unchecked they keep the previous
                    ' values. VDCModoISA, VDCAtividade and VDCSireneInterna must be valid item
                    ' indexes for their combos.
                    cmbBxVDCModoISA.SelectedIndex = vetAnunciadoresAberto(intAnunciadorAtual).VDCModoISA
                    cmbBxVDCAtividade.SelectedIndex = vetAnunciadoresAberto(intAnunciadorAtual).VDCAtividade
                    cmbBxVDCSireneInterna.SelectedIndex = vetAnunciadoresAberto(intAnunciadorAtual).VDCSireneInterna
                    txtBxVDCFiltro.Text = vetAnunciadoresAberto(intAnunciadorAtual).VDCFiltro
                    chkBxVDCRCX4.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCRCX4))
                    chkBxVDCRCX5.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCRCX5))
                    chkBxVDCRCX6.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCRCX6))

                    ' Per-input VDC flags exist only for the models with inputs E1 to E9.
                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                        chkBxVDCE1.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCE1))
                        chkBxVDCE2.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCE2))
                        chkBxVDCE3.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCE3))
                        chkBxVDCE4.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCE4))
                        chkBxVDCE5.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCE5))
                        chkBxVDCE6.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCE6))
                        chkBxVDCE7.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCE7))
                        chkBxVDCE8.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCE8))
                        chkBxVDCE9.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCE9))
                    End If

                    ' Loaded for every model whose VDC option is enabled, whether or not it has
                    ' the per-input flags.
                    chkBxVDCJanelaTeclado.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VDCJanelaTeclado))
                End If

                'Exibe opções do VAC
                chkBxVACHabilitado.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACHabilitado))

                ' Same rule as VDC: the VAC details are loaded only when the checkbox set from
                ' VACHabilitado is checked.
                If chkBxVACHabilitado.Checked Then
                    cmbBxVACModoISA.SelectedIndex = vetAnunciadoresAberto(intAnunciadorAtual).VACModoISA
                    cmbBxVACAtividade.SelectedIndex = vetAnunciadoresAberto(intAnunciadorAtual).VACAtividade
                    cmbBxVACSireneInterna.SelectedIndex = vetAnunciadoresAberto(intAnunciadorAtual).VACSireneInterna
                    txtBxVACFiltro.Text = vetAnunciadoresAberto(intAnunciadorAtual).VACFiltro
                    chkBxVACRCX4.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACRCX4))
                    chkBxVACRCX5.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACRCX5))
                    chkBxVACRCX6.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACRCX6))

                    ' Per-input VAC flags apply only to ME3011cr and ME3011dr.
                    If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                        chkBxVACE1.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACE1))
                        chkBxVACE2.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACE2))
                        chkBxVACE3.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACE3))
                        chkBxVACE4.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACE4))
                        chkBxVACE5.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACE5))
                        chkBxVACE6.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACE6))
                        chkBxVACE7.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACE7))
                        chkBxVACE8.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACE8))
                        chkBxVACE9.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACE9))
                    End If

                    ' VACJanelaTeclado is loaded whenever VAC is enabled, whatever the model.
                    chkBxVACJanelaTeclado.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).VACJanelaTeclado))
                End If

            End If

            'Carrega valores
            txtBxTempoQL.Text = vetAnunciadoresAberto(intAnunciadorAtual).TempoQL
            ' From here on the fields are loaded for every model, including ME3011e, which skipped
            ' the whole block above.
            txtBxTempoQS.Text = vetAnunciadoresAberto(intAnunciadorAtual).TempoQS
            chkBxSLAutomatica.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).SLAutomatica))
            chkBxSLSimultanea.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).SLSimultanea))
            chkBxTesteLuminoso.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).TesteLuminoso))
            chkBxTesteFuncional.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).TesteFuncional))
            chkBxTesteLuminosoSonoro.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).TesteLuminosoSonoro))
            chkBxSireneInterna.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).SireneInterna))
            chkBxRCX4Energ.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RCX4Energ))
            chkBxRCX5Energ.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RCX5Energ))
            chkBxRCX4Q.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RCX4Q))
            chkBxRCX4QLQS.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RCX4QLQS))
            chkBxRCX5Q.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RCX5Q))
            chkBxRCX5QLQS.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).RCX5QLQS))

            ' AlarmeQuitante uses the same rule as the other flags: nonzero means checked.
            chkBxAlarmeQuitante.Checked = CBool(Math.Abs(vetAnunciadoresAberto(intAnunciadorAtual).AlarmeQuitante))
            ' LedFalha is both an on/off flag and a 1-based choice. A value of n > 0 checks the
            ' box and selects index n - 1, so 3 selects index 2.
            If vetAnunciadoresAberto(intAnunciadorAtual).LedFalha > 0 Then
                chkBxLedFalha.Checked = True
                cmbBxLedFalha.SelectedIndex = vetAnunciadoresAberto(intAnunciadorAtual).LedFalha - 1
            Else
                ' For zero or negative values the box is unchecked and the combo's selection is
                ' left unchanged.
                chkBxLedFalha.Checked = False
            End If

        Catch ex As Exception
            ' Rethrows any load error, including an invalid index, to the caller.
            Throw ex
        End Try
    End Sub

End Class
'Fim da classe
'Fim do namespace
