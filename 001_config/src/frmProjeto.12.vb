' Adjusts the project form's controls to the model of the selected annunciator, then normalises
' each point's filter value for that model. Every decision reads
' vetAnunciadoresAberto(intAnunciadorAtual).Modelo, so intAnunciadorAtual must already index a
' loaded entry before fcValidaForm runs. The method first relabels supply-related labels and
' buttons. It then enables or disables check boxes, panels and timing combo boxes by model,
' clearing the check on some of those it disables. Last, it replays the shared Leave handlers of
' the timing and filter text boxes and rewrites Filtro for every point of the current annunciator
' in PontosAberto.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns nothing and works only through side effects on the form's controls and on the shared
    ''' PontosAberto array. It can be re-run safely whenever the model changes, because every
    ''' control state is set explicitly in both directions rather than toggled.
    ''' </summary>
    Private Sub fcValidaForm()

        ' Point index for the final loop, which walks points 1 through QtdePontos of the current
        ' annunciator.
        Dim i As Integer

        ' Six model strings (ME3011c, c+, cr, d, d+, dr) form one family here; any other model,
        ' including ME3011e, takes the Else branch. The comparison is exact and case-sensitive, so
        ' a model string with different casing or spacing falls into the Else branch.
        If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
            ' The LED-sync master option is offered only to this family.
            Me.chkBxMestreSincLeds.Enabled = True
            ' For this family the DC and AC captions and the relay-type labels get fixed texts
            ' that are not taken from the language table.
            lblVDC.Text = "L2+"
            btVDC.Text = "L2+"
            lblVAC.Text = "L1+"
            btVAC.Text = "L1+"
            lblTipoRLVDC.Text = "RLFL2+"
            lblTipoRLVAC.Text = "RLFL1+"

        Else
            ' The check is cleared before the box is disabled, so a model outside the family never
            ' keeps a greyed-out but still ticked option.
            chkBxMestreSincLeds.Checked = False
            chkBxMestreSincLeds.Enabled = False
            ' Outside the family the captions come from the language table entries 152 and 153, so
            ' they follow the selected language, while the relay-type labels stay fixed strings.
            lblVDC.Text = vetTextosIdioma(152)
            btVDC.Text = vetTextosIdioma(152)
            lblVAC.Text = vetTextosIdioma(153)
            btVAC.Text = vetTextosIdioma(153)
            lblTipoRLVDC.Text = "R-C3-2 C2-5"
            lblTipoRLVAC.Text = "R-C3-1 C2-5"
        End If

        ' Only ME3011e disables this and the following similar options. IIf returns Object, and
        ' Option Strict Off lets it be assigned to Enabled without a cast; both arguments are
        ' constants, so IIf's evaluation of both branches has no side effect here.
        chkBxConfigTeclado.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        ' Each option disabled for ME3011e is also unchecked, so that model never carries a ticked
        ' option it cannot edit. Example: switching from ME3011d to ME3011e with Configure
        ' Keyboard ticked leaves it unticked and greyed.
        If chkBxConfigTeclado.Enabled = False Then chkBxConfigTeclado.Checked = False

        chkBxSleepRemoto.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        If chkBxSleepRemoto.Enabled = False Then chkBxSleepRemoto.Checked = False

        chkBxSleepLuminoso.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        If chkBxSleepLuminoso.Enabled = False Then chkBxSleepLuminoso.Checked = False

        chkBxSleepSonoro.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        If chkBxSleepSonoro.Enabled = False Then chkBxSleepSonoro.Checked = False

        chkBxEntradaLogica.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        If chkBxEntradaLogica.Enabled = False Then chkBxEntradaLogica.Checked = False

        chkBxRCX6Energ.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        If chkBxRCX6Energ.Enabled = False Then chkBxRCX6Energ.Checked = False

        chkBxRCX6Q.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        If chkBxRCX6Q.Enabled = False Then chkBxRCX6Q.Checked = False

        ' RCX4RE, RCX5RE and RCX6RE are disabled for five models: c+, cr, d+, dr and e. Unlike the
        ' ME3011e-only group, these lines change only Enabled and leave any existing check in
        ' place.
        chkBxRCX4RE.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011c+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011cr" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011d+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011dr" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)

        chkBxRCX5RE.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011c+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011cr" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011d+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011dr" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)

        chkBxRCX6RE.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011c+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011cr" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011d+" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011dr" And vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)

        ' Back to the ME3011e-only rule, with the same uncheck-on-disable pairing as above.
        chkBxRCX6QLQS.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        If chkBxRCX6QLQS.Enabled = False Then chkBxRCX6QLQS.Checked = False

        chkBxRegistroEventos.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        If chkBxRegistroEventos.Enabled = False Then chkBxRegistroEventos.Checked = False

        chkBxRTC.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        If chkBxRTC.Enabled = False Then chkBxRTC.Checked = False

        chkBxRTCSinc.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        If chkBxRTCSinc.Enabled = False Then chkBxRTCSinc.Checked = False

        chkBxIRIGB.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        If chkBxIRIGB.Enabled = False Then chkBxIRIGB.Checked = False

        ' Disabling a WinForms panel also disables every control inside it, so these two lines
        ' gate whole groups for ME3011e without touching each child; the children's values are
        ' left as they are.
        pnAlarmeAlimentacao.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)

        pnComunicacao.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)

        ' Last of the ME3011e-only options, again cleared when disabled.
        chkBxPtRCX6.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e", True, False)
        If chkBxPtRCX6.Enabled = False Then chkBxPtRCX6.Checked = False

        ' From here through the VDC boxes, the per-input options for inputs 1 to 9 are enabled
        ' only for ME3011cr and ME3011dr. Their checks are not cleared when disabled, so switching
        ' away from cr or dr keeps any ticks already set.
        chkBxE1Energ.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE1Q.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE1QLQS.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)

        chkBxE2Energ.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE2Q.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE2QLQS.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE3Energ.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)


        chkBxE3Q.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE3QLQS.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)

        chkBxE4Energ.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)


        chkBxE4Q.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE4QLQS.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)

        chkBxE5Energ.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE5Q.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE5QLQS.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)

        chkBxE6Energ.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE6Q.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE6QLQS.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE7Energ.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE7Q.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE7QLQS.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE8Energ.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE8Q.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE8QLQS.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE9Energ.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE9Q.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxE9QLQS.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        ' The Pt boxes for inputs 1 to 9 follow the same cr/dr-only rule as the Energ, Q and QLQS
        ' boxes above.
        chkBxPtE1.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxPtE2.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxPtE3.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)

        chkBxPtE4.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxPtE5.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxPtE6.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxPtE7.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)


        chkBxPtE8.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxPtE9.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        ' The VAC and VDC selections for inputs 1 to 9 are likewise limited to cr and dr.
        chkBxVACE1.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVACE2.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVACE3.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVACE4.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVACE5.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVACE6.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVACE7.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVACE8.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVACE9.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)

        chkBxVDCE1.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVDCE2.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVDCE3.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)

        chkBxVDCE4.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVDCE5.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVDCE6.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVDCE7.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVDCE8.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)
        chkBxVDCE9.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr", True, False)


        ' The on and off time combo boxes for VDC, VAC and Pt accept four models, cr, dr, d+ and
        ' c+, a wider set than the per-input boxes above. The plain c and d models and ME3011e get
        ' them disabled.
        cmbBxVDCTon.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+", True, False)
        cmbBxVDCToff.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+", True, False)
        cmbBxVACTon.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+", True, False)
        cmbBxVACToff.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+", True, False)
        cmbBxPtTon.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+", True, False)
        cmbBxPtToff.Enabled = IIf(vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+", True, False)

        ' Calls the shared Leave handlers directly, once per text box, passing each box as sender
        ' so the handler can tell which field it is processing. Whatever those handlers apply when
        ' the user leaves a field is then applied to the current contents after a model change,
        ' without moving focus. Order matters only to the extent that these handlers read state
        ' set by the enabling steps above.
        Call txtBxTempoQS_txtBxTempoQL_Leave(txtBxTempoQS, New System.EventArgs())
        Call txtBxTempoQS_txtBxTempoQL_Leave(txtBxTempoQL, New System.EventArgs())
        ' The three filter boxes share one handler, called here once per box with a fresh
        ' EventArgs.
        Call txtBxVDCFiltro_txtBxVACFiltro_txtBxPtFiltro_Leave(txtBxVDCFiltro, New System.EventArgs())
        Call txtBxVDCFiltro_txtBxVACFiltro_txtBxPtFiltro_Leave(txtBxVACFiltro, New System.EventArgs())
        Call txtBxVDCFiltro_txtBxVACFiltro_txtBxPtFiltro_Leave(txtBxPtFiltro, New System.EventArgs())

        'Arredonda Filtro entradas dupla alimentação
        For i = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
            ' The four dual-supply models (c+, cr, d+, dr) round the filter to a whole number.
            ' Math.Round here uses .NET's default banker's rounding, so 2.5 becomes 2 and 3.5
            ' becomes 4.
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                ' The model test sits inside the loop but does not change between iterations, so
                ' every point of one annunciator is treated the same way. If QtdePontos is 0 the
                ' loop body never runs and no filter is touched.
                PontosAberto(intAnunciadorAtual, i).Filtro = Math.Round(PontosAberto(intAnunciadorAtual, i).Filtro)
                ' A filter that rounds to 0 is raised to 2. Example: 0.4 rounds to 0 and becomes
                ' 2, while 1.6 rounds to 2 and stays. The string "2" is converted on assignment
                ' under Option Strict Off.
                If PontosAberto(intAnunciadorAtual, i).Filtro = 0 Then PontosAberto(intAnunciadorAtual, i).Filtro = "2"
            Else
                ' Other models snap the filter down to a multiple of 2.5. Example: 7.4 / 2.5 =
                ' 2.96, floored to 2, times 2.5 gives 5. Exact multiples such as 10 stay
                ' unchanged.
                PontosAberto(intAnunciadorAtual, i).Filtro = Math.Floor(PontosAberto(intAnunciadorAtual, i).Filtro / 2.5) * 2.5
                ' Anything below 2.5 floors to 0 and is raised to the minimum 2.5. Example: 2.4 /
                ' 2.5 = 0.96, floored to 0, so the value becomes 2.5.
                If PontosAberto(intAnunciadorAtual, i).Filtro = 0 Then PontosAberto(intAnunciadorAtual, i).Filtro = 2.5
            End If
        Next i

    End Sub

End Class
