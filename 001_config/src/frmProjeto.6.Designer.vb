Imports CustomLabelControl.CustomLabel
Imports RelayControl.ColorCode
Imports ponto.ponto
Imports System.Data
Imports System.Data.SqlClient
Imports ProtocoloModbus.Protocolo
Imports RelayControl.Control

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

#Region " Código gerado pelo Windows Form Designer "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProjeto))
        Me.pnEspacoAnunciador = New System.Windows.Forms.Panel
        Me.pnBordaAnunciador = New CustomPanelControl.CustomPanel
        Me.lblNomeAnunciadorGrid = New System.Windows.Forms.Label
        Me.pctBxTelaAnunciador = New System.Windows.Forms.PictureBox
        Me.scrBrMoveH = New System.Windows.Forms.HScrollBar
        Me.scrBrMoveV = New System.Windows.Forms.VScrollBar
        Me.tbCtrlPainelControle = New System.Windows.Forms.TabControl
        Me.TbPgVisualizacao = New System.Windows.Forms.TabPage
        Me.cmbBxAnunciadores = New System.Windows.Forms.ComboBox
        Me.lblRespFormacao = New System.Windows.Forms.Label
        Me.lblFormacao = New System.Windows.Forms.Label
        Me.lblRespQtdePontos = New System.Windows.Forms.Label
        Me.lblQtdePontos = New System.Windows.Forms.Label
        Me.lblNomeAnunciador = New System.Windows.Forms.Label
        Me.lblRespNomeProjeto = New System.Windows.Forms.Label
        Me.lblNomeProjeto = New System.Windows.Forms.Label
        Me.tbPgConfiguracao = New System.Windows.Forms.TabPage
        Me.btExportToXFDF = New System.Windows.Forms.Button
        Me.chkBxShowDescription = New System.Windows.Forms.CheckBox
        Me.chkBxShowTag = New System.Windows.Forms.CheckBox
        Me.rdBtOrientationRight = New System.Windows.Forms.RadioButton
        Me.rdBtOrientationCenter = New System.Windows.Forms.RadioButton
        Me.rdBtOrientationLeft = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btImportarExcel = New System.Windows.Forms.Button
        Me.btAplicar = New System.Windows.Forms.Button
        Me.txtBxDescricaoPonto = New System.Windows.Forms.TextBox
        Me.lblDescricaoPonto = New System.Windows.Forms.Label
        Me.cmbBxCorPonto = New System.Windows.Forms.ComboBox
        Me.lblCorPonto = New System.Windows.Forms.Label
        Me.txtBxTagPonto = New System.Windows.Forms.TextBox
        Me.lblTagPonto = New System.Windows.Forms.Label
        Me.lblPontoSelecionado = New System.Windows.Forms.Label
        Me.dgPontos = New System.Windows.Forms.DataGrid
        Me.DsPonto1 = New dsPonto
        Me.DGTS_Pontos = New System.Windows.Forms.DataGridTableStyle
        Me.DGTBC_NumPonto = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DGTBC_Tag = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DGTBC_Cor = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DGTBC_AjusteGrid = New System.Windows.Forms.DataGridTextBoxColumn
        Me.pgBrTempoOperacao = New System.Windows.Forms.ProgressBar
        Me.imgLstIcoTab = New System.Windows.Forms.ImageList(Me.components)
        Me.tbCtrlConfiguracao = New System.Windows.Forms.TabControl
        Me.tbPgGeral = New System.Windows.Forms.TabPage
        Me.btChangeFormation = New System.Windows.Forms.Button
        Me.lblCurrentFormation = New System.Windows.Forms.Label
        Me.chkBxLedFalha = New System.Windows.Forms.CheckBox
        Me.cmbBxLedFalha = New System.Windows.Forms.ComboBox
        Me.chkBxIRIGB = New System.Windows.Forms.CheckBox
        Me.chkBxMestreSincLeds = New System.Windows.Forms.CheckBox
        Me.chkBxConfigTeclado = New System.Windows.Forms.CheckBox
        Me.cmbBxFormacao = New System.Windows.Forms.ComboBox
        Me.txtBxTempoQL = New System.Windows.Forms.TextBox
        Me.lblTempoQL = New System.Windows.Forms.Label
        Me.txtBxTempoQS = New System.Windows.Forms.TextBox
        Me.lblTempoQS = New System.Windows.Forms.Label
        Me.lblCfgFormacao = New System.Windows.Forms.Label
        Me.pnDivisa3 = New System.Windows.Forms.Panel
        Me.pnDivisa2 = New System.Windows.Forms.Panel
        Me.pnDivisa1 = New System.Windows.Forms.Panel
        Me.chkBxRTCSinc = New System.Windows.Forms.CheckBox
        Me.chkBxRTC = New System.Windows.Forms.CheckBox
        Me.chkBxRegistroEventos = New System.Windows.Forms.CheckBox
        Me.chkBxAlarmeQuitante = New System.Windows.Forms.CheckBox
        Me.chkBxEntradaLogica = New System.Windows.Forms.CheckBox
        Me.chkBxSireneInterna = New System.Windows.Forms.CheckBox
        Me.chkBxSleepRemoto = New System.Windows.Forms.CheckBox
        Me.chkBxSleepSonoro = New System.Windows.Forms.CheckBox
        Me.chkBxSleepLuminoso = New System.Windows.Forms.CheckBox
        Me.chkBxTesteLuminosoSonoro = New System.Windows.Forms.CheckBox
        Me.chkBxTesteFuncional = New System.Windows.Forms.CheckBox
        Me.chkBxTesteLuminoso = New System.Windows.Forms.CheckBox
        Me.chkBxSLAutomatica = New System.Windows.Forms.CheckBox
        Me.chkBxSLSimultanea = New System.Windows.Forms.CheckBox
        Me.tbPgReles = New System.Windows.Forms.TabPage
        Me.chkBxRCX6RE = New System.Windows.Forms.CheckBox
        Me.chkBxRCX5RE = New System.Windows.Forms.CheckBox
        Me.chkBxRCX4RE = New System.Windows.Forms.CheckBox
        Me.chkBxE9QLQS = New System.Windows.Forms.CheckBox
        Me.chkBxE9Q = New System.Windows.Forms.CheckBox
        Me.chkBxE8QLQS = New System.Windows.Forms.CheckBox
        Me.chkBxE8Q = New System.Windows.Forms.CheckBox
        Me.chkBxE7QLQS = New System.Windows.Forms.CheckBox
        Me.chkBxE7Q = New System.Windows.Forms.CheckBox
        Me.chkBxE6QLQS = New System.Windows.Forms.CheckBox
        Me.chkBxE6Q = New System.Windows.Forms.CheckBox
        Me.chkBxE9Energ = New System.Windows.Forms.CheckBox
        Me.chkBxE8Energ = New System.Windows.Forms.CheckBox
        Me.chkBxE7Energ = New System.Windows.Forms.CheckBox
        Me.chkBxE6Energ = New System.Windows.Forms.CheckBox
        Me.pnDivisa10 = New System.Windows.Forms.Panel
        Me.chkBxE5QLQS = New System.Windows.Forms.CheckBox
        Me.chkBxE5Q = New System.Windows.Forms.CheckBox
        Me.chkBxE4QLQS = New System.Windows.Forms.CheckBox
        Me.chkBxE4Q = New System.Windows.Forms.CheckBox
        Me.chkBxE3QLQS = New System.Windows.Forms.CheckBox
        Me.chkBxE3Q = New System.Windows.Forms.CheckBox
        Me.chkBxE2QLQS = New System.Windows.Forms.CheckBox
        Me.chkBxE2Q = New System.Windows.Forms.CheckBox
        Me.chkBxE1QLQS = New System.Windows.Forms.CheckBox
        Me.chkBxE1Q = New System.Windows.Forms.CheckBox
        Me.chkBxE5Energ = New System.Windows.Forms.CheckBox
        Me.chkBxE4Energ = New System.Windows.Forms.CheckBox
        Me.chkBxE3Energ = New System.Windows.Forms.CheckBox
        Me.chkBxE2Energ = New System.Windows.Forms.CheckBox
        Me.chkBxE1Energ = New System.Windows.Forms.CheckBox
        Me.pnDivisa4 = New System.Windows.Forms.Panel
        Me.chkBxRCX6QLQS = New System.Windows.Forms.CheckBox
        Me.chkBxRCX6Q = New System.Windows.Forms.CheckBox
        Me.chkBxRCX5QLQS = New System.Windows.Forms.CheckBox
        Me.chkBxRCX4QLQS = New System.Windows.Forms.CheckBox
        Me.chkBxRCX5Q = New System.Windows.Forms.CheckBox
        Me.chkBxRCX4Q = New System.Windows.Forms.CheckBox
        Me.chkBxRCX6Energ = New System.Windows.Forms.CheckBox
        Me.chkBxRCX4Energ = New System.Windows.Forms.CheckBox
        Me.chkBxRCX5Energ = New System.Windows.Forms.CheckBox
        Me.tbPgAlimentacao = New System.Windows.Forms.TabPage
        Me.pnAlarmeAlimentacao = New System.Windows.Forms.Panel
        Me.btVAC = New System.Windows.Forms.Button
        Me.btVDC = New System.Windows.Forms.Button
        Me.pnDivisa6 = New System.Windows.Forms.Panel
        Me.pnAlarmeVAC = New System.Windows.Forms.Panel
        Me.cmbBxVACToff = New System.Windows.Forms.ComboBox
        Me.cmbBxVACTon = New System.Windows.Forms.ComboBox
        Me.lblVACToff = New System.Windows.Forms.Label
        Me.lblVACTon = New System.Windows.Forms.Label
        Me.pnDivisa11 = New System.Windows.Forms.Panel
        Me.txtBxVACFiltro = New System.Windows.Forms.TextBox
        Me.cmbBxVACSireneInterna = New System.Windows.Forms.ComboBox
        Me.cmbBxVACAtividade = New System.Windows.Forms.ComboBox
        Me.cmbBxVACModoISA = New System.Windows.Forms.ComboBox
        Me.lblVACModoISA = New System.Windows.Forms.Label
        Me.lblVACSireneInterna = New System.Windows.Forms.Label
        Me.lblVACAtividade = New System.Windows.Forms.Label
        Me.lblVACFiltro = New System.Windows.Forms.Label
        Me.chkBxVACJanelaTeclado = New System.Windows.Forms.CheckBox
        Me.chkBxVACHabilitado = New System.Windows.Forms.CheckBox
        Me.chkBxVACE9 = New System.Windows.Forms.CheckBox
        Me.chkBxVACE8 = New System.Windows.Forms.CheckBox
        Me.lblVACFiltroMs = New System.Windows.Forms.Label
        Me.chkBxVACE7 = New System.Windows.Forms.CheckBox
        Me.chkBxVACE6 = New System.Windows.Forms.CheckBox
        Me.chkBxVACE5 = New System.Windows.Forms.CheckBox
        Me.lblVAC = New System.Windows.Forms.Label
        Me.chkBxVACE4 = New System.Windows.Forms.CheckBox
        Me.chkBxVACE3 = New System.Windows.Forms.CheckBox
        Me.lblTipoRLVAC = New System.Windows.Forms.Label
        Me.chkBxVACE2 = New System.Windows.Forms.CheckBox
        Me.chkBxVACE1 = New System.Windows.Forms.CheckBox
        Me.chkBxVACRCX6 = New System.Windows.Forms.CheckBox
        Me.chkBxVACRCX4 = New System.Windows.Forms.CheckBox
        Me.chkBxVACRCX5 = New System.Windows.Forms.CheckBox
        Me.pnAlarmeVDC = New System.Windows.Forms.Panel
        Me.cmbBxVDCToff = New System.Windows.Forms.ComboBox
        Me.cmbBxVDCTon = New System.Windows.Forms.ComboBox
        Me.lblVDCToff = New System.Windows.Forms.Label
        Me.lblVDCTon = New System.Windows.Forms.Label
        Me.pnDivisa12 = New System.Windows.Forms.Panel
        Me.chkBxVDCE3 = New System.Windows.Forms.CheckBox
        Me.chkBxVDCE2 = New System.Windows.Forms.CheckBox
        Me.chkBxVDCE1 = New System.Windows.Forms.CheckBox
        Me.txtBxVDCFiltro = New System.Windows.Forms.TextBox
        Me.cmbBxVDCModoISA = New System.Windows.Forms.ComboBox
        Me.cmbBxVDCAtividade = New System.Windows.Forms.ComboBox
        Me.cmbBxVDCSireneInterna = New System.Windows.Forms.ComboBox
        Me.chkBxVDCE9 = New System.Windows.Forms.CheckBox
        Me.lblVDC = New System.Windows.Forms.Label
        Me.chkBxVDCE8 = New System.Windows.Forms.CheckBox
        Me.lblVDCAtividade = New System.Windows.Forms.Label
        Me.chkBxVDCE7 = New System.Windows.Forms.CheckBox
        Me.lblVDCModoISA = New System.Windows.Forms.Label
        Me.chkBxVDCE6 = New System.Windows.Forms.CheckBox
        Me.lblVDCSireneInterna = New System.Windows.Forms.Label
        Me.chkBxVDCE5 = New System.Windows.Forms.CheckBox
        Me.chkBxVDCJanelaTeclado = New System.Windows.Forms.CheckBox
        Me.chkBxVDCE4 = New System.Windows.Forms.CheckBox
        Me.chkBxVDCRCX6 = New System.Windows.Forms.CheckBox
        Me.lblVDCFiltro = New System.Windows.Forms.Label
        Me.chkBxVDCRCX4 = New System.Windows.Forms.CheckBox
        Me.lblVDCFiltroMs = New System.Windows.Forms.Label
        Me.chkBxVDCRCX5 = New System.Windows.Forms.CheckBox
        Me.chkBxVDCHabilitado = New System.Windows.Forms.CheckBox
        Me.lblTipoRLVDC = New System.Windows.Forms.Label
        Me.tbPgComunicacao = New System.Windows.Forms.TabPage
        Me.pnComunicacao = New System.Windows.Forms.Panel
        Me.lblDelay485 = New System.Windows.Forms.Label
        Me.chkBxModbus = New System.Windows.Forms.CheckBox
        Me.txtBxDelay485 = New System.Windows.Forms.TextBox
        Me.lblEndereco = New System.Windows.Forms.Label
        Me.lblProtocolo = New System.Windows.Forms.Label
        Me.nUDEndereco = New System.Windows.Forms.NumericUpDown
        Me.cmbBxBitsParada = New System.Windows.Forms.ComboBox
        Me.pnDivisa5 = New System.Windows.Forms.Panel
        Me.lblBitsParada = New System.Windows.Forms.Label
        Me.lblVelocidade = New System.Windows.Forms.Label
        Me.cmbBxParidade = New System.Windows.Forms.ComboBox
        Me.cmbBxVelocidade = New System.Windows.Forms.ComboBox
        Me.lblParidade = New System.Windows.Forms.Label
        Me.tbPgPonto = New System.Windows.Forms.TabPage
        Me.cmbBxPtToff = New System.Windows.Forms.ComboBox
        Me.cmbBxPtTon = New System.Windows.Forms.ComboBox
        Me.lblPtToff = New System.Windows.Forms.Label
        Me.lblPtTon = New System.Windows.Forms.Label
        Me.chkBxPtE9 = New System.Windows.Forms.CheckBox
        Me.chkBxPtE8 = New System.Windows.Forms.CheckBox
        Me.chkBxPtE7 = New System.Windows.Forms.CheckBox
        Me.chkBxPtE6 = New System.Windows.Forms.CheckBox
        Me.chkBxPtE5 = New System.Windows.Forms.CheckBox
        Me.chkBxPtE4 = New System.Windows.Forms.CheckBox
        Me.chkBxPtE3 = New System.Windows.Forms.CheckBox
        Me.chkBxPtE2 = New System.Windows.Forms.CheckBox
        Me.chkBxPtE1 = New System.Windows.Forms.CheckBox
        Me.btEnviarPontosSelecionados = New System.Windows.Forms.Button
        Me.btEnviarTodos = New System.Windows.Forms.Button
        Me.txtBxPtFiltro = New System.Windows.Forms.TextBox
        Me.pnDivisa7 = New System.Windows.Forms.Panel
        Me.pnDivisa9 = New System.Windows.Forms.Panel
        Me.pnDivisa8 = New System.Windows.Forms.Panel
        Me.lblPtFiltroMs = New System.Windows.Forms.Label
        Me.cmbBxPtSireneInterna = New System.Windows.Forms.ComboBox
        Me.cmbBxPtAtividade = New System.Windows.Forms.ComboBox
        Me.cmbBxPtModoISA = New System.Windows.Forms.ComboBox
        Me.lblPtFiltro = New System.Windows.Forms.Label
        Me.lblPtSireneInterna = New System.Windows.Forms.Label
        Me.lblPtAtividade = New System.Windows.Forms.Label
        Me.lblPtModoISA = New System.Windows.Forms.Label
        Me.chkBxPtEntradaFisica = New System.Windows.Forms.CheckBox
        Me.chkBxPtRCX6 = New System.Windows.Forms.CheckBox
        Me.chkBxPtRCX4 = New System.Windows.Forms.CheckBox
        Me.chkBxPtRCX5 = New System.Windows.Forms.CheckBox
        Me.tmrEntraModoConfiguracao = New System.Windows.Forms.Timer(Me.components)
        Me.imgLstTeclado3011B = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrPintaPontos = New System.Windows.Forms.Timer(Me.components)
        Me.pctBxLogoSelbevio = New System.Windows.Forms.PictureBox
        Me.imgLstTeclado3011C = New System.Windows.Forms.ImageList(Me.components)
        Me.imgLstEntradaEtiqueta = New System.Windows.Forms.ImageList(Me.components)
        Me.imgLstLeds = New System.Windows.Forms.ImageList(Me.components)
        Me.imgLstLogoSelbevio = New System.Windows.Forms.ImageList(Me.components)
        Me.OFDLocalExcel = New System.Windows.Forms.OpenFileDialog
        Me.imgLstTeclado3011D = New System.Windows.Forms.ImageList(Me.components)
        Me.FBDSaveXFDF = New System.Windows.Forms.FolderBrowserDialog
        Me.imgLstTeclado3011E = New System.Windows.Forms.ImageList(Me.components)
        Me.pnEspacoAnunciador.SuspendLayout()
        CType(Me.pctBxTelaAnunciador, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbCtrlPainelControle.SuspendLayout()
        Me.TbPgVisualizacao.SuspendLayout()
        Me.tbPgConfiguracao.SuspendLayout()
        CType(Me.dgPontos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsPonto1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbCtrlConfiguracao.SuspendLayout()
        Me.tbPgGeral.SuspendLayout()
        Me.tbPgReles.SuspendLayout()
        Me.tbPgAlimentacao.SuspendLayout()
        Me.pnAlarmeAlimentacao.SuspendLayout()
        Me.pnAlarmeVAC.SuspendLayout()
        Me.pnAlarmeVDC.SuspendLayout()
        Me.tbPgComunicacao.SuspendLayout()
        Me.pnComunicacao.SuspendLayout()
        CType(Me.nUDEndereco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPgPonto.SuspendLayout()
        CType(Me.pctBxLogoSelbevio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnEspacoAnunciador
        '
        Me.pnEspacoAnunciador.BackColor = System.Drawing.Color.Azure
        Me.pnEspacoAnunciador.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnEspacoAnunciador.Controls.Add(Me.pnBordaAnunciador)
        Me.pnEspacoAnunciador.Controls.Add(Me.lblNomeAnunciadorGrid)
        Me.pnEspacoAnunciador.Location = New System.Drawing.Point(256, 16)
        Me.pnEspacoAnunciador.Name = "pnEspacoAnunciador"
        Me.pnEspacoAnunciador.Size = New System.Drawing.Size(704, 376)
        Me.pnEspacoAnunciador.TabIndex = 0
        '
        'pnBordaAnunciador
        '
        Me.pnBordaAnunciador.BackColor = System.Drawing.Color.Gainsboro
        Me.pnBordaAnunciador.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnBordaAnunciador.Curvature = 5
        Me.pnBordaAnunciador.ForeColor = System.Drawing.Color.White
        Me.pnBordaAnunciador.Location = New System.Drawing.Point(33, 30)
        Me.pnBordaAnunciador.Name = "pnBordaAnunciador"
        Me.pnBordaAnunciador.Size = New System.Drawing.Size(251, 141)
        Me.pnBordaAnunciador.TabIndex = 2
        '
        'lblNomeAnunciadorGrid
        '
        Me.lblNomeAnunciadorGrid.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeAnunciadorGrid.Location = New System.Drawing.Point(30, 4)
        Me.lblNomeAnunciadorGrid.Name = "lblNomeAnunciadorGrid"
        Me.lblNomeAnunciadorGrid.Size = New System.Drawing.Size(504, 23)
        Me.lblNomeAnunciadorGrid.TabIndex = 0
        Me.lblNomeAnunciadorGrid.Text = "Nome do Anunciador:"
        '
        'pctBxTelaAnunciador
        '
        Me.pctBxTelaAnunciador.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctBxTelaAnunciador.Image = CType(resources.GetObject("pctBxTelaAnunciador.Image"), System.Drawing.Image)
        Me.pctBxTelaAnunciador.Location = New System.Drawing.Point(248, 8)
        Me.pctBxTelaAnunciador.Name = "pctBxTelaAnunciador"
        Me.pctBxTelaAnunciador.Size = New System.Drawing.Size(744, 416)
        Me.pctBxTelaAnunciador.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctBxTelaAnunciador.TabIndex = 2
        Me.pctBxTelaAnunciador.TabStop = False
        '
        'scrBrMoveH
        '
        Me.scrBrMoveH.Location = New System.Drawing.Point(264, 400)
        Me.scrBrMoveH.Name = "scrBrMoveH"
        Me.scrBrMoveH.Size = New System.Drawing.Size(688, 15)
        Me.scrBrMoveH.TabIndex = 0
        '
        'scrBrMoveV
        '
        Me.scrBrMoveV.Location = New System.Drawing.Point(968, 24)
        Me.scrBrMoveV.Name = "scrBrMoveV"
        Me.scrBrMoveV.Size = New System.Drawing.Size(15, 360)
        Me.scrBrMoveV.TabIndex = 0
        '
        'tbCtrlPainelControle
        '
        Me.tbCtrlPainelControle.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tbCtrlPainelControle.Controls.Add(Me.TbPgVisualizacao)
        Me.tbCtrlPainelControle.Controls.Add(Me.tbPgConfiguracao)
        Me.tbCtrlPainelControle.ImageList = Me.imgLstIcoTab
        Me.tbCtrlPainelControle.Location = New System.Drawing.Point(8, 8)
        Me.tbCtrlPainelControle.Name = "tbCtrlPainelControle"
        Me.tbCtrlPainelControle.SelectedIndex = 0
        Me.tbCtrlPainelControle.Size = New System.Drawing.Size(232, 416)
        Me.tbCtrlPainelControle.TabIndex = 1
        '
        'TbPgVisualizacao
        '
        Me.TbPgVisualizacao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TbPgVisualizacao.Controls.Add(Me.cmbBxAnunciadores)
        Me.TbPgVisualizacao.Controls.Add(Me.lblRespFormacao)
        Me.TbPgVisualizacao.Controls.Add(Me.lblFormacao)
        Me.TbPgVisualizacao.Controls.Add(Me.lblRespQtdePontos)
        Me.TbPgVisualizacao.Controls.Add(Me.lblQtdePontos)
        Me.TbPgVisualizacao.Controls.Add(Me.lblNomeAnunciador)
        Me.TbPgVisualizacao.Controls.Add(Me.lblRespNomeProjeto)
        Me.TbPgVisualizacao.Controls.Add(Me.lblNomeProjeto)
        Me.TbPgVisualizacao.ImageIndex = 0
        Me.TbPgVisualizacao.Location = New System.Drawing.Point(4, 26)
        Me.TbPgVisualizacao.Name = "TbPgVisualizacao"
        Me.TbPgVisualizacao.Size = New System.Drawing.Size(224, 386)
        Me.TbPgVisualizacao.TabIndex = 0
        Me.TbPgVisualizacao.Text = "Visualização"
        '
        'cmbBxAnunciadores
        '
        Me.cmbBxAnunciadores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxAnunciadores.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmbBxAnunciadores.Location = New System.Drawing.Point(32, 80)
        Me.cmbBxAnunciadores.Name = "cmbBxAnunciadores"
        Me.cmbBxAnunciadores.Size = New System.Drawing.Size(160, 21)
        Me.cmbBxAnunciadores.TabIndex = 5
        '
        'lblRespFormacao
        '
        Me.lblRespFormacao.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblRespFormacao.Location = New System.Drawing.Point(32, 160)
        Me.lblRespFormacao.Name = "lblRespFormacao"
        Me.lblRespFormacao.Size = New System.Drawing.Size(184, 16)
        Me.lblRespFormacao.TabIndex = 9
        '
        'lblFormacao
        '
        Me.lblFormacao.Location = New System.Drawing.Point(8, 144)
        Me.lblFormacao.Name = "lblFormacao"
        Me.lblFormacao.Size = New System.Drawing.Size(208, 16)
        Me.lblFormacao.TabIndex = 8
        Me.lblFormacao.Text = "Formação:"
        '
        'lblRespQtdePontos
        '
        Me.lblRespQtdePontos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblRespQtdePontos.Location = New System.Drawing.Point(32, 120)
        Me.lblRespQtdePontos.Name = "lblRespQtdePontos"
        Me.lblRespQtdePontos.Size = New System.Drawing.Size(184, 16)
        Me.lblRespQtdePontos.TabIndex = 7
        '
        'lblQtdePontos
        '
        Me.lblQtdePontos.Location = New System.Drawing.Point(8, 104)
        Me.lblQtdePontos.Name = "lblQtdePontos"
        Me.lblQtdePontos.Size = New System.Drawing.Size(208, 16)
        Me.lblQtdePontos.TabIndex = 6
        Me.lblQtdePontos.Text = "Quantidade de pontos:"
        '
        'lblNomeAnunciador
        '
        Me.lblNomeAnunciador.Location = New System.Drawing.Point(8, 64)
        Me.lblNomeAnunciador.Name = "lblNomeAnunciador"
        Me.lblNomeAnunciador.Size = New System.Drawing.Size(208, 16)
        Me.lblNomeAnunciador.TabIndex = 4
        Me.lblNomeAnunciador.Text = "Nome do Anunciador:"
        '
        'lblRespNomeProjeto
        '
        Me.lblRespNomeProjeto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblRespNomeProjeto.Location = New System.Drawing.Point(32, 40)
        Me.lblRespNomeProjeto.Name = "lblRespNomeProjeto"
        Me.lblRespNomeProjeto.Size = New System.Drawing.Size(184, 16)
        Me.lblRespNomeProjeto.TabIndex = 3
        '
        'lblNomeProjeto
        '
        Me.lblNomeProjeto.Location = New System.Drawing.Point(8, 24)
        Me.lblNomeProjeto.Name = "lblNomeProjeto"
        Me.lblNomeProjeto.Size = New System.Drawing.Size(208, 16)
        Me.lblNomeProjeto.TabIndex = 2
        Me.lblNomeProjeto.Text = "Nome do Projeto:"
        '
        'tbPgConfiguracao
        '
        Me.tbPgConfiguracao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tbPgConfiguracao.Controls.Add(Me.btExportToXFDF)
        Me.tbPgConfiguracao.Controls.Add(Me.chkBxShowDescription)
        Me.tbPgConfiguracao.Controls.Add(Me.chkBxShowTag)
        Me.tbPgConfiguracao.Controls.Add(Me.rdBtOrientationRight)
        Me.tbPgConfiguracao.Controls.Add(Me.rdBtOrientationCenter)
        Me.tbPgConfiguracao.Controls.Add(Me.rdBtOrientationLeft)
        Me.tbPgConfiguracao.Controls.Add(Me.Panel1)
        Me.tbPgConfiguracao.Controls.Add(Me.btImportarExcel)
        Me.tbPgConfiguracao.Controls.Add(Me.btAplicar)
        Me.tbPgConfiguracao.Controls.Add(Me.txtBxDescricaoPonto)
        Me.tbPgConfiguracao.Controls.Add(Me.lblDescricaoPonto)
        Me.tbPgConfiguracao.Controls.Add(Me.cmbBxCorPonto)
        Me.tbPgConfiguracao.Controls.Add(Me.lblCorPonto)
        Me.tbPgConfiguracao.Controls.Add(Me.txtBxTagPonto)
        Me.tbPgConfiguracao.Controls.Add(Me.lblTagPonto)
        Me.tbPgConfiguracao.Controls.Add(Me.lblPontoSelecionado)
        Me.tbPgConfiguracao.Controls.Add(Me.dgPontos)
        Me.tbPgConfiguracao.Controls.Add(Me.pgBrTempoOperacao)
        Me.tbPgConfiguracao.ImageIndex = 1
        Me.tbPgConfiguracao.Location = New System.Drawing.Point(4, 26)
        Me.tbPgConfiguracao.Name = "tbPgConfiguracao"
        Me.tbPgConfiguracao.Size = New System.Drawing.Size(224, 386)
        Me.tbPgConfiguracao.TabIndex = 1
        Me.tbPgConfiguracao.Text = "Configuração"
        '
        'btExportToXFDF
        '
        Me.btExportToXFDF.Image = CType(resources.GetObject("btExportToXFDF.Image"), System.Drawing.Image)
        Me.btExportToXFDF.Location = New System.Drawing.Point(113, 348)
        Me.btExportToXFDF.Name = "btExportToXFDF"
        Me.btExportToXFDF.Size = New System.Drawing.Size(47, 30)
        Me.btExportToXFDF.TabIndex = 25
        Me.btExportToXFDF.UseVisualStyleBackColor = True
        '
        'chkBxShowDescription
        '
        Me.chkBxShowDescription.AutoSize = True
        Me.chkBxShowDescription.Location = New System.Drawing.Point(8, 24)
        Me.chkBxShowDescription.Name = "chkBxShowDescription"
        Me.chkBxShowDescription.Size = New System.Drawing.Size(100, 17)
        Me.chkBxShowDescription.TabIndex = 11
        Me.chkBxShowDescription.Text = "Exibir descrição"
        Me.chkBxShowDescription.UseVisualStyleBackColor = True
        '
        'chkBxShowTag
        '
        Me.chkBxShowTag.AutoSize = True
        Me.chkBxShowTag.Checked = True
        Me.chkBxShowTag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBxShowTag.Location = New System.Drawing.Point(8, 6)
        Me.chkBxShowTag.Name = "chkBxShowTag"
        Me.chkBxShowTag.Size = New System.Drawing.Size(69, 17)
        Me.chkBxShowTag.TabIndex = 10
        Me.chkBxShowTag.Text = "Exibir tag"
        Me.chkBxShowTag.UseVisualStyleBackColor = True
        '
        'rdBtOrientationRight
        '
        Me.rdBtOrientationRight.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdBtOrientationRight.BackColor = System.Drawing.SystemColors.Control
        Me.rdBtOrientationRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdBtOrientationRight.Image = CType(resources.GetObject("rdBtOrientationRight.Image"), System.Drawing.Image)
        Me.rdBtOrientationRight.Location = New System.Drawing.Point(191, 11)
        Me.rdBtOrientationRight.Name = "rdBtOrientationRight"
        Me.rdBtOrientationRight.Size = New System.Drawing.Size(25, 25)
        Me.rdBtOrientationRight.TabIndex = 14
        Me.rdBtOrientationRight.UseVisualStyleBackColor = False
        '
        'rdBtOrientationCenter
        '
        Me.rdBtOrientationCenter.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdBtOrientationCenter.BackColor = System.Drawing.SystemColors.Control
        Me.rdBtOrientationCenter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdBtOrientationCenter.Image = CType(resources.GetObject("rdBtOrientationCenter.Image"), System.Drawing.Image)
        Me.rdBtOrientationCenter.Location = New System.Drawing.Point(167, 11)
        Me.rdBtOrientationCenter.Name = "rdBtOrientationCenter"
        Me.rdBtOrientationCenter.Size = New System.Drawing.Size(25, 25)
        Me.rdBtOrientationCenter.TabIndex = 13
        Me.rdBtOrientationCenter.UseVisualStyleBackColor = False
        '
        'rdBtOrientationLeft
        '
        Me.rdBtOrientationLeft.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdBtOrientationLeft.BackColor = System.Drawing.SystemColors.Control
        Me.rdBtOrientationLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdBtOrientationLeft.Image = CType(resources.GetObject("rdBtOrientationLeft.Image"), System.Drawing.Image)
        Me.rdBtOrientationLeft.Location = New System.Drawing.Point(143, 11)
        Me.rdBtOrientationLeft.Name = "rdBtOrientationLeft"
        Me.rdBtOrientationLeft.Size = New System.Drawing.Size(25, 25)
        Me.rdBtOrientationLeft.TabIndex = 12
        Me.rdBtOrientationLeft.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(8, 340)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(208, 3)
        Me.Panel1.TabIndex = 20
        '
        'btImportarExcel
        '
        Me.btImportarExcel.Image = CType(resources.GetObject("btImportarExcel.Image"), System.Drawing.Image)
        Me.btImportarExcel.Location = New System.Drawing.Point(60, 348)
        Me.btImportarExcel.Name = "btImportarExcel"
        Me.btImportarExcel.Size = New System.Drawing.Size(47, 30)
        Me.btImportarExcel.TabIndex = 24
        Me.btImportarExcel.UseVisualStyleBackColor = True
        '
        'btAplicar
        '
        Me.btAplicar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btAplicar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btAplicar.Location = New System.Drawing.Point(32, 308)
        Me.btAplicar.Name = "btAplicar"
        Me.btAplicar.Size = New System.Drawing.Size(160, 24)
        Me.btAplicar.TabIndex = 23
        Me.btAplicar.Text = "Aplicar Alterações"
        '
        'txtBxDescricaoPonto
        '
        Me.txtBxDescricaoPonto.Location = New System.Drawing.Point(8, 262)
        Me.txtBxDescricaoPonto.Multiline = True
        Me.txtBxDescricaoPonto.Name = "txtBxDescricaoPonto"
        Me.txtBxDescricaoPonto.Size = New System.Drawing.Size(208, 39)
        Me.txtBxDescricaoPonto.TabIndex = 22
        '
        'lblDescricaoPonto
        '
        Me.lblDescricaoPonto.Location = New System.Drawing.Point(7, 246)
        Me.lblDescricaoPonto.Name = "lblDescricaoPonto"
        Me.lblDescricaoPonto.Size = New System.Drawing.Size(176, 16)
        Me.lblDescricaoPonto.TabIndex = 21
        Me.lblDescricaoPonto.Text = "Descrição:"
        '
        'cmbBxCorPonto
        '
        Me.cmbBxCorPonto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxCorPonto.Items.AddRange(New Object() {"Amarelo", "Azul", "Verde", "Vermelho", "Branco"})
        Me.cmbBxCorPonto.Location = New System.Drawing.Point(104, 222)
        Me.cmbBxCorPonto.Name = "cmbBxCorPonto"
        Me.cmbBxCorPonto.Size = New System.Drawing.Size(112, 21)
        Me.cmbBxCorPonto.TabIndex = 20
        '
        'lblCorPonto
        '
        Me.lblCorPonto.Location = New System.Drawing.Point(104, 206)
        Me.lblCorPonto.Name = "lblCorPonto"
        Me.lblCorPonto.Size = New System.Drawing.Size(100, 16)
        Me.lblCorPonto.TabIndex = 19
        Me.lblCorPonto.Text = "Cor:"
        '
        'txtBxTagPonto
        '
        Me.txtBxTagPonto.Location = New System.Drawing.Point(8, 222)
        Me.txtBxTagPonto.MaxLength = 99999
        Me.txtBxTagPonto.Name = "txtBxTagPonto"
        Me.txtBxTagPonto.Size = New System.Drawing.Size(88, 20)
        Me.txtBxTagPonto.TabIndex = 18
        '
        'lblTagPonto
        '
        Me.lblTagPonto.Location = New System.Drawing.Point(8, 206)
        Me.lblTagPonto.Name = "lblTagPonto"
        Me.lblTagPonto.Size = New System.Drawing.Size(100, 16)
        Me.lblTagPonto.TabIndex = 17
        Me.lblTagPonto.Text = "Tag:"
        '
        'lblPontoSelecionado
        '
        Me.lblPontoSelecionado.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPontoSelecionado.Location = New System.Drawing.Point(8, 182)
        Me.lblPontoSelecionado.Name = "lblPontoSelecionado"
        Me.lblPontoSelecionado.Size = New System.Drawing.Size(184, 16)
        Me.lblPontoSelecionado.TabIndex = 16
        Me.lblPontoSelecionado.Text = "Ponto selecionado:"
        '
        'dgPontos
        '
        Me.dgPontos.AllowSorting = False
        Me.dgPontos.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.dgPontos.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.dgPontos.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgPontos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgPontos.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.dgPontos.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.dgPontos.CaptionForeColor = System.Drawing.Color.MidnightBlue
        Me.dgPontos.CaptionText = "Pontos Cadastrados"
        Me.dgPontos.DataMember = ""
        Me.dgPontos.DataSource = Me.DsPonto1.Ponto
        Me.dgPontos.FlatMode = True
        Me.dgPontos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgPontos.GridLineColor = System.Drawing.Color.Gainsboro
        Me.dgPontos.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.dgPontos.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.dgPontos.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.dgPontos.LinkColor = System.Drawing.Color.Teal
        Me.dgPontos.Location = New System.Drawing.Point(0, 47)
        Me.dgPontos.Name = "dgPontos"
        Me.dgPontos.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.dgPontos.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.dgPontos.ReadOnly = True
        Me.dgPontos.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.dgPontos.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.dgPontos.Size = New System.Drawing.Size(220, 129)
        Me.dgPontos.TabIndex = 15
        Me.dgPontos.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DGTS_Pontos})
        '
        'DsPonto1
        '
        Me.DsPonto1.DataSetName = "dsPonto"
        Me.DsPonto1.Locale = New System.Globalization.CultureInfo("en-US")
        Me.DsPonto1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DGTS_Pontos
        '
        Me.DGTS_Pontos.AllowSorting = False
        Me.DGTS_Pontos.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.DGTS_Pontos.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DGTS_Pontos.DataGrid = Me.dgPontos
        Me.DGTS_Pontos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.DGTS_Pontos.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DGTBC_NumPonto, Me.DGTBC_Tag, Me.DGTBC_Cor, Me.DGTBC_AjusteGrid})
        Me.DGTS_Pontos.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DGTS_Pontos.HeaderBackColor = System.Drawing.Color.Navy
        Me.DGTS_Pontos.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DGTS_Pontos.LinkColor = System.Drawing.Color.Teal
        Me.DGTS_Pontos.MappingName = "Ponto"
        Me.DGTS_Pontos.ReadOnly = True
        Me.DGTS_Pontos.SelectionBackColor = System.Drawing.Color.CornflowerBlue
        Me.DGTS_Pontos.SelectionForeColor = System.Drawing.Color.Black
        '
        'DGTBC_NumPonto
        '
        Me.DGTBC_NumPonto.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DGTBC_NumPonto.Format = ""
        Me.DGTBC_NumPonto.FormatInfo = Nothing
        Me.DGTBC_NumPonto.HeaderText = "Ponto"
        Me.DGTBC_NumPonto.MappingName = "NumPonto"
        Me.DGTBC_NumPonto.ReadOnly = True
        Me.DGTBC_NumPonto.Width = 70
        '
        'DGTBC_Tag
        '
        Me.DGTBC_Tag.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DGTBC_Tag.Format = ""
        Me.DGTBC_Tag.FormatInfo = Nothing
        Me.DGTBC_Tag.HeaderText = "Tag"
        Me.DGTBC_Tag.MappingName = "Tag"
        Me.DGTBC_Tag.ReadOnly = True
        Me.DGTBC_Tag.Width = 55
        '
        'DGTBC_Cor
        '
        Me.DGTBC_Cor.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DGTBC_Cor.Format = ""
        Me.DGTBC_Cor.FormatInfo = Nothing
        Me.DGTBC_Cor.HeaderText = "Cor"
        Me.DGTBC_Cor.MappingName = "Cor"
        Me.DGTBC_Cor.ReadOnly = True
        Me.DGTBC_Cor.Width = 60
        '
        'DGTBC_AjusteGrid
        '
        Me.DGTBC_AjusteGrid.Format = ""
        Me.DGTBC_AjusteGrid.FormatInfo = Nothing
        Me.DGTBC_AjusteGrid.ReadOnly = True
        Me.DGTBC_AjusteGrid.Width = 75
        '
        'pgBrTempoOperacao
        '
        Me.pgBrTempoOperacao.Location = New System.Drawing.Point(6, 351)
        Me.pgBrTempoOperacao.Name = "pgBrTempoOperacao"
        Me.pgBrTempoOperacao.Size = New System.Drawing.Size(210, 23)
        Me.pgBrTempoOperacao.TabIndex = 26
        Me.pgBrTempoOperacao.Visible = False
        '
        'imgLstIcoTab
        '
        Me.imgLstIcoTab.ImageStream = CType(resources.GetObject("imgLstIcoTab.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstIcoTab.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLstIcoTab.Images.SetKeyName(0, "")
        Me.imgLstIcoTab.Images.SetKeyName(1, "")
        '
        'tbCtrlConfiguracao
        '
        Me.tbCtrlConfiguracao.Controls.Add(Me.tbPgGeral)
        Me.tbCtrlConfiguracao.Controls.Add(Me.tbPgReles)
        Me.tbCtrlConfiguracao.Controls.Add(Me.tbPgAlimentacao)
        Me.tbCtrlConfiguracao.Controls.Add(Me.tbPgComunicacao)
        Me.tbCtrlConfiguracao.Controls.Add(Me.tbPgPonto)
        Me.tbCtrlConfiguracao.Location = New System.Drawing.Point(16, 432)
        Me.tbCtrlConfiguracao.Name = "tbCtrlConfiguracao"
        Me.tbCtrlConfiguracao.SelectedIndex = 0
        Me.tbCtrlConfiguracao.Size = New System.Drawing.Size(976, 160)
        Me.tbCtrlConfiguracao.TabIndex = 27
        '
        'tbPgGeral
        '
        Me.tbPgGeral.Controls.Add(Me.btChangeFormation)
        Me.tbPgGeral.Controls.Add(Me.lblCurrentFormation)
        Me.tbPgGeral.Controls.Add(Me.chkBxLedFalha)
        Me.tbPgGeral.Controls.Add(Me.cmbBxLedFalha)
        Me.tbPgGeral.Controls.Add(Me.chkBxIRIGB)
        Me.tbPgGeral.Controls.Add(Me.chkBxMestreSincLeds)
        Me.tbPgGeral.Controls.Add(Me.chkBxConfigTeclado)
        Me.tbPgGeral.Controls.Add(Me.cmbBxFormacao)
        Me.tbPgGeral.Controls.Add(Me.txtBxTempoQL)
        Me.tbPgGeral.Controls.Add(Me.lblTempoQL)
        Me.tbPgGeral.Controls.Add(Me.txtBxTempoQS)
        Me.tbPgGeral.Controls.Add(Me.lblTempoQS)
        Me.tbPgGeral.Controls.Add(Me.lblCfgFormacao)
        Me.tbPgGeral.Controls.Add(Me.pnDivisa3)
        Me.tbPgGeral.Controls.Add(Me.pnDivisa2)
        Me.tbPgGeral.Controls.Add(Me.pnDivisa1)
        Me.tbPgGeral.Controls.Add(Me.chkBxRTCSinc)
        Me.tbPgGeral.Controls.Add(Me.chkBxRTC)
        Me.tbPgGeral.Controls.Add(Me.chkBxRegistroEventos)
        Me.tbPgGeral.Controls.Add(Me.chkBxAlarmeQuitante)
        Me.tbPgGeral.Controls.Add(Me.chkBxEntradaLogica)
        Me.tbPgGeral.Controls.Add(Me.chkBxSireneInterna)
        Me.tbPgGeral.Controls.Add(Me.chkBxSleepRemoto)
        Me.tbPgGeral.Controls.Add(Me.chkBxSleepSonoro)
        Me.tbPgGeral.Controls.Add(Me.chkBxSleepLuminoso)
        Me.tbPgGeral.Controls.Add(Me.chkBxTesteLuminosoSonoro)
        Me.tbPgGeral.Controls.Add(Me.chkBxTesteFuncional)
        Me.tbPgGeral.Controls.Add(Me.chkBxTesteLuminoso)
        Me.tbPgGeral.Controls.Add(Me.chkBxSLAutomatica)
        Me.tbPgGeral.Controls.Add(Me.chkBxSLSimultanea)
        Me.tbPgGeral.Location = New System.Drawing.Point(4, 22)
        Me.tbPgGeral.Name = "tbPgGeral"
        Me.tbPgGeral.Size = New System.Drawing.Size(968, 134)
        Me.tbPgGeral.TabIndex = 0
        Me.tbPgGeral.Text = "Configuração geral"
        Me.tbPgGeral.UseVisualStyleBackColor = True
        '
        'btChangeFormation
        '
        Me.btChangeFormation.Image = CType(resources.GetObject("btChangeFormation.Image"), System.Drawing.Image)
        Me.btChangeFormation.Location = New System.Drawing.Point(204, 8)
        Me.btChangeFormation.Name = "btChangeFormation"
        Me.btChangeFormation.Size = New System.Drawing.Size(28, 26)
        Me.btChangeFormation.TabIndex = 30
        Me.btChangeFormation.UseVisualStyleBackColor = True
        Me.btChangeFormation.Visible = False
        '
        'lblCurrentFormation
        '
        Me.lblCurrentFormation.AutoSize = True
        Me.lblCurrentFormation.Location = New System.Drawing.Point(89, 15)
        Me.lblCurrentFormation.Name = "lblCurrentFormation"
        Me.lblCurrentFormation.Size = New System.Drawing.Size(0, 13)
        Me.lblCurrentFormation.TabIndex = 36
        '
        'chkBxLedFalha
        '
        Me.chkBxLedFalha.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxLedFalha.Location = New System.Drawing.Point(745, 103)
        Me.chkBxLedFalha.Name = "chkBxLedFalha"
        Me.chkBxLedFalha.Size = New System.Drawing.Size(81, 16)
        Me.chkBxLedFalha.TabIndex = 54
        Me.chkBxLedFalha.Text = "Led de falha"
        '
        'cmbBxLedFalha
        '
        Me.cmbBxLedFalha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxLedFalha.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBxLedFalha.FormattingEnabled = True
        Me.cmbBxLedFalha.Items.AddRange(New Object() {"RCX4", "RCX5", "RCX6"})
        Me.cmbBxLedFalha.Location = New System.Drawing.Point(838, 102)
        Me.cmbBxLedFalha.Name = "cmbBxLedFalha"
        Me.cmbBxLedFalha.Size = New System.Drawing.Size(50, 20)
        Me.cmbBxLedFalha.TabIndex = 55
        Me.cmbBxLedFalha.Visible = False
        '
        'chkBxIRIGB
        '
        Me.chkBxIRIGB.Enabled = False
        Me.chkBxIRIGB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxIRIGB.Location = New System.Drawing.Point(838, 80)
        Me.chkBxIRIGB.Name = "chkBxIRIGB"
        Me.chkBxIRIGB.Size = New System.Drawing.Size(67, 16)
        Me.chkBxIRIGB.TabIndex = 53
        Me.chkBxIRIGB.Text = "IRIG-B"
        '
        'chkBxMestreSincLeds
        '
        Me.chkBxMestreSincLeds.Location = New System.Drawing.Point(508, 101)
        Me.chkBxMestreSincLeds.Name = "chkBxMestreSincLeds"
        Me.chkBxMestreSincLeds.Size = New System.Drawing.Size(186, 21)
        Me.chkBxMestreSincLeds.TabIndex = 47
        Me.chkBxMestreSincLeds.Text = "Mestre no sincronismo de leds"
        Me.chkBxMestreSincLeds.UseVisualStyleBackColor = True
        '
        'chkBxConfigTeclado
        '
        Me.chkBxConfigTeclado.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxConfigTeclado.Location = New System.Drawing.Point(282, 8)
        Me.chkBxConfigTeclado.Name = "chkBxConfigTeclado"
        Me.chkBxConfigTeclado.Size = New System.Drawing.Size(186, 16)
        Me.chkBxConfigTeclado.TabIndex = 36
        Me.chkBxConfigTeclado.Text = "Configuração via teclado"
        '
        'cmbBxFormacao
        '
        Me.cmbBxFormacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxFormacao.Enabled = False
        Me.cmbBxFormacao.Items.AddRange(New Object() {"4v x 2h", "6v x 2h", "8v x 2h", "10v x 2h", "12v x 2h", "14v x 2h", "16v x 2h", "18v x 2h", "20v x 2h", "22v x 2h", "24v x 2h", "26v x 2h", "28v x 2h", "2v x 4h", "4v x 4h", "6v x 4h", "8v x 4h", "10v x 4h", "12v x 4h", "14v x 4h", "16v x 4h", "18v x 4h", "20v x 4h", "22v x 4h", "24v x 4h", "2v x 6h", "4v x 6h", "6v x 6h", "8v x 6h", "10v x 6h", "2v x 8h", "4v x 8h", "6v x 8h", "8v x 8h", "10v x 8h", "12v x 8h", "14v x 8h", "16v x 8h", "18v x 8h", "20v x 8h", "22v x 8h", "24v x 8h", "2v x 10h", "4v x 10h", "6v x 10h", "2v x 12h", "4v x 12h", "6v x 12h", "8v x 12h", "10v x 12h", "12v x 12h", "14v x 12h", "16v x 12h", "18v x 12h", "20v x 12h", "2v x 14h", "4v x 14h", "2v x 16h", "4v x 16h", "6v x 16h", "8v x 16h", "10v x 16h", "12v x 16h", "14v x 16h", "16v x 16h"})
        Me.cmbBxFormacao.Location = New System.Drawing.Point(99, 11)
        Me.cmbBxFormacao.Name = "cmbBxFormacao"
        Me.cmbBxFormacao.Size = New System.Drawing.Size(104, 21)
        Me.cmbBxFormacao.TabIndex = 29
        '
        'txtBxTempoQL
        '
        Me.txtBxTempoQL.Location = New System.Drawing.Point(129, 97)
        Me.txtBxTempoQL.Name = "txtBxTempoQL"
        Me.txtBxTempoQL.Size = New System.Drawing.Size(74, 20)
        Me.txtBxTempoQL.TabIndex = 34
        Me.txtBxTempoQL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTempoQL
        '
        Me.lblTempoQL.Location = New System.Drawing.Point(25, 89)
        Me.lblTempoQL.Name = "lblTempoQL"
        Me.lblTempoQL.Size = New System.Drawing.Size(104, 32)
        Me.lblTempoQL.TabIndex = 33
        Me.lblTempoQL.Text = "Tempo de QL automática (s)"
        Me.lblTempoQL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBxTempoQS
        '
        Me.txtBxTempoQS.Location = New System.Drawing.Point(129, 54)
        Me.txtBxTempoQS.Name = "txtBxTempoQS"
        Me.txtBxTempoQS.Size = New System.Drawing.Size(74, 20)
        Me.txtBxTempoQS.TabIndex = 32
        Me.txtBxTempoQS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTempoQS
        '
        Me.lblTempoQS.Location = New System.Drawing.Point(25, 46)
        Me.lblTempoQS.Name = "lblTempoQS"
        Me.lblTempoQS.Size = New System.Drawing.Size(104, 32)
        Me.lblTempoQS.TabIndex = 31
        Me.lblTempoQS.Text = "Tempo de QS automática (s)"
        Me.lblTempoQS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCfgFormacao
        '
        Me.lblCfgFormacao.Location = New System.Drawing.Point(25, 9)
        Me.lblCfgFormacao.Name = "lblCfgFormacao"
        Me.lblCfgFormacao.Size = New System.Drawing.Size(64, 24)
        Me.lblCfgFormacao.TabIndex = 28
        Me.lblCfgFormacao.Text = "Formação:"
        Me.lblCfgFormacao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnDivisa3
        '
        Me.pnDivisa3.BackColor = System.Drawing.Color.DimGray
        Me.pnDivisa3.Location = New System.Drawing.Point(711, 8)
        Me.pnDivisa3.Name = "pnDivisa3"
        Me.pnDivisa3.Size = New System.Drawing.Size(4, 112)
        Me.pnDivisa3.TabIndex = 48
        '
        'pnDivisa2
        '
        Me.pnDivisa2.BackColor = System.Drawing.Color.DimGray
        Me.pnDivisa2.Location = New System.Drawing.Point(474, 8)
        Me.pnDivisa2.Name = "pnDivisa2"
        Me.pnDivisa2.Size = New System.Drawing.Size(4, 112)
        Me.pnDivisa2.TabIndex = 24
        '
        'pnDivisa1
        '
        Me.pnDivisa1.BackColor = System.Drawing.Color.DimGray
        Me.pnDivisa1.Location = New System.Drawing.Point(253, 8)
        Me.pnDivisa1.Name = "pnDivisa1"
        Me.pnDivisa1.Size = New System.Drawing.Size(4, 112)
        Me.pnDivisa1.TabIndex = 35
        '
        'chkBxRTCSinc
        '
        Me.chkBxRTCSinc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRTCSinc.Location = New System.Drawing.Point(745, 80)
        Me.chkBxRTCSinc.Name = "chkBxRTCSinc"
        Me.chkBxRTCSinc.Size = New System.Drawing.Size(81, 16)
        Me.chkBxRTCSinc.TabIndex = 52
        Me.chkBxRTCSinc.Text = "RTC Sinc"
        '
        'chkBxRTC
        '
        Me.chkBxRTC.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRTC.Location = New System.Drawing.Point(744, 57)
        Me.chkBxRTC.Name = "chkBxRTC"
        Me.chkBxRTC.Size = New System.Drawing.Size(160, 16)
        Me.chkBxRTC.TabIndex = 51
        Me.chkBxRTC.Text = "RTC"
        '
        'chkBxRegistroEventos
        '
        Me.chkBxRegistroEventos.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRegistroEventos.Location = New System.Drawing.Point(744, 34)
        Me.chkBxRegistroEventos.Name = "chkBxRegistroEventos"
        Me.chkBxRegistroEventos.Size = New System.Drawing.Size(160, 16)
        Me.chkBxRegistroEventos.TabIndex = 50
        Me.chkBxRegistroEventos.Text = "Registro de eventos"
        '
        'chkBxAlarmeQuitante
        '
        Me.chkBxAlarmeQuitante.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxAlarmeQuitante.Location = New System.Drawing.Point(744, 11)
        Me.chkBxAlarmeQuitante.Name = "chkBxAlarmeQuitante"
        Me.chkBxAlarmeQuitante.Size = New System.Drawing.Size(160, 16)
        Me.chkBxAlarmeQuitante.TabIndex = 49
        Me.chkBxAlarmeQuitante.Text = "Alarme quitante"
        '
        'chkBxEntradaLogica
        '
        Me.chkBxEntradaLogica.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxEntradaLogica.Location = New System.Drawing.Point(508, 84)
        Me.chkBxEntradaLogica.Name = "chkBxEntradaLogica"
        Me.chkBxEntradaLogica.Size = New System.Drawing.Size(200, 16)
        Me.chkBxEntradaLogica.TabIndex = 46
        Me.chkBxEntradaLogica.Text = "Entrada lógica"
        '
        'chkBxSireneInterna
        '
        Me.chkBxSireneInterna.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxSireneInterna.Location = New System.Drawing.Point(508, 65)
        Me.chkBxSireneInterna.Name = "chkBxSireneInterna"
        Me.chkBxSireneInterna.Size = New System.Drawing.Size(200, 16)
        Me.chkBxSireneInterna.TabIndex = 45
        Me.chkBxSireneInterna.Text = "Sirene interna"
        '
        'chkBxSleepRemoto
        '
        Me.chkBxSleepRemoto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxSleepRemoto.Location = New System.Drawing.Point(508, 8)
        Me.chkBxSleepRemoto.Name = "chkBxSleepRemoto"
        Me.chkBxSleepRemoto.Size = New System.Drawing.Size(200, 16)
        Me.chkBxSleepRemoto.TabIndex = 42
        Me.chkBxSleepRemoto.Text = "Sleep Mode remoto"
        '
        'chkBxSleepSonoro
        '
        Me.chkBxSleepSonoro.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxSleepSonoro.Location = New System.Drawing.Point(508, 27)
        Me.chkBxSleepSonoro.Name = "chkBxSleepSonoro"
        Me.chkBxSleepSonoro.Size = New System.Drawing.Size(200, 16)
        Me.chkBxSleepSonoro.TabIndex = 43
        Me.chkBxSleepSonoro.Text = "Sleep Mode sonoro"
        '
        'chkBxSleepLuminoso
        '
        Me.chkBxSleepLuminoso.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxSleepLuminoso.Location = New System.Drawing.Point(508, 46)
        Me.chkBxSleepLuminoso.Name = "chkBxSleepLuminoso"
        Me.chkBxSleepLuminoso.Size = New System.Drawing.Size(200, 16)
        Me.chkBxSleepLuminoso.TabIndex = 44
        Me.chkBxSleepLuminoso.Text = "Sleep Mode luminoso"
        '
        'chkBxTesteLuminosoSonoro
        '
        Me.chkBxTesteLuminosoSonoro.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxTesteLuminosoSonoro.Location = New System.Drawing.Point(282, 103)
        Me.chkBxTesteLuminosoSonoro.Name = "chkBxTesteLuminosoSonoro"
        Me.chkBxTesteLuminosoSonoro.Size = New System.Drawing.Size(186, 16)
        Me.chkBxTesteLuminosoSonoro.TabIndex = 41
        Me.chkBxTesteLuminosoSonoro.Text = "Teste luminoso e sonoro"
        '
        'chkBxTesteFuncional
        '
        Me.chkBxTesteFuncional.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxTesteFuncional.Location = New System.Drawing.Point(282, 84)
        Me.chkBxTesteFuncional.Name = "chkBxTesteFuncional"
        Me.chkBxTesteFuncional.Size = New System.Drawing.Size(186, 16)
        Me.chkBxTesteFuncional.TabIndex = 40
        Me.chkBxTesteFuncional.Text = "Teste funcional"
        '
        'chkBxTesteLuminoso
        '
        Me.chkBxTesteLuminoso.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxTesteLuminoso.Location = New System.Drawing.Point(282, 65)
        Me.chkBxTesteLuminoso.Name = "chkBxTesteLuminoso"
        Me.chkBxTesteLuminoso.Size = New System.Drawing.Size(186, 16)
        Me.chkBxTesteLuminoso.TabIndex = 39
        Me.chkBxTesteLuminoso.Text = "Teste luminoso"
        '
        'chkBxSLAutomatica
        '
        Me.chkBxSLAutomatica.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxSLAutomatica.Location = New System.Drawing.Point(282, 27)
        Me.chkBxSLAutomatica.Name = "chkBxSLAutomatica"
        Me.chkBxSLAutomatica.Size = New System.Drawing.Size(186, 16)
        Me.chkBxSLAutomatica.TabIndex = 37
        Me.chkBxSLAutomatica.Text = "Quiitação S/L automática"
        '
        'chkBxSLSimultanea
        '
        Me.chkBxSLSimultanea.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxSLSimultanea.Location = New System.Drawing.Point(282, 46)
        Me.chkBxSLSimultanea.Name = "chkBxSLSimultanea"
        Me.chkBxSLSimultanea.Size = New System.Drawing.Size(186, 16)
        Me.chkBxSLSimultanea.TabIndex = 38
        Me.chkBxSLSimultanea.Text = "Quiitação S/L simultânea"
        '
        'tbPgReles
        '
        Me.tbPgReles.Controls.Add(Me.chkBxRCX6RE)
        Me.tbPgReles.Controls.Add(Me.chkBxRCX5RE)
        Me.tbPgReles.Controls.Add(Me.chkBxRCX4RE)
        Me.tbPgReles.Controls.Add(Me.chkBxE9QLQS)
        Me.tbPgReles.Controls.Add(Me.chkBxE9Q)
        Me.tbPgReles.Controls.Add(Me.chkBxE8QLQS)
        Me.tbPgReles.Controls.Add(Me.chkBxE8Q)
        Me.tbPgReles.Controls.Add(Me.chkBxE7QLQS)
        Me.tbPgReles.Controls.Add(Me.chkBxE7Q)
        Me.tbPgReles.Controls.Add(Me.chkBxE6QLQS)
        Me.tbPgReles.Controls.Add(Me.chkBxE6Q)
        Me.tbPgReles.Controls.Add(Me.chkBxE9Energ)
        Me.tbPgReles.Controls.Add(Me.chkBxE8Energ)
        Me.tbPgReles.Controls.Add(Me.chkBxE7Energ)
        Me.tbPgReles.Controls.Add(Me.chkBxE6Energ)
        Me.tbPgReles.Controls.Add(Me.pnDivisa10)
        Me.tbPgReles.Controls.Add(Me.chkBxE5QLQS)
        Me.tbPgReles.Controls.Add(Me.chkBxE5Q)
        Me.tbPgReles.Controls.Add(Me.chkBxE4QLQS)
        Me.tbPgReles.Controls.Add(Me.chkBxE4Q)
        Me.tbPgReles.Controls.Add(Me.chkBxE3QLQS)
        Me.tbPgReles.Controls.Add(Me.chkBxE3Q)
        Me.tbPgReles.Controls.Add(Me.chkBxE2QLQS)
        Me.tbPgReles.Controls.Add(Me.chkBxE2Q)
        Me.tbPgReles.Controls.Add(Me.chkBxE1QLQS)
        Me.tbPgReles.Controls.Add(Me.chkBxE1Q)
        Me.tbPgReles.Controls.Add(Me.chkBxE5Energ)
        Me.tbPgReles.Controls.Add(Me.chkBxE4Energ)
        Me.tbPgReles.Controls.Add(Me.chkBxE3Energ)
        Me.tbPgReles.Controls.Add(Me.chkBxE2Energ)
        Me.tbPgReles.Controls.Add(Me.chkBxE1Energ)
        Me.tbPgReles.Controls.Add(Me.pnDivisa4)
        Me.tbPgReles.Controls.Add(Me.chkBxRCX6QLQS)
        Me.tbPgReles.Controls.Add(Me.chkBxRCX6Q)
        Me.tbPgReles.Controls.Add(Me.chkBxRCX5QLQS)
        Me.tbPgReles.Controls.Add(Me.chkBxRCX4QLQS)
        Me.tbPgReles.Controls.Add(Me.chkBxRCX5Q)
        Me.tbPgReles.Controls.Add(Me.chkBxRCX4Q)
        Me.tbPgReles.Controls.Add(Me.chkBxRCX6Energ)
        Me.tbPgReles.Controls.Add(Me.chkBxRCX4Energ)
        Me.tbPgReles.Controls.Add(Me.chkBxRCX5Energ)
        Me.tbPgReles.Location = New System.Drawing.Point(4, 22)
        Me.tbPgReles.Name = "tbPgReles"
        Me.tbPgReles.Size = New System.Drawing.Size(968, 134)
        Me.tbPgReles.TabIndex = 4
        Me.tbPgReles.Text = "Configuração dos Reles"
        Me.tbPgReles.UseVisualStyleBackColor = True
        '
        'chkBxRCX6RE
        '
        Me.chkBxRCX6RE.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRCX6RE.Location = New System.Drawing.Point(307, 60)
        Me.chkBxRCX6RE.Name = "chkBxRCX6RE"
        Me.chkBxRCX6RE.Size = New System.Drawing.Size(53, 16)
        Me.chkBxRCX6RE.TabIndex = 67
        Me.chkBxRCX6RE.Text = "RE"
        '
        'chkBxRCX5RE
        '
        Me.chkBxRCX5RE.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRCX5RE.Location = New System.Drawing.Point(307, 39)
        Me.chkBxRCX5RE.Name = "chkBxRCX5RE"
        Me.chkBxRCX5RE.Size = New System.Drawing.Size(53, 16)
        Me.chkBxRCX5RE.TabIndex = 63
        Me.chkBxRCX5RE.Text = "RE"
        '
        'chkBxRCX4RE
        '
        Me.chkBxRCX4RE.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRCX4RE.Location = New System.Drawing.Point(307, 17)
        Me.chkBxRCX4RE.Name = "chkBxRCX4RE"
        Me.chkBxRCX4RE.Size = New System.Drawing.Size(53, 16)
        Me.chkBxRCX4RE.TabIndex = 59
        Me.chkBxRCX4RE.Text = "RE"
        '
        'chkBxE9QLQS
        '
        Me.chkBxE9QLQS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE9QLQS.Location = New System.Drawing.Point(895, 81)
        Me.chkBxE9QLQS.Name = "chkBxE9QLQS"
        Me.chkBxE9QLQS.Size = New System.Drawing.Size(62, 16)
        Me.chkBxE9QLQS.TabIndex = 96
        Me.chkBxE9QLQS.Text = "QL/QS"
        '
        'chkBxE9Q
        '
        Me.chkBxE9Q.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE9Q.Location = New System.Drawing.Point(800, 81)
        Me.chkBxE9Q.Name = "chkBxE9Q"
        Me.chkBxE9Q.Size = New System.Drawing.Size(89, 16)
        Me.chkBxE9Q.TabIndex = 95
        Me.chkBxE9Q.Text = "E9(Q)"
        '
        'chkBxE8QLQS
        '
        Me.chkBxE8QLQS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE8QLQS.Location = New System.Drawing.Point(895, 60)
        Me.chkBxE8QLQS.Name = "chkBxE8QLQS"
        Me.chkBxE8QLQS.Size = New System.Drawing.Size(62, 16)
        Me.chkBxE8QLQS.TabIndex = 93
        Me.chkBxE8QLQS.Text = "QL/QS"
        '
        'chkBxE8Q
        '
        Me.chkBxE8Q.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE8Q.Location = New System.Drawing.Point(800, 60)
        Me.chkBxE8Q.Name = "chkBxE8Q"
        Me.chkBxE8Q.Size = New System.Drawing.Size(89, 16)
        Me.chkBxE8Q.TabIndex = 92
        Me.chkBxE8Q.Text = "E8(Q)"
        '
        'chkBxE7QLQS
        '
        Me.chkBxE7QLQS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE7QLQS.Location = New System.Drawing.Point(895, 39)
        Me.chkBxE7QLQS.Name = "chkBxE7QLQS"
        Me.chkBxE7QLQS.Size = New System.Drawing.Size(62, 16)
        Me.chkBxE7QLQS.TabIndex = 90
        Me.chkBxE7QLQS.Text = "QL/QS"
        '
        'chkBxE7Q
        '
        Me.chkBxE7Q.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE7Q.Location = New System.Drawing.Point(800, 39)
        Me.chkBxE7Q.Name = "chkBxE7Q"
        Me.chkBxE7Q.Size = New System.Drawing.Size(89, 16)
        Me.chkBxE7Q.TabIndex = 89
        Me.chkBxE7Q.Text = "E7(Q)"
        '
        'chkBxE6QLQS
        '
        Me.chkBxE6QLQS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE6QLQS.Location = New System.Drawing.Point(895, 17)
        Me.chkBxE6QLQS.Name = "chkBxE6QLQS"
        Me.chkBxE6QLQS.Size = New System.Drawing.Size(62, 16)
        Me.chkBxE6QLQS.TabIndex = 87
        Me.chkBxE6QLQS.Text = "QL/QS"
        '
        'chkBxE6Q
        '
        Me.chkBxE6Q.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE6Q.Location = New System.Drawing.Point(800, 17)
        Me.chkBxE6Q.Name = "chkBxE6Q"
        Me.chkBxE6Q.Size = New System.Drawing.Size(89, 16)
        Me.chkBxE6Q.TabIndex = 86
        Me.chkBxE6Q.Text = "E6(Q)"
        '
        'chkBxE9Energ
        '
        Me.chkBxE9Energ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE9Energ.Location = New System.Drawing.Point(676, 83)
        Me.chkBxE9Energ.Name = "chkBxE9Energ"
        Me.chkBxE9Energ.Size = New System.Drawing.Size(118, 16)
        Me.chkBxE9Energ.TabIndex = 94
        Me.chkBxE9Energ.Text = "E9 (Energizado)"
        '
        'chkBxE8Energ
        '
        Me.chkBxE8Energ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE8Energ.Location = New System.Drawing.Point(676, 61)
        Me.chkBxE8Energ.Name = "chkBxE8Energ"
        Me.chkBxE8Energ.Size = New System.Drawing.Size(118, 16)
        Me.chkBxE8Energ.TabIndex = 91
        Me.chkBxE8Energ.Text = "E8 (Energizado)"
        '
        'chkBxE7Energ
        '
        Me.chkBxE7Energ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE7Energ.Location = New System.Drawing.Point(676, 39)
        Me.chkBxE7Energ.Name = "chkBxE7Energ"
        Me.chkBxE7Energ.Size = New System.Drawing.Size(118, 16)
        Me.chkBxE7Energ.TabIndex = 88
        Me.chkBxE7Energ.Text = "E7 (Energizado)"
        '
        'chkBxE6Energ
        '
        Me.chkBxE6Energ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE6Energ.Location = New System.Drawing.Point(676, 17)
        Me.chkBxE6Energ.Name = "chkBxE6Energ"
        Me.chkBxE6Energ.Size = New System.Drawing.Size(118, 16)
        Me.chkBxE6Energ.TabIndex = 85
        Me.chkBxE6Energ.Text = "E6 (Energizado)"
        '
        'pnDivisa10
        '
        Me.pnDivisa10.BackColor = System.Drawing.Color.DimGray
        Me.pnDivisa10.Location = New System.Drawing.Point(667, 12)
        Me.pnDivisa10.Name = "pnDivisa10"
        Me.pnDivisa10.Size = New System.Drawing.Size(4, 112)
        Me.pnDivisa10.TabIndex = 84
        '
        'chkBxE5QLQS
        '
        Me.chkBxE5QLQS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE5QLQS.Location = New System.Drawing.Point(596, 103)
        Me.chkBxE5QLQS.Name = "chkBxE5QLQS"
        Me.chkBxE5QLQS.Size = New System.Drawing.Size(65, 16)
        Me.chkBxE5QLQS.TabIndex = 83
        Me.chkBxE5QLQS.Text = "QL/QS"
        '
        'chkBxE5Q
        '
        Me.chkBxE5Q.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE5Q.Location = New System.Drawing.Point(507, 103)
        Me.chkBxE5Q.Name = "chkBxE5Q"
        Me.chkBxE5Q.Size = New System.Drawing.Size(87, 16)
        Me.chkBxE5Q.TabIndex = 82
        Me.chkBxE5Q.Text = "E5(Q)"
        '
        'chkBxE4QLQS
        '
        Me.chkBxE4QLQS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE4QLQS.Location = New System.Drawing.Point(596, 81)
        Me.chkBxE4QLQS.Name = "chkBxE4QLQS"
        Me.chkBxE4QLQS.Size = New System.Drawing.Size(65, 16)
        Me.chkBxE4QLQS.TabIndex = 80
        Me.chkBxE4QLQS.Text = "QL/QS"
        '
        'chkBxE4Q
        '
        Me.chkBxE4Q.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE4Q.Location = New System.Drawing.Point(507, 81)
        Me.chkBxE4Q.Name = "chkBxE4Q"
        Me.chkBxE4Q.Size = New System.Drawing.Size(87, 16)
        Me.chkBxE4Q.TabIndex = 79
        Me.chkBxE4Q.Text = "E4(Q)"
        '
        'chkBxE3QLQS
        '
        Me.chkBxE3QLQS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE3QLQS.Location = New System.Drawing.Point(596, 60)
        Me.chkBxE3QLQS.Name = "chkBxE3QLQS"
        Me.chkBxE3QLQS.Size = New System.Drawing.Size(65, 16)
        Me.chkBxE3QLQS.TabIndex = 77
        Me.chkBxE3QLQS.Text = "QL/QS"
        '
        'chkBxE3Q
        '
        Me.chkBxE3Q.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE3Q.Location = New System.Drawing.Point(507, 60)
        Me.chkBxE3Q.Name = "chkBxE3Q"
        Me.chkBxE3Q.Size = New System.Drawing.Size(87, 16)
        Me.chkBxE3Q.TabIndex = 76
        Me.chkBxE3Q.Text = "E3(Q)"
        '
        'chkBxE2QLQS
        '
        Me.chkBxE2QLQS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE2QLQS.Location = New System.Drawing.Point(596, 39)
        Me.chkBxE2QLQS.Name = "chkBxE2QLQS"
        Me.chkBxE2QLQS.Size = New System.Drawing.Size(65, 16)
        Me.chkBxE2QLQS.TabIndex = 74
        Me.chkBxE2QLQS.Text = "QL/QS"
        '
        'chkBxE2Q
        '
        Me.chkBxE2Q.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE2Q.Location = New System.Drawing.Point(507, 39)
        Me.chkBxE2Q.Name = "chkBxE2Q"
        Me.chkBxE2Q.Size = New System.Drawing.Size(87, 16)
        Me.chkBxE2Q.TabIndex = 73
        Me.chkBxE2Q.Text = "E2(Q)"
        '
        'chkBxE1QLQS
        '
        Me.chkBxE1QLQS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE1QLQS.Location = New System.Drawing.Point(596, 17)
        Me.chkBxE1QLQS.Name = "chkBxE1QLQS"
        Me.chkBxE1QLQS.Size = New System.Drawing.Size(65, 16)
        Me.chkBxE1QLQS.TabIndex = 71
        Me.chkBxE1QLQS.Text = "QL/QS"
        '
        'chkBxE1Q
        '
        Me.chkBxE1Q.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE1Q.Location = New System.Drawing.Point(507, 17)
        Me.chkBxE1Q.Name = "chkBxE1Q"
        Me.chkBxE1Q.Size = New System.Drawing.Size(87, 16)
        Me.chkBxE1Q.TabIndex = 70
        Me.chkBxE1Q.Text = "E1(Q)"
        '
        'chkBxE5Energ
        '
        Me.chkBxE5Energ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE5Energ.Location = New System.Drawing.Point(372, 103)
        Me.chkBxE5Energ.Name = "chkBxE5Energ"
        Me.chkBxE5Energ.Size = New System.Drawing.Size(129, 16)
        Me.chkBxE5Energ.TabIndex = 81
        Me.chkBxE5Energ.Text = "E5 (Energizado)"
        '
        'chkBxE4Energ
        '
        Me.chkBxE4Energ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE4Energ.Location = New System.Drawing.Point(372, 83)
        Me.chkBxE4Energ.Name = "chkBxE4Energ"
        Me.chkBxE4Energ.Size = New System.Drawing.Size(129, 16)
        Me.chkBxE4Energ.TabIndex = 78
        Me.chkBxE4Energ.Text = "E4 (Energizado)"
        '
        'chkBxE3Energ
        '
        Me.chkBxE3Energ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE3Energ.Location = New System.Drawing.Point(372, 61)
        Me.chkBxE3Energ.Name = "chkBxE3Energ"
        Me.chkBxE3Energ.Size = New System.Drawing.Size(129, 16)
        Me.chkBxE3Energ.TabIndex = 75
        Me.chkBxE3Energ.Text = "E3 (Energizado)"
        '
        'chkBxE2Energ
        '
        Me.chkBxE2Energ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE2Energ.Location = New System.Drawing.Point(372, 39)
        Me.chkBxE2Energ.Name = "chkBxE2Energ"
        Me.chkBxE2Energ.Size = New System.Drawing.Size(129, 16)
        Me.chkBxE2Energ.TabIndex = 72
        Me.chkBxE2Energ.Text = "E2 (Energizado)"
        '
        'chkBxE1Energ
        '
        Me.chkBxE1Energ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxE1Energ.Location = New System.Drawing.Point(372, 17)
        Me.chkBxE1Energ.Name = "chkBxE1Energ"
        Me.chkBxE1Energ.Size = New System.Drawing.Size(129, 16)
        Me.chkBxE1Energ.TabIndex = 69
        Me.chkBxE1Energ.Text = "E1 (Energizado)"
        '
        'pnDivisa4
        '
        Me.pnDivisa4.BackColor = System.Drawing.Color.DimGray
        Me.pnDivisa4.Location = New System.Drawing.Point(361, 12)
        Me.pnDivisa4.Name = "pnDivisa4"
        Me.pnDivisa4.Size = New System.Drawing.Size(4, 112)
        Me.pnDivisa4.TabIndex = 68
        '
        'chkBxRCX6QLQS
        '
        Me.chkBxRCX6QLQS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRCX6QLQS.Location = New System.Drawing.Point(231, 60)
        Me.chkBxRCX6QLQS.Name = "chkBxRCX6QLQS"
        Me.chkBxRCX6QLQS.Size = New System.Drawing.Size(74, 16)
        Me.chkBxRCX6QLQS.TabIndex = 66
        Me.chkBxRCX6QLQS.Text = "QL/QS"
        '
        'chkBxRCX6Q
        '
        Me.chkBxRCX6Q.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRCX6Q.Location = New System.Drawing.Point(139, 60)
        Me.chkBxRCX6Q.Name = "chkBxRCX6Q"
        Me.chkBxRCX6Q.Size = New System.Drawing.Size(86, 16)
        Me.chkBxRCX6Q.TabIndex = 65
        Me.chkBxRCX6Q.Text = "RCX6(Q)"
        '
        'chkBxRCX5QLQS
        '
        Me.chkBxRCX5QLQS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRCX5QLQS.Location = New System.Drawing.Point(231, 39)
        Me.chkBxRCX5QLQS.Name = "chkBxRCX5QLQS"
        Me.chkBxRCX5QLQS.Size = New System.Drawing.Size(74, 16)
        Me.chkBxRCX5QLQS.TabIndex = 62
        Me.chkBxRCX5QLQS.Text = "QL/QS"
        '
        'chkBxRCX4QLQS
        '
        Me.chkBxRCX4QLQS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRCX4QLQS.Location = New System.Drawing.Point(231, 17)
        Me.chkBxRCX4QLQS.Name = "chkBxRCX4QLQS"
        Me.chkBxRCX4QLQS.Size = New System.Drawing.Size(74, 16)
        Me.chkBxRCX4QLQS.TabIndex = 58
        Me.chkBxRCX4QLQS.Text = "QL/QS"
        '
        'chkBxRCX5Q
        '
        Me.chkBxRCX5Q.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRCX5Q.Location = New System.Drawing.Point(139, 39)
        Me.chkBxRCX5Q.Name = "chkBxRCX5Q"
        Me.chkBxRCX5Q.Size = New System.Drawing.Size(86, 16)
        Me.chkBxRCX5Q.TabIndex = 61
        Me.chkBxRCX5Q.Text = "RCX5(Q)"
        '
        'chkBxRCX4Q
        '
        Me.chkBxRCX4Q.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRCX4Q.Location = New System.Drawing.Point(139, 17)
        Me.chkBxRCX4Q.Name = "chkBxRCX4Q"
        Me.chkBxRCX4Q.Size = New System.Drawing.Size(86, 16)
        Me.chkBxRCX4Q.TabIndex = 57
        Me.chkBxRCX4Q.Text = "RCX4(Q)"
        '
        'chkBxRCX6Energ
        '
        Me.chkBxRCX6Energ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRCX6Energ.Location = New System.Drawing.Point(12, 60)
        Me.chkBxRCX6Energ.Name = "chkBxRCX6Energ"
        Me.chkBxRCX6Energ.Size = New System.Drawing.Size(125, 16)
        Me.chkBxRCX6Energ.TabIndex = 64
        Me.chkBxRCX6Energ.Text = "RCX6 (Energizado)"
        '
        'chkBxRCX4Energ
        '
        Me.chkBxRCX4Energ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRCX4Energ.Location = New System.Drawing.Point(12, 17)
        Me.chkBxRCX4Energ.Name = "chkBxRCX4Energ"
        Me.chkBxRCX4Energ.Size = New System.Drawing.Size(125, 16)
        Me.chkBxRCX4Energ.TabIndex = 56
        Me.chkBxRCX4Energ.Text = "RCX4 (Energizado)"
        '
        'chkBxRCX5Energ
        '
        Me.chkBxRCX5Energ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxRCX5Energ.Location = New System.Drawing.Point(12, 39)
        Me.chkBxRCX5Energ.Name = "chkBxRCX5Energ"
        Me.chkBxRCX5Energ.Size = New System.Drawing.Size(125, 16)
        Me.chkBxRCX5Energ.TabIndex = 60
        Me.chkBxRCX5Energ.Text = "RCX5 (Energizado)"
        '
        'tbPgAlimentacao
        '
        Me.tbPgAlimentacao.Controls.Add(Me.pnAlarmeAlimentacao)
        Me.tbPgAlimentacao.Location = New System.Drawing.Point(4, 22)
        Me.tbPgAlimentacao.Name = "tbPgAlimentacao"
        Me.tbPgAlimentacao.Size = New System.Drawing.Size(968, 134)
        Me.tbPgAlimentacao.TabIndex = 2
        Me.tbPgAlimentacao.Text = "Alarme de alimentação"
        Me.tbPgAlimentacao.UseVisualStyleBackColor = True
        '
        'pnAlarmeAlimentacao
        '
        Me.pnAlarmeAlimentacao.Controls.Add(Me.btVAC)
        Me.pnAlarmeAlimentacao.Controls.Add(Me.btVDC)
        Me.pnAlarmeAlimentacao.Controls.Add(Me.pnDivisa6)
        Me.pnAlarmeAlimentacao.Controls.Add(Me.pnAlarmeVAC)
        Me.pnAlarmeAlimentacao.Controls.Add(Me.pnAlarmeVDC)
        Me.pnAlarmeAlimentacao.Location = New System.Drawing.Point(4, 4)
        Me.pnAlarmeAlimentacao.Name = "pnAlarmeAlimentacao"
        Me.pnAlarmeAlimentacao.Size = New System.Drawing.Size(960, 127)
        Me.pnAlarmeAlimentacao.TabIndex = 40
        '
        'btVAC
        '
        Me.btVAC.Location = New System.Drawing.Point(25, 32)
        Me.btVAC.Name = "btVAC"
        Me.btVAC.Size = New System.Drawing.Size(75, 23)
        Me.btVAC.TabIndex = 84
        Me.btVAC.Text = "VAC"
        Me.btVAC.UseVisualStyleBackColor = True
        '
        'btVDC
        '
        Me.btVDC.Location = New System.Drawing.Point(25, 61)
        Me.btVDC.Name = "btVDC"
        Me.btVDC.Size = New System.Drawing.Size(75, 23)
        Me.btVDC.TabIndex = 85
        Me.btVDC.Text = "VDC"
        Me.btVDC.UseVisualStyleBackColor = True
        '
        'pnDivisa6
        '
        Me.pnDivisa6.BackColor = System.Drawing.Color.DimGray
        Me.pnDivisa6.Location = New System.Drawing.Point(119, 10)
        Me.pnDivisa6.Name = "pnDivisa6"
        Me.pnDivisa6.Size = New System.Drawing.Size(4, 112)
        Me.pnDivisa6.TabIndex = 86
        '
        'pnAlarmeVAC
        '
        Me.pnAlarmeVAC.Controls.Add(Me.cmbBxVACToff)
        Me.pnAlarmeVAC.Controls.Add(Me.cmbBxVACTon)
        Me.pnAlarmeVAC.Controls.Add(Me.lblVACToff)
        Me.pnAlarmeVAC.Controls.Add(Me.lblVACTon)
        Me.pnAlarmeVAC.Controls.Add(Me.pnDivisa11)
        Me.pnAlarmeVAC.Controls.Add(Me.txtBxVACFiltro)
        Me.pnAlarmeVAC.Controls.Add(Me.cmbBxVACSireneInterna)
        Me.pnAlarmeVAC.Controls.Add(Me.cmbBxVACAtividade)
        Me.pnAlarmeVAC.Controls.Add(Me.cmbBxVACModoISA)
        Me.pnAlarmeVAC.Controls.Add(Me.lblVACModoISA)
        Me.pnAlarmeVAC.Controls.Add(Me.lblVACSireneInterna)
        Me.pnAlarmeVAC.Controls.Add(Me.lblVACAtividade)
        Me.pnAlarmeVAC.Controls.Add(Me.lblVACFiltro)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACJanelaTeclado)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACHabilitado)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACE9)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACE8)
        Me.pnAlarmeVAC.Controls.Add(Me.lblVACFiltroMs)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACE7)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACE6)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACE5)
        Me.pnAlarmeVAC.Controls.Add(Me.lblVAC)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACE4)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACE3)
        Me.pnAlarmeVAC.Controls.Add(Me.lblTipoRLVAC)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACE2)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACE1)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACRCX6)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACRCX4)
        Me.pnAlarmeVAC.Controls.Add(Me.chkBxVACRCX5)
        Me.pnAlarmeVAC.Location = New System.Drawing.Point(129, 0)
        Me.pnAlarmeVAC.Name = "pnAlarmeVAC"
        Me.pnAlarmeVAC.Size = New System.Drawing.Size(832, 127)
        Me.pnAlarmeVAC.TabIndex = 87
        '
        'cmbBxVACToff
        '
        Me.cmbBxVACToff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxVACToff.FormattingEnabled = True
        Me.cmbBxVACToff.Items.AddRange(New Object() {"0 ms", "2 ms", "4 ms", "6 ms", "8 ms", "10 ms", "12 ms", "14 ms", "16 ms", "18 ms", "20 ms", "30 ms", "40 ms", "50 ms", "60 ms", "70 ms", "80 ms", "90 ms", "100 ms", "200 ms", "300 ms", "400 ms", "500 ms", "600 ms", "700 ms", "800 ms", "900 ms", "1 s", "2 s", "3 s", "4 s", "5 s", "6 s", "7 s", "8 s", "9 s", "10 s", "11 s", "12 s", "13 s", "14 s", "15 s", "16 s", "17 s", "18 s", "19 s", "20 s", "21 s", "22 s", "23 s", "24 s", "25 s", "26 s", "27 s", "28 s", "29 s", "30 s", "31 s", "32 s", "33 s", "34 s", "35 s", "36 s", "37 s", "38 s", "39 s", "40 s", "41 s", "42 s", "43 s", "44 s", "45 s", "46 s", "47 s", "48 s", "49 s", "50 s", "51 s", "52 s", "53 s", "54 s", "55 s", "56 s", "57 s", "58 s", "59 s", "60 s", "70 s", "80 s", "90 s", "100 s", "110 s", "120 s"})
        Me.cmbBxVACToff.Location = New System.Drawing.Point(664, 81)
        Me.cmbBxVACToff.Name = "cmbBxVACToff"
        Me.cmbBxVACToff.Size = New System.Drawing.Size(105, 21)
        Me.cmbBxVACToff.TabIndex = 116
        '
        'cmbBxVACTon
        '
        Me.cmbBxVACTon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxVACTon.FormattingEnabled = True
        Me.cmbBxVACTon.Items.AddRange(New Object() {"0 ms", "2 ms", "4 ms", "6 ms", "8 ms", "10 ms", "12 ms", "14 ms", "16 ms", "18 ms", "20 ms", "30 ms", "40 ms", "50 ms", "60 ms", "70 ms", "80 ms", "90 ms", "100 ms", "200 ms", "300 ms", "400 ms", "500 ms", "600 ms", "700 ms", "800 ms", "900 ms", "1 s", "2 s", "3 s", "4 s", "5 s", "6 s", "7 s", "8 s", "9 s", "10 s", "11 s", "12 s", "13 s", "14 s", "15 s", "16 s", "17 s", "18 s", "19 s", "20 s", "21 s", "22 s", "23 s", "24 s", "25 s", "26 s", "27 s", "28 s", "29 s", "30 s", "31 s", "32 s", "33 s", "34 s", "35 s", "36 s", "37 s", "38 s", "39 s", "40 s", "41 s", "42 s", "43 s", "44 s", "45 s", "46 s", "47 s", "48 s", "49 s", "50 s", "51 s", "52 s", "53 s", "54 s", "55 s", "56 s", "57 s", "58 s", "59 s", "60 s", "70 s", "80 s", "90 s", "100 s", "110 s", "120 s"})
        Me.cmbBxVACTon.Location = New System.Drawing.Point(664, 35)
        Me.cmbBxVACTon.Name = "cmbBxVACTon"
        Me.cmbBxVACTon.Size = New System.Drawing.Size(105, 21)
        Me.cmbBxVACTon.TabIndex = 114
        '
        'lblVACToff
        '
        Me.lblVACToff.Location = New System.Drawing.Point(661, 66)
        Me.lblVACToff.Name = "lblVACToff"
        Me.lblVACToff.Size = New System.Drawing.Size(108, 16)
        Me.lblVACToff.TabIndex = 115
        Me.lblVACToff.Text = "Toff:"
        Me.lblVACToff.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVACTon
        '
        Me.lblVACTon.Location = New System.Drawing.Point(661, 17)
        Me.lblVACTon.Name = "lblVACTon"
        Me.lblVACTon.Size = New System.Drawing.Size(108, 16)
        Me.lblVACTon.TabIndex = 113
        Me.lblVACTon.Text = "Ton:"
        Me.lblVACTon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnDivisa11
        '
        Me.pnDivisa11.BackColor = System.Drawing.Color.DimGray
        Me.pnDivisa11.Location = New System.Drawing.Point(533, 10)
        Me.pnDivisa11.Name = "pnDivisa11"
        Me.pnDivisa11.Size = New System.Drawing.Size(4, 112)
        Me.pnDivisa11.TabIndex = 109
        '
        'txtBxVACFiltro
        '
        Me.txtBxVACFiltro.Location = New System.Drawing.Point(560, 35)
        Me.txtBxVACFiltro.Name = "txtBxVACFiltro"
        Me.txtBxVACFiltro.Size = New System.Drawing.Size(64, 20)
        Me.txtBxVACFiltro.TabIndex = 111
        Me.txtBxVACFiltro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbBxVACSireneInterna
        '
        Me.cmbBxVACSireneInterna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxVACSireneInterna.Location = New System.Drawing.Point(123, 88)
        Me.cmbBxVACSireneInterna.Name = "cmbBxVACSireneInterna"
        Me.cmbBxVACSireneInterna.Size = New System.Drawing.Size(116, 21)
        Me.cmbBxVACSireneInterna.TabIndex = 94
        '
        'cmbBxVACAtividade
        '
        Me.cmbBxVACAtividade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxVACAtividade.Location = New System.Drawing.Point(123, 59)
        Me.cmbBxVACAtividade.Name = "cmbBxVACAtividade"
        Me.cmbBxVACAtividade.Size = New System.Drawing.Size(116, 21)
        Me.cmbBxVACAtividade.TabIndex = 92
        '
        'cmbBxVACModoISA
        '
        Me.cmbBxVACModoISA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxVACModoISA.Location = New System.Drawing.Point(123, 30)
        Me.cmbBxVACModoISA.Name = "cmbBxVACModoISA"
        Me.cmbBxVACModoISA.Size = New System.Drawing.Size(116, 21)
        Me.cmbBxVACModoISA.TabIndex = 90
        '
        'lblVACModoISA
        '
        Me.lblVACModoISA.Location = New System.Drawing.Point(27, 32)
        Me.lblVACModoISA.Name = "lblVACModoISA"
        Me.lblVACModoISA.Size = New System.Drawing.Size(100, 16)
        Me.lblVACModoISA.TabIndex = 89
        Me.lblVACModoISA.Text = "Modo ISA:"
        Me.lblVACModoISA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVACSireneInterna
        '
        Me.lblVACSireneInterna.Location = New System.Drawing.Point(27, 90)
        Me.lblVACSireneInterna.Name = "lblVACSireneInterna"
        Me.lblVACSireneInterna.Size = New System.Drawing.Size(100, 16)
        Me.lblVACSireneInterna.TabIndex = 93
        Me.lblVACSireneInterna.Text = "Sirene interna:"
        Me.lblVACSireneInterna.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVACAtividade
        '
        Me.lblVACAtividade.Location = New System.Drawing.Point(27, 61)
        Me.lblVACAtividade.Name = "lblVACAtividade"
        Me.lblVACAtividade.Size = New System.Drawing.Size(100, 16)
        Me.lblVACAtividade.TabIndex = 91
        Me.lblVACAtividade.Text = "Atividade:"
        Me.lblVACAtividade.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVACFiltro
        '
        Me.lblVACFiltro.Location = New System.Drawing.Point(557, 17)
        Me.lblVACFiltro.Name = "lblVACFiltro"
        Me.lblVACFiltro.Size = New System.Drawing.Size(100, 16)
        Me.lblVACFiltro.TabIndex = 110
        Me.lblVACFiltro.Text = "Filtro:"
        Me.lblVACFiltro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBxVACJanelaTeclado
        '
        Me.chkBxVACJanelaTeclado.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACJanelaTeclado.Location = New System.Drawing.Point(265, 31)
        Me.chkBxVACJanelaTeclado.Name = "chkBxVACJanelaTeclado"
        Me.chkBxVACJanelaTeclado.Size = New System.Drawing.Size(148, 16)
        Me.chkBxVACJanelaTeclado.TabIndex = 96
        Me.chkBxVACJanelaTeclado.Text = "Janela / Teclado"
        '
        'chkBxVACHabilitado
        '
        Me.chkBxVACHabilitado.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACHabilitado.Location = New System.Drawing.Point(265, 10)
        Me.chkBxVACHabilitado.Name = "chkBxVACHabilitado"
        Me.chkBxVACHabilitado.Size = New System.Drawing.Size(148, 16)
        Me.chkBxVACHabilitado.TabIndex = 95
        Me.chkBxVACHabilitado.Text = "Habilitado"
        '
        'chkBxVACE9
        '
        Me.chkBxVACE9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACE9.Location = New System.Drawing.Point(465, 95)
        Me.chkBxVACE9.Name = "chkBxVACE9"
        Me.chkBxVACE9.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVACE9.TabIndex = 108
        Me.chkBxVACE9.Text = "E9"
        '
        'chkBxVACE8
        '
        Me.chkBxVACE8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACE8.Location = New System.Drawing.Point(465, 74)
        Me.chkBxVACE8.Name = "chkBxVACE8"
        Me.chkBxVACE8.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVACE8.TabIndex = 107
        Me.chkBxVACE8.Text = "E8"
        '
        'lblVACFiltroMs
        '
        Me.lblVACFiltroMs.Location = New System.Drawing.Point(630, 34)
        Me.lblVACFiltroMs.Name = "lblVACFiltroMs"
        Me.lblVACFiltroMs.Size = New System.Drawing.Size(30, 24)
        Me.lblVACFiltroMs.TabIndex = 112
        Me.lblVACFiltroMs.Text = "ms"
        Me.lblVACFiltroMs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBxVACE7
        '
        Me.chkBxVACE7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACE7.Location = New System.Drawing.Point(465, 53)
        Me.chkBxVACE7.Name = "chkBxVACE7"
        Me.chkBxVACE7.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVACE7.TabIndex = 106
        Me.chkBxVACE7.Text = "E7"
        '
        'chkBxVACE6
        '
        Me.chkBxVACE6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACE6.Location = New System.Drawing.Point(401, 95)
        Me.chkBxVACE6.Name = "chkBxVACE6"
        Me.chkBxVACE6.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVACE6.TabIndex = 105
        Me.chkBxVACE6.Text = "E6"
        '
        'chkBxVACE5
        '
        Me.chkBxVACE5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACE5.Location = New System.Drawing.Point(401, 74)
        Me.chkBxVACE5.Name = "chkBxVACE5"
        Me.chkBxVACE5.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVACE5.TabIndex = 104
        Me.chkBxVACE5.Text = "E5"
        '
        'lblVAC
        '
        Me.lblVAC.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVAC.Location = New System.Drawing.Point(27, 3)
        Me.lblVAC.Name = "lblVAC"
        Me.lblVAC.Size = New System.Drawing.Size(56, 23)
        Me.lblVAC.TabIndex = 88
        Me.lblVAC.Text = "VAC"
        '
        'chkBxVACE4
        '
        Me.chkBxVACE4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACE4.Location = New System.Drawing.Point(401, 53)
        Me.chkBxVACE4.Name = "chkBxVACE4"
        Me.chkBxVACE4.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVACE4.TabIndex = 103
        Me.chkBxVACE4.Text = "E4"
        '
        'chkBxVACE3
        '
        Me.chkBxVACE3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACE3.Location = New System.Drawing.Point(334, 95)
        Me.chkBxVACE3.Name = "chkBxVACE3"
        Me.chkBxVACE3.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVACE3.TabIndex = 102
        Me.chkBxVACE3.Text = "E3"
        '
        'lblTipoRLVAC
        '
        Me.lblTipoRLVAC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoRLVAC.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblTipoRLVAC.Location = New System.Drawing.Point(762, 4)
        Me.lblTipoRLVAC.Name = "lblTipoRLVAC"
        Me.lblTipoRLVAC.Size = New System.Drawing.Size(63, 36)
        Me.lblTipoRLVAC.TabIndex = 108
        Me.lblTipoRLVAC.Text = "R-C3-1 C2-5"
        Me.lblTipoRLVAC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkBxVACE2
        '
        Me.chkBxVACE2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACE2.Location = New System.Drawing.Point(334, 74)
        Me.chkBxVACE2.Name = "chkBxVACE2"
        Me.chkBxVACE2.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVACE2.TabIndex = 101
        Me.chkBxVACE2.Text = "E2"
        '
        'chkBxVACE1
        '
        Me.chkBxVACE1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACE1.Location = New System.Drawing.Point(334, 53)
        Me.chkBxVACE1.Name = "chkBxVACE1"
        Me.chkBxVACE1.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVACE1.TabIndex = 100
        Me.chkBxVACE1.Text = "E1"
        '
        'chkBxVACRCX6
        '
        Me.chkBxVACRCX6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACRCX6.Location = New System.Drawing.Point(265, 95)
        Me.chkBxVACRCX6.Name = "chkBxVACRCX6"
        Me.chkBxVACRCX6.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVACRCX6.TabIndex = 99
        Me.chkBxVACRCX6.Text = "RCX6"
        '
        'chkBxVACRCX4
        '
        Me.chkBxVACRCX4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACRCX4.Location = New System.Drawing.Point(265, 53)
        Me.chkBxVACRCX4.Name = "chkBxVACRCX4"
        Me.chkBxVACRCX4.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVACRCX4.TabIndex = 97
        Me.chkBxVACRCX4.Text = "RCX4"
        '
        'chkBxVACRCX5
        '
        Me.chkBxVACRCX5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVACRCX5.Location = New System.Drawing.Point(265, 74)
        Me.chkBxVACRCX5.Name = "chkBxVACRCX5"
        Me.chkBxVACRCX5.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVACRCX5.TabIndex = 98
        Me.chkBxVACRCX5.Text = "RCX5"
        '
        'pnAlarmeVDC
        '
        Me.pnAlarmeVDC.Controls.Add(Me.cmbBxVDCToff)
        Me.pnAlarmeVDC.Controls.Add(Me.cmbBxVDCTon)
        Me.pnAlarmeVDC.Controls.Add(Me.lblVDCToff)
        Me.pnAlarmeVDC.Controls.Add(Me.lblVDCTon)
        Me.pnAlarmeVDC.Controls.Add(Me.pnDivisa12)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCE3)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCE2)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCE1)
        Me.pnAlarmeVDC.Controls.Add(Me.txtBxVDCFiltro)
        Me.pnAlarmeVDC.Controls.Add(Me.cmbBxVDCModoISA)
        Me.pnAlarmeVDC.Controls.Add(Me.cmbBxVDCAtividade)
        Me.pnAlarmeVDC.Controls.Add(Me.cmbBxVDCSireneInterna)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCE9)
        Me.pnAlarmeVDC.Controls.Add(Me.lblVDC)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCE8)
        Me.pnAlarmeVDC.Controls.Add(Me.lblVDCAtividade)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCE7)
        Me.pnAlarmeVDC.Controls.Add(Me.lblVDCModoISA)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCE6)
        Me.pnAlarmeVDC.Controls.Add(Me.lblVDCSireneInterna)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCE5)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCJanelaTeclado)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCE4)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCRCX6)
        Me.pnAlarmeVDC.Controls.Add(Me.lblVDCFiltro)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCRCX4)
        Me.pnAlarmeVDC.Controls.Add(Me.lblVDCFiltroMs)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCRCX5)
        Me.pnAlarmeVDC.Controls.Add(Me.chkBxVDCHabilitado)
        Me.pnAlarmeVDC.Controls.Add(Me.lblTipoRLVDC)
        Me.pnAlarmeVDC.Location = New System.Drawing.Point(129, 0)
        Me.pnAlarmeVDC.Name = "pnAlarmeVDC"
        Me.pnAlarmeVDC.Size = New System.Drawing.Size(831, 127)
        Me.pnAlarmeVDC.TabIndex = 4
        Me.pnAlarmeVDC.Visible = False
        '
        'cmbBxVDCToff
        '
        Me.cmbBxVDCToff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxVDCToff.FormattingEnabled = True
        Me.cmbBxVDCToff.Items.AddRange(New Object() {"0 ms", "2 ms", "4 ms", "6 ms", "8 ms", "10 ms", "12 ms", "14 ms", "16 ms", "18 ms", "20 ms", "30 ms", "40 ms", "50 ms", "60 ms", "70 ms", "80 ms", "90 ms", "100 ms", "200 ms", "300 ms", "400 ms", "500 ms", "600 ms", "700 ms", "800 ms", "900 ms", "1 s", "2 s", "3 s", "4 s", "5 s", "6 s", "7 s", "8 s", "9 s", "10 s", "11 s", "12 s", "13 s", "14 s", "15 s", "16 s", "17 s", "18 s", "19 s", "20 s", "21 s", "22 s", "23 s", "24 s", "25 s", "26 s", "27 s", "28 s", "29 s", "30 s", "31 s", "32 s", "33 s", "34 s", "35 s", "36 s", "37 s", "38 s", "39 s", "40 s", "41 s", "42 s", "43 s", "44 s", "45 s", "46 s", "47 s", "48 s", "49 s", "50 s", "51 s", "52 s", "53 s", "54 s", "55 s", "56 s", "57 s", "58 s", "59 s", "60 s", "70 s", "80 s", "90 s", "100 s", "110 s", "120 s"})
        Me.cmbBxVDCToff.Location = New System.Drawing.Point(664, 81)
        Me.cmbBxVDCToff.Name = "cmbBxVDCToff"
        Me.cmbBxVDCToff.Size = New System.Drawing.Size(105, 21)
        Me.cmbBxVDCToff.TabIndex = 116
        '
        'cmbBxVDCTon
        '
        Me.cmbBxVDCTon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxVDCTon.FormattingEnabled = True
        Me.cmbBxVDCTon.Items.AddRange(New Object() {"0 ms", "2 ms", "4 ms", "6 ms", "8 ms", "10 ms", "12 ms", "14 ms", "16 ms", "18 ms", "20 ms", "30 ms", "40 ms", "50 ms", "60 ms", "70 ms", "80 ms", "90 ms", "100 ms", "200 ms", "300 ms", "400 ms", "500 ms", "600 ms", "700 ms", "800 ms", "900 ms", "1 s", "2 s", "3 s", "4 s", "5 s", "6 s", "7 s", "8 s", "9 s", "10 s", "11 s", "12 s", "13 s", "14 s", "15 s", "16 s", "17 s", "18 s", "19 s", "20 s", "21 s", "22 s", "23 s", "24 s", "25 s", "26 s", "27 s", "28 s", "29 s", "30 s", "31 s", "32 s", "33 s", "34 s", "35 s", "36 s", "37 s", "38 s", "39 s", "40 s", "41 s", "42 s", "43 s", "44 s", "45 s", "46 s", "47 s", "48 s", "49 s", "50 s", "51 s", "52 s", "53 s", "54 s", "55 s", "56 s", "57 s", "58 s", "59 s", "60 s", "70 s", "80 s", "90 s", "100 s", "110 s", "120 s"})
        Me.cmbBxVDCTon.Location = New System.Drawing.Point(664, 35)
        Me.cmbBxVDCTon.Name = "cmbBxVDCTon"
        Me.cmbBxVDCTon.Size = New System.Drawing.Size(105, 21)
        Me.cmbBxVDCTon.TabIndex = 114
        '
        'lblVDCToff
        '
        Me.lblVDCToff.Location = New System.Drawing.Point(661, 66)
        Me.lblVDCToff.Name = "lblVDCToff"
        Me.lblVDCToff.Size = New System.Drawing.Size(108, 16)
        Me.lblVDCToff.TabIndex = 115
        Me.lblVDCToff.Text = "Toff:"
        Me.lblVDCToff.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVDCTon
        '
        Me.lblVDCTon.Location = New System.Drawing.Point(661, 17)
        Me.lblVDCTon.Name = "lblVDCTon"
        Me.lblVDCTon.Size = New System.Drawing.Size(108, 16)
        Me.lblVDCTon.TabIndex = 113
        Me.lblVDCTon.Text = "Ton:"
        Me.lblVDCTon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnDivisa12
        '
        Me.pnDivisa12.BackColor = System.Drawing.Color.DimGray
        Me.pnDivisa12.Location = New System.Drawing.Point(533, 10)
        Me.pnDivisa12.Name = "pnDivisa12"
        Me.pnDivisa12.Size = New System.Drawing.Size(4, 112)
        Me.pnDivisa12.TabIndex = 109
        '
        'chkBxVDCE3
        '
        Me.chkBxVDCE3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCE3.Location = New System.Drawing.Point(334, 95)
        Me.chkBxVDCE3.Name = "chkBxVDCE3"
        Me.chkBxVDCE3.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVDCE3.TabIndex = 102
        Me.chkBxVDCE3.Text = "E3"
        '
        'chkBxVDCE2
        '
        Me.chkBxVDCE2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCE2.Location = New System.Drawing.Point(334, 74)
        Me.chkBxVDCE2.Name = "chkBxVDCE2"
        Me.chkBxVDCE2.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVDCE2.TabIndex = 101
        Me.chkBxVDCE2.Text = "E2"
        '
        'chkBxVDCE1
        '
        Me.chkBxVDCE1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCE1.Location = New System.Drawing.Point(334, 53)
        Me.chkBxVDCE1.Name = "chkBxVDCE1"
        Me.chkBxVDCE1.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVDCE1.TabIndex = 100
        Me.chkBxVDCE1.Text = "E1"
        '
        'txtBxVDCFiltro
        '
        Me.txtBxVDCFiltro.Location = New System.Drawing.Point(560, 35)
        Me.txtBxVDCFiltro.Name = "txtBxVDCFiltro"
        Me.txtBxVDCFiltro.Size = New System.Drawing.Size(64, 20)
        Me.txtBxVDCFiltro.TabIndex = 111
        Me.txtBxVDCFiltro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbBxVDCModoISA
        '
        Me.cmbBxVDCModoISA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxVDCModoISA.Location = New System.Drawing.Point(123, 30)
        Me.cmbBxVDCModoISA.Name = "cmbBxVDCModoISA"
        Me.cmbBxVDCModoISA.Size = New System.Drawing.Size(116, 21)
        Me.cmbBxVDCModoISA.TabIndex = 90
        '
        'cmbBxVDCAtividade
        '
        Me.cmbBxVDCAtividade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxVDCAtividade.Location = New System.Drawing.Point(123, 59)
        Me.cmbBxVDCAtividade.Name = "cmbBxVDCAtividade"
        Me.cmbBxVDCAtividade.Size = New System.Drawing.Size(116, 21)
        Me.cmbBxVDCAtividade.TabIndex = 92
        '
        'cmbBxVDCSireneInterna
        '
        Me.cmbBxVDCSireneInterna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxVDCSireneInterna.Location = New System.Drawing.Point(123, 88)
        Me.cmbBxVDCSireneInterna.Name = "cmbBxVDCSireneInterna"
        Me.cmbBxVDCSireneInterna.Size = New System.Drawing.Size(116, 21)
        Me.cmbBxVDCSireneInterna.TabIndex = 94
        '
        'chkBxVDCE9
        '
        Me.chkBxVDCE9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCE9.Location = New System.Drawing.Point(465, 95)
        Me.chkBxVDCE9.Name = "chkBxVDCE9"
        Me.chkBxVDCE9.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVDCE9.TabIndex = 108
        Me.chkBxVDCE9.Text = "E9"
        '
        'lblVDC
        '
        Me.lblVDC.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVDC.Location = New System.Drawing.Point(27, 3)
        Me.lblVDC.Name = "lblVDC"
        Me.lblVDC.Size = New System.Drawing.Size(56, 23)
        Me.lblVDC.TabIndex = 88
        Me.lblVDC.Text = "VDC"
        '
        'chkBxVDCE8
        '
        Me.chkBxVDCE8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCE8.Location = New System.Drawing.Point(465, 74)
        Me.chkBxVDCE8.Name = "chkBxVDCE8"
        Me.chkBxVDCE8.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVDCE8.TabIndex = 107
        Me.chkBxVDCE8.Text = "E8"
        '
        'lblVDCAtividade
        '
        Me.lblVDCAtividade.Location = New System.Drawing.Point(27, 61)
        Me.lblVDCAtividade.Name = "lblVDCAtividade"
        Me.lblVDCAtividade.Size = New System.Drawing.Size(100, 16)
        Me.lblVDCAtividade.TabIndex = 91
        Me.lblVDCAtividade.Text = "Atividade:"
        Me.lblVDCAtividade.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBxVDCE7
        '
        Me.chkBxVDCE7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCE7.Location = New System.Drawing.Point(465, 53)
        Me.chkBxVDCE7.Name = "chkBxVDCE7"
        Me.chkBxVDCE7.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVDCE7.TabIndex = 106
        Me.chkBxVDCE7.Text = "E7"
        '
        'lblVDCModoISA
        '
        Me.lblVDCModoISA.Location = New System.Drawing.Point(27, 32)
        Me.lblVDCModoISA.Name = "lblVDCModoISA"
        Me.lblVDCModoISA.Size = New System.Drawing.Size(100, 16)
        Me.lblVDCModoISA.TabIndex = 89
        Me.lblVDCModoISA.Text = "Modo ISA:"
        Me.lblVDCModoISA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBxVDCE6
        '
        Me.chkBxVDCE6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCE6.Location = New System.Drawing.Point(401, 95)
        Me.chkBxVDCE6.Name = "chkBxVDCE6"
        Me.chkBxVDCE6.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVDCE6.TabIndex = 105
        Me.chkBxVDCE6.Text = "E6"
        '
        'lblVDCSireneInterna
        '
        Me.lblVDCSireneInterna.Location = New System.Drawing.Point(27, 90)
        Me.lblVDCSireneInterna.Name = "lblVDCSireneInterna"
        Me.lblVDCSireneInterna.Size = New System.Drawing.Size(100, 16)
        Me.lblVDCSireneInterna.TabIndex = 93
        Me.lblVDCSireneInterna.Text = "Sirene interna:"
        Me.lblVDCSireneInterna.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBxVDCE5
        '
        Me.chkBxVDCE5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCE5.Location = New System.Drawing.Point(401, 74)
        Me.chkBxVDCE5.Name = "chkBxVDCE5"
        Me.chkBxVDCE5.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVDCE5.TabIndex = 104
        Me.chkBxVDCE5.Text = "E5"
        '
        'chkBxVDCJanelaTeclado
        '
        Me.chkBxVDCJanelaTeclado.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCJanelaTeclado.Location = New System.Drawing.Point(265, 31)
        Me.chkBxVDCJanelaTeclado.Name = "chkBxVDCJanelaTeclado"
        Me.chkBxVDCJanelaTeclado.Size = New System.Drawing.Size(152, 16)
        Me.chkBxVDCJanelaTeclado.TabIndex = 96
        Me.chkBxVDCJanelaTeclado.Text = "Janela / Teclado"
        '
        'chkBxVDCE4
        '
        Me.chkBxVDCE4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCE4.Location = New System.Drawing.Point(401, 53)
        Me.chkBxVDCE4.Name = "chkBxVDCE4"
        Me.chkBxVDCE4.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVDCE4.TabIndex = 103
        Me.chkBxVDCE4.Text = "E4"
        '
        'chkBxVDCRCX6
        '
        Me.chkBxVDCRCX6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCRCX6.Location = New System.Drawing.Point(265, 95)
        Me.chkBxVDCRCX6.Name = "chkBxVDCRCX6"
        Me.chkBxVDCRCX6.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVDCRCX6.TabIndex = 99
        Me.chkBxVDCRCX6.Text = "RCX6"
        '
        'lblVDCFiltro
        '
        Me.lblVDCFiltro.Location = New System.Drawing.Point(557, 17)
        Me.lblVDCFiltro.Name = "lblVDCFiltro"
        Me.lblVDCFiltro.Size = New System.Drawing.Size(100, 16)
        Me.lblVDCFiltro.TabIndex = 110
        Me.lblVDCFiltro.Text = "Filtro:"
        Me.lblVDCFiltro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBxVDCRCX4
        '
        Me.chkBxVDCRCX4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCRCX4.Location = New System.Drawing.Point(265, 53)
        Me.chkBxVDCRCX4.Name = "chkBxVDCRCX4"
        Me.chkBxVDCRCX4.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVDCRCX4.TabIndex = 97
        Me.chkBxVDCRCX4.Text = "RCX4"
        '
        'lblVDCFiltroMs
        '
        Me.lblVDCFiltroMs.Location = New System.Drawing.Point(630, 34)
        Me.lblVDCFiltroMs.Name = "lblVDCFiltroMs"
        Me.lblVDCFiltroMs.Size = New System.Drawing.Size(30, 24)
        Me.lblVDCFiltroMs.TabIndex = 112
        Me.lblVDCFiltroMs.Text = "ms"
        Me.lblVDCFiltroMs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBxVDCRCX5
        '
        Me.chkBxVDCRCX5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCRCX5.Location = New System.Drawing.Point(265, 74)
        Me.chkBxVDCRCX5.Name = "chkBxVDCRCX5"
        Me.chkBxVDCRCX5.Size = New System.Drawing.Size(65, 16)
        Me.chkBxVDCRCX5.TabIndex = 98
        Me.chkBxVDCRCX5.Text = "RCX5"
        '
        'chkBxVDCHabilitado
        '
        Me.chkBxVDCHabilitado.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxVDCHabilitado.Location = New System.Drawing.Point(265, 10)
        Me.chkBxVDCHabilitado.Name = "chkBxVDCHabilitado"
        Me.chkBxVDCHabilitado.Size = New System.Drawing.Size(152, 16)
        Me.chkBxVDCHabilitado.TabIndex = 95
        Me.chkBxVDCHabilitado.Text = "Habilitado"
        '
        'lblTipoRLVDC
        '
        Me.lblTipoRLVDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoRLVDC.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblTipoRLVDC.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTipoRLVDC.Location = New System.Drawing.Point(765, 4)
        Me.lblTipoRLVDC.Name = "lblTipoRLVDC"
        Me.lblTipoRLVDC.Size = New System.Drawing.Size(60, 37)
        Me.lblTipoRLVDC.TabIndex = 134
        Me.lblTipoRLVDC.Text = "R-C3-2 C2-5"
        Me.lblTipoRLVDC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbPgComunicacao
        '
        Me.tbPgComunicacao.Controls.Add(Me.pnComunicacao)
        Me.tbPgComunicacao.Location = New System.Drawing.Point(4, 22)
        Me.tbPgComunicacao.Name = "tbPgComunicacao"
        Me.tbPgComunicacao.Size = New System.Drawing.Size(968, 134)
        Me.tbPgComunicacao.TabIndex = 1
        Me.tbPgComunicacao.Text = "Comunicação"
        Me.tbPgComunicacao.UseVisualStyleBackColor = True
        '
        'pnComunicacao
        '
        Me.pnComunicacao.Controls.Add(Me.lblDelay485)
        Me.pnComunicacao.Controls.Add(Me.chkBxModbus)
        Me.pnComunicacao.Controls.Add(Me.txtBxDelay485)
        Me.pnComunicacao.Controls.Add(Me.lblEndereco)
        Me.pnComunicacao.Controls.Add(Me.lblProtocolo)
        Me.pnComunicacao.Controls.Add(Me.nUDEndereco)
        Me.pnComunicacao.Controls.Add(Me.cmbBxBitsParada)
        Me.pnComunicacao.Controls.Add(Me.pnDivisa5)
        Me.pnComunicacao.Controls.Add(Me.lblBitsParada)
        Me.pnComunicacao.Controls.Add(Me.lblVelocidade)
        Me.pnComunicacao.Controls.Add(Me.cmbBxParidade)
        Me.pnComunicacao.Controls.Add(Me.cmbBxVelocidade)
        Me.pnComunicacao.Controls.Add(Me.lblParidade)
        Me.pnComunicacao.Location = New System.Drawing.Point(3, 4)
        Me.pnComunicacao.Name = "pnComunicacao"
        Me.pnComunicacao.Size = New System.Drawing.Size(961, 127)
        Me.pnComunicacao.TabIndex = 32
        '
        'lblDelay485
        '
        Me.lblDelay485.Location = New System.Drawing.Point(60, 30)
        Me.lblDelay485.Name = "lblDelay485"
        Me.lblDelay485.Size = New System.Drawing.Size(111, 52)
        Me.lblDelay485.TabIndex = 136
        Me.lblDelay485.Text = "Tempo de espera do modbus (ms):"
        Me.lblDelay485.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBxModbus
        '
        Me.chkBxModbus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxModbus.Location = New System.Drawing.Point(63, 7)
        Me.chkBxModbus.Name = "chkBxModbus"
        Me.chkBxModbus.Size = New System.Drawing.Size(128, 24)
        Me.chkBxModbus.TabIndex = 135
        Me.chkBxModbus.Text = "Modbus"
        '
        'txtBxDelay485
        '
        Me.txtBxDelay485.Location = New System.Drawing.Point(177, 47)
        Me.txtBxDelay485.MaxLength = 4
        Me.txtBxDelay485.Name = "txtBxDelay485"
        Me.txtBxDelay485.Size = New System.Drawing.Size(56, 20)
        Me.txtBxDelay485.TabIndex = 137
        '
        'lblEndereco
        '
        Me.lblEndereco.Location = New System.Drawing.Point(63, 86)
        Me.lblEndereco.Name = "lblEndereco"
        Me.lblEndereco.Size = New System.Drawing.Size(95, 20)
        Me.lblEndereco.TabIndex = 138
        Me.lblEndereco.Text = "Endereço:"
        Me.lblEndereco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProtocolo
        '
        Me.lblProtocolo.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProtocolo.Location = New System.Drawing.Point(322, 7)
        Me.lblProtocolo.Name = "lblProtocolo"
        Me.lblProtocolo.Size = New System.Drawing.Size(208, 23)
        Me.lblProtocolo.TabIndex = 141
        Me.lblProtocolo.Text = "Protocolo modbus"
        '
        'nUDEndereco
        '
        Me.nUDEndereco.Location = New System.Drawing.Point(177, 86)
        Me.nUDEndereco.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.nUDEndereco.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDEndereco.Name = "nUDEndereco"
        Me.nUDEndereco.Size = New System.Drawing.Size(56, 20)
        Me.nUDEndereco.TabIndex = 139
        Me.nUDEndereco.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmbBxBitsParada
        '
        Me.cmbBxBitsParada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxBitsParada.Items.AddRange(New Object() {"1", "2"})
        Me.cmbBxBitsParada.Location = New System.Drawing.Point(762, 71)
        Me.cmbBxBitsParada.Name = "cmbBxBitsParada"
        Me.cmbBxBitsParada.Size = New System.Drawing.Size(112, 21)
        Me.cmbBxBitsParada.TabIndex = 147
        '
        'pnDivisa5
        '
        Me.pnDivisa5.BackColor = System.Drawing.Color.DimGray
        Me.pnDivisa5.Location = New System.Drawing.Point(306, 7)
        Me.pnDivisa5.Name = "pnDivisa5"
        Me.pnDivisa5.Size = New System.Drawing.Size(4, 112)
        Me.pnDivisa5.TabIndex = 140
        '
        'lblBitsParada
        '
        Me.lblBitsParada.Location = New System.Drawing.Point(754, 39)
        Me.lblBitsParada.Name = "lblBitsParada"
        Me.lblBitsParada.Size = New System.Drawing.Size(120, 16)
        Me.lblBitsParada.TabIndex = 146
        Me.lblBitsParada.Text = "Bits de parada:"
        Me.lblBitsParada.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVelocidade
        '
        Me.lblVelocidade.Location = New System.Drawing.Point(434, 39)
        Me.lblVelocidade.Name = "lblVelocidade"
        Me.lblVelocidade.Size = New System.Drawing.Size(112, 16)
        Me.lblVelocidade.TabIndex = 142
        Me.lblVelocidade.Text = "Velocidade:"
        Me.lblVelocidade.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbBxParidade
        '
        Me.cmbBxParidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxParidade.Location = New System.Drawing.Point(594, 71)
        Me.cmbBxParidade.Name = "cmbBxParidade"
        Me.cmbBxParidade.Size = New System.Drawing.Size(112, 21)
        Me.cmbBxParidade.TabIndex = 145
        '
        'cmbBxVelocidade
        '
        Me.cmbBxVelocidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxVelocidade.Items.AddRange(New Object() {"110", "300", "1200", "2400", "4800", "9600", "19200"})
        Me.cmbBxVelocidade.Location = New System.Drawing.Point(434, 71)
        Me.cmbBxVelocidade.Name = "cmbBxVelocidade"
        Me.cmbBxVelocidade.Size = New System.Drawing.Size(112, 21)
        Me.cmbBxVelocidade.TabIndex = 143
        '
        'lblParidade
        '
        Me.lblParidade.Location = New System.Drawing.Point(594, 39)
        Me.lblParidade.Name = "lblParidade"
        Me.lblParidade.Size = New System.Drawing.Size(112, 16)
        Me.lblParidade.TabIndex = 144
        Me.lblParidade.Text = "Paridade:"
        Me.lblParidade.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbPgPonto
        '
        Me.tbPgPonto.Controls.Add(Me.cmbBxPtToff)
        Me.tbPgPonto.Controls.Add(Me.cmbBxPtTon)
        Me.tbPgPonto.Controls.Add(Me.lblPtToff)
        Me.tbPgPonto.Controls.Add(Me.lblPtTon)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtE9)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtE8)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtE7)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtE6)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtE5)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtE4)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtE3)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtE2)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtE1)
        Me.tbPgPonto.Controls.Add(Me.btEnviarPontosSelecionados)
        Me.tbPgPonto.Controls.Add(Me.btEnviarTodos)
        Me.tbPgPonto.Controls.Add(Me.txtBxPtFiltro)
        Me.tbPgPonto.Controls.Add(Me.pnDivisa7)
        Me.tbPgPonto.Controls.Add(Me.pnDivisa9)
        Me.tbPgPonto.Controls.Add(Me.pnDivisa8)
        Me.tbPgPonto.Controls.Add(Me.lblPtFiltroMs)
        Me.tbPgPonto.Controls.Add(Me.cmbBxPtSireneInterna)
        Me.tbPgPonto.Controls.Add(Me.cmbBxPtAtividade)
        Me.tbPgPonto.Controls.Add(Me.cmbBxPtModoISA)
        Me.tbPgPonto.Controls.Add(Me.lblPtFiltro)
        Me.tbPgPonto.Controls.Add(Me.lblPtSireneInterna)
        Me.tbPgPonto.Controls.Add(Me.lblPtAtividade)
        Me.tbPgPonto.Controls.Add(Me.lblPtModoISA)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtEntradaFisica)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtRCX6)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtRCX4)
        Me.tbPgPonto.Controls.Add(Me.chkBxPtRCX5)
        Me.tbPgPonto.Location = New System.Drawing.Point(4, 22)
        Me.tbPgPonto.Name = "tbPgPonto"
        Me.tbPgPonto.Size = New System.Drawing.Size(968, 134)
        Me.tbPgPonto.TabIndex = 3
        Me.tbPgPonto.Text = "Configuração de ponto"
        Me.tbPgPonto.UseVisualStyleBackColor = True
        '
        'cmbBxPtToff
        '
        Me.cmbBxPtToff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxPtToff.FormattingEnabled = True
        Me.cmbBxPtToff.Items.AddRange(New Object() {"0 ms", "2 ms", "4 ms", "6 ms", "8 ms", "10 ms", "12 ms", "14 ms", "16 ms", "18 ms", "20 ms", "30 ms", "40 ms", "50 ms", "60 ms", "70 ms", "80 ms", "90 ms", "100 ms", "200 ms", "300 ms", "400 ms", "500 ms", "600 ms", "700 ms", "800 ms", "900 ms", "1 s", "2 s", "3 s", "4 s", "5 s", "6 s", "7 s", "8 s", "9 s", "10 s", "11 s", "12 s", "13 s", "14 s", "15 s", "16 s", "17 s", "18 s", "19 s", "20 s", "21 s", "22 s", "23 s", "24 s", "25 s", "26 s", "27 s", "28 s", "29 s", "30 s", "31 s", "32 s", "33 s", "34 s", "35 s", "36 s", "37 s", "38 s", "39 s", "40 s", "41 s", "42 s", "43 s", "44 s", "45 s", "46 s", "47 s", "48 s", "49 s", "50 s", "51 s", "52 s", "53 s", "54 s", "55 s", "56 s", "57 s", "58 s", "59 s", "60 s", "70 s", "80 s", "90 s", "100 s", "110 s", "120 s"})
        Me.cmbBxPtToff.Location = New System.Drawing.Point(533, 83)
        Me.cmbBxPtToff.Name = "cmbBxPtToff"
        Me.cmbBxPtToff.Size = New System.Drawing.Size(103, 21)
        Me.cmbBxPtToff.TabIndex = 187
        '
        'cmbBxPtTon
        '
        Me.cmbBxPtTon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxPtTon.FormattingEnabled = True
        Me.cmbBxPtTon.Items.AddRange(New Object() {"0 ms", "2 ms", "4 ms", "6 ms", "8 ms", "10 ms", "12 ms", "14 ms", "16 ms", "18 ms", "20 ms", "30 ms", "40 ms", "50 ms", "60 ms", "70 ms", "80 ms", "90 ms", "100 ms", "200 ms", "300 ms", "400 ms", "500 ms", "600 ms", "700 ms", "800 ms", "900 ms", "1 s", "2 s", "3 s", "4 s", "5 s", "6 s", "7 s", "8 s", "9 s", "10 s", "11 s", "12 s", "13 s", "14 s", "15 s", "16 s", "17 s", "18 s", "19 s", "20 s", "21 s", "22 s", "23 s", "24 s", "25 s", "26 s", "27 s", "28 s", "29 s", "30 s", "31 s", "32 s", "33 s", "34 s", "35 s", "36 s", "37 s", "38 s", "39 s", "40 s", "41 s", "42 s", "43 s", "44 s", "45 s", "46 s", "47 s", "48 s", "49 s", "50 s", "51 s", "52 s", "53 s", "54 s", "55 s", "56 s", "57 s", "58 s", "59 s", "60 s", "70 s", "80 s", "90 s", "100 s", "110 s", "120 s"})
        Me.cmbBxPtTon.Location = New System.Drawing.Point(533, 34)
        Me.cmbBxPtTon.Name = "cmbBxPtTon"
        Me.cmbBxPtTon.Size = New System.Drawing.Size(103, 21)
        Me.cmbBxPtTon.TabIndex = 186
        '
        'lblPtToff
        '
        Me.lblPtToff.Location = New System.Drawing.Point(530, 66)
        Me.lblPtToff.Name = "lblPtToff"
        Me.lblPtToff.Size = New System.Drawing.Size(106, 16)
        Me.lblPtToff.TabIndex = 167
        Me.lblPtToff.Text = "Toff:"
        Me.lblPtToff.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPtTon
        '
        Me.lblPtTon.Location = New System.Drawing.Point(530, 17)
        Me.lblPtTon.Name = "lblPtTon"
        Me.lblPtTon.Size = New System.Drawing.Size(106, 16)
        Me.lblPtTon.TabIndex = 164
        Me.lblPtTon.Text = "Ton:"
        Me.lblPtTon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBxPtE9
        '
        Me.chkBxPtE9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtE9.Location = New System.Drawing.Point(894, 98)
        Me.chkBxPtE9.Name = "chkBxPtE9"
        Me.chkBxPtE9.Size = New System.Drawing.Size(65, 16)
        Me.chkBxPtE9.TabIndex = 185
        Me.chkBxPtE9.Text = "E9"
        '
        'chkBxPtE8
        '
        Me.chkBxPtE8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtE8.Location = New System.Drawing.Point(894, 74)
        Me.chkBxPtE8.Name = "chkBxPtE8"
        Me.chkBxPtE8.Size = New System.Drawing.Size(65, 16)
        Me.chkBxPtE8.TabIndex = 184
        Me.chkBxPtE8.Text = "E8"
        '
        'chkBxPtE7
        '
        Me.chkBxPtE7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtE7.Location = New System.Drawing.Point(894, 51)
        Me.chkBxPtE7.Name = "chkBxPtE7"
        Me.chkBxPtE7.Size = New System.Drawing.Size(65, 16)
        Me.chkBxPtE7.TabIndex = 183
        Me.chkBxPtE7.Text = "E7"
        '
        'chkBxPtE6
        '
        Me.chkBxPtE6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtE6.Location = New System.Drawing.Point(823, 99)
        Me.chkBxPtE6.Name = "chkBxPtE6"
        Me.chkBxPtE6.Size = New System.Drawing.Size(65, 16)
        Me.chkBxPtE6.TabIndex = 182
        Me.chkBxPtE6.Text = "E6"
        '
        'chkBxPtE5
        '
        Me.chkBxPtE5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtE5.Location = New System.Drawing.Point(823, 75)
        Me.chkBxPtE5.Name = "chkBxPtE5"
        Me.chkBxPtE5.Size = New System.Drawing.Size(65, 16)
        Me.chkBxPtE5.TabIndex = 181
        Me.chkBxPtE5.Text = "E5"
        '
        'chkBxPtE4
        '
        Me.chkBxPtE4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtE4.Location = New System.Drawing.Point(823, 52)
        Me.chkBxPtE4.Name = "chkBxPtE4"
        Me.chkBxPtE4.Size = New System.Drawing.Size(65, 16)
        Me.chkBxPtE4.TabIndex = 180
        Me.chkBxPtE4.Text = "E4"
        '
        'chkBxPtE3
        '
        Me.chkBxPtE3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtE3.Location = New System.Drawing.Point(752, 99)
        Me.chkBxPtE3.Name = "chkBxPtE3"
        Me.chkBxPtE3.Size = New System.Drawing.Size(65, 16)
        Me.chkBxPtE3.TabIndex = 179
        Me.chkBxPtE3.Text = "E3"
        '
        'chkBxPtE2
        '
        Me.chkBxPtE2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtE2.Location = New System.Drawing.Point(752, 75)
        Me.chkBxPtE2.Name = "chkBxPtE2"
        Me.chkBxPtE2.Size = New System.Drawing.Size(65, 16)
        Me.chkBxPtE2.TabIndex = 178
        Me.chkBxPtE2.Text = "E2"
        '
        'chkBxPtE1
        '
        Me.chkBxPtE1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtE1.Location = New System.Drawing.Point(752, 52)
        Me.chkBxPtE1.Name = "chkBxPtE1"
        Me.chkBxPtE1.Size = New System.Drawing.Size(65, 16)
        Me.chkBxPtE1.TabIndex = 177
        Me.chkBxPtE1.Text = "E1"
        '
        'btEnviarPontosSelecionados
        '
        Me.btEnviarPontosSelecionados.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btEnviarPontosSelecionados.Location = New System.Drawing.Point(13, 74)
        Me.btEnviarPontosSelecionados.Name = "btEnviarPontosSelecionados"
        Me.btEnviarPontosSelecionados.Size = New System.Drawing.Size(148, 42)
        Me.btEnviarPontosSelecionados.TabIndex = 149
        Me.btEnviarPontosSelecionados.Text = "Enviar para pontos selecionados"
        '
        'btEnviarTodos
        '
        Me.btEnviarTodos.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btEnviarTodos.Location = New System.Drawing.Point(13, 25)
        Me.btEnviarTodos.Name = "btEnviarTodos"
        Me.btEnviarTodos.Size = New System.Drawing.Size(148, 42)
        Me.btEnviarTodos.TabIndex = 148
        Me.btEnviarTodos.Text = "Enviar para todos os pontos"
        '
        'txtBxPtFiltro
        '
        Me.txtBxPtFiltro.Location = New System.Drawing.Point(437, 35)
        Me.txtBxPtFiltro.Name = "txtBxPtFiltro"
        Me.txtBxPtFiltro.Size = New System.Drawing.Size(64, 20)
        Me.txtBxPtFiltro.TabIndex = 159
        Me.txtBxPtFiltro.Text = "5"
        Me.txtBxPtFiltro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnDivisa7
        '
        Me.pnDivisa7.BackColor = System.Drawing.Color.DimGray
        Me.pnDivisa7.Location = New System.Drawing.Point(173, 11)
        Me.pnDivisa7.Name = "pnDivisa7"
        Me.pnDivisa7.Size = New System.Drawing.Size(4, 112)
        Me.pnDivisa7.TabIndex = 150
        '
        'pnDivisa9
        '
        Me.pnDivisa9.BackColor = System.Drawing.Color.DimGray
        Me.pnDivisa9.Location = New System.Drawing.Point(667, 9)
        Me.pnDivisa9.Name = "pnDivisa9"
        Me.pnDivisa9.Size = New System.Drawing.Size(4, 112)
        Me.pnDivisa9.TabIndex = 172
        '
        'pnDivisa8
        '
        Me.pnDivisa8.BackColor = System.Drawing.Color.DimGray
        Me.pnDivisa8.Location = New System.Drawing.Point(417, 11)
        Me.pnDivisa8.Name = "pnDivisa8"
        Me.pnDivisa8.Size = New System.Drawing.Size(4, 112)
        Me.pnDivisa8.TabIndex = 157
        '
        'lblPtFiltroMs
        '
        Me.lblPtFiltroMs.Location = New System.Drawing.Point(505, 34)
        Me.lblPtFiltroMs.Name = "lblPtFiltroMs"
        Me.lblPtFiltroMs.Size = New System.Drawing.Size(30, 24)
        Me.lblPtFiltroMs.TabIndex = 160
        Me.lblPtFiltroMs.Text = "ms"
        Me.lblPtFiltroMs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbBxPtSireneInterna
        '
        Me.cmbBxPtSireneInterna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxPtSireneInterna.Location = New System.Drawing.Point(284, 90)
        Me.cmbBxPtSireneInterna.Name = "cmbBxPtSireneInterna"
        Me.cmbBxPtSireneInterna.Size = New System.Drawing.Size(118, 21)
        Me.cmbBxPtSireneInterna.TabIndex = 156
        '
        'cmbBxPtAtividade
        '
        Me.cmbBxPtAtividade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxPtAtividade.Location = New System.Drawing.Point(284, 58)
        Me.cmbBxPtAtividade.Name = "cmbBxPtAtividade"
        Me.cmbBxPtAtividade.Size = New System.Drawing.Size(118, 21)
        Me.cmbBxPtAtividade.TabIndex = 154
        '
        'cmbBxPtModoISA
        '
        Me.cmbBxPtModoISA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBxPtModoISA.Location = New System.Drawing.Point(284, 26)
        Me.cmbBxPtModoISA.Name = "cmbBxPtModoISA"
        Me.cmbBxPtModoISA.Size = New System.Drawing.Size(118, 21)
        Me.cmbBxPtModoISA.TabIndex = 152
        '
        'lblPtFiltro
        '
        Me.lblPtFiltro.Location = New System.Drawing.Point(434, 17)
        Me.lblPtFiltro.Name = "lblPtFiltro"
        Me.lblPtFiltro.Size = New System.Drawing.Size(74, 16)
        Me.lblPtFiltro.TabIndex = 158
        Me.lblPtFiltro.Text = "Filtro:"
        Me.lblPtFiltro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPtSireneInterna
        '
        Me.lblPtSireneInterna.Location = New System.Drawing.Point(189, 91)
        Me.lblPtSireneInterna.Name = "lblPtSireneInterna"
        Me.lblPtSireneInterna.Size = New System.Drawing.Size(100, 16)
        Me.lblPtSireneInterna.TabIndex = 155
        Me.lblPtSireneInterna.Text = "Sirene interna:"
        Me.lblPtSireneInterna.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPtAtividade
        '
        Me.lblPtAtividade.Location = New System.Drawing.Point(189, 59)
        Me.lblPtAtividade.Name = "lblPtAtividade"
        Me.lblPtAtividade.Size = New System.Drawing.Size(100, 16)
        Me.lblPtAtividade.TabIndex = 153
        Me.lblPtAtividade.Text = "Atividade:"
        Me.lblPtAtividade.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPtModoISA
        '
        Me.lblPtModoISA.Location = New System.Drawing.Point(189, 27)
        Me.lblPtModoISA.Name = "lblPtModoISA"
        Me.lblPtModoISA.Size = New System.Drawing.Size(100, 16)
        Me.lblPtModoISA.TabIndex = 151
        Me.lblPtModoISA.Text = "Modo ISA:"
        Me.lblPtModoISA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBxPtEntradaFisica
        '
        Me.chkBxPtEntradaFisica.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtEntradaFisica.Location = New System.Drawing.Point(681, 18)
        Me.chkBxPtEntradaFisica.Name = "chkBxPtEntradaFisica"
        Me.chkBxPtEntradaFisica.Size = New System.Drawing.Size(176, 16)
        Me.chkBxPtEntradaFisica.TabIndex = 173
        Me.chkBxPtEntradaFisica.Text = "Entrada física"
        '
        'chkBxPtRCX6
        '
        Me.chkBxPtRCX6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtRCX6.Location = New System.Drawing.Point(681, 100)
        Me.chkBxPtRCX6.Name = "chkBxPtRCX6"
        Me.chkBxPtRCX6.Size = New System.Drawing.Size(65, 16)
        Me.chkBxPtRCX6.TabIndex = 176
        Me.chkBxPtRCX6.Text = "RCX6"
        '
        'chkBxPtRCX4
        '
        Me.chkBxPtRCX4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtRCX4.Location = New System.Drawing.Point(681, 52)
        Me.chkBxPtRCX4.Name = "chkBxPtRCX4"
        Me.chkBxPtRCX4.Size = New System.Drawing.Size(65, 16)
        Me.chkBxPtRCX4.TabIndex = 174
        Me.chkBxPtRCX4.Text = "RCX4"
        '
        'chkBxPtRCX5
        '
        Me.chkBxPtRCX5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBxPtRCX5.Location = New System.Drawing.Point(681, 76)
        Me.chkBxPtRCX5.Name = "chkBxPtRCX5"
        Me.chkBxPtRCX5.Size = New System.Drawing.Size(65, 16)
        Me.chkBxPtRCX5.TabIndex = 175
        Me.chkBxPtRCX5.Text = "RCX5"
        '
        'tmrEntraModoConfiguracao
        '
        Me.tmrEntraModoConfiguracao.Interval = 200
        '
        'imgLstTeclado3011B
        '
        Me.imgLstTeclado3011B.ImageStream = CType(resources.GetObject("imgLstTeclado3011B.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstTeclado3011B.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLstTeclado3011B.Images.SetKeyName(0, "")
        '
        'tmrPintaPontos
        '
        Me.tmrPintaPontos.Interval = 1000
        '
        'pctBxLogoSelbevio
        '
        Me.pctBxLogoSelbevio.BackColor = System.Drawing.Color.Transparent
        Me.pctBxLogoSelbevio.Image = CType(resources.GetObject("pctBxLogoSelbevio.Image"), System.Drawing.Image)
        Me.pctBxLogoSelbevio.Location = New System.Drawing.Point(962, 392)
        Me.pctBxLogoSelbevio.Name = "pctBxLogoSelbevio"
        Me.pctBxLogoSelbevio.Size = New System.Drawing.Size(26, 26)
        Me.pctBxLogoSelbevio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctBxLogoSelbevio.TabIndex = 23
        Me.pctBxLogoSelbevio.TabStop = False
        '
        'imgLstTeclado3011C
        '
        Me.imgLstTeclado3011C.ImageStream = CType(resources.GetObject("imgLstTeclado3011C.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstTeclado3011C.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLstTeclado3011C.Images.SetKeyName(0, "teclado_c.jpg")
        '
        'imgLstEntradaEtiqueta
        '
        Me.imgLstEntradaEtiqueta.ImageStream = CType(resources.GetObject("imgLstEntradaEtiqueta.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstEntradaEtiqueta.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLstEntradaEtiqueta.Images.SetKeyName(0, "entrada_me3011c.jpg")
        '
        'imgLstLeds
        '
        Me.imgLstLeds.ImageStream = CType(resources.GetObject("imgLstLeds.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstLeds.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLstLeds.Images.SetKeyName(0, "led_blank.png")
        Me.imgLstLeds.Images.SetKeyName(1, "led_blue.png")
        Me.imgLstLeds.Images.SetKeyName(2, "led_green.png")
        Me.imgLstLeds.Images.SetKeyName(3, "led_red.gif")
        Me.imgLstLeds.Images.SetKeyName(4, "led_white.png")
        Me.imgLstLeds.Images.SetKeyName(5, "led_yellow.png")
        '
        'imgLstLogoSelbevio
        '
        Me.imgLstLogoSelbevio.ImageStream = CType(resources.GetObject("imgLstLogoSelbevio.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstLogoSelbevio.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLstLogoSelbevio.Images.SetKeyName(0, "logo_selbevio.jpg")
        '
        'OFDLocalExcel
        '
        Me.OFDLocalExcel.Filter = "Excel Files|*.xls"
        '
        'imgLstTeclado3011D
        '
        Me.imgLstTeclado3011D.ImageStream = CType(resources.GetObject("imgLstTeclado3011D.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstTeclado3011D.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLstTeclado3011D.Images.SetKeyName(0, "teclado_me3011d_255.jpg")
        '
        'imgLstTeclado3011E
        '
        Me.imgLstTeclado3011E.ImageStream = CType(resources.GetObject("imgLstTeclado3011E.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstTeclado3011E.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLstTeclado3011E.Images.SetKeyName(0, "teclado_e.jpg")
        '
        'frmProjeto
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1000, 601)
        Me.Controls.Add(Me.pctBxLogoSelbevio)
        Me.Controls.Add(Me.tbCtrlConfiguracao)
        Me.Controls.Add(Me.tbCtrlPainelControle)
        Me.Controls.Add(Me.scrBrMoveV)
        Me.Controls.Add(Me.scrBrMoveH)
        Me.Controls.Add(Me.pnEspacoAnunciador)
        Me.Controls.Add(Me.pctBxTelaAnunciador)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmProjeto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnEspacoAnunciador.ResumeLayout(False)
        CType(Me.pctBxTelaAnunciador, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbCtrlPainelControle.ResumeLayout(False)
        Me.TbPgVisualizacao.ResumeLayout(False)
        Me.tbPgConfiguracao.ResumeLayout(False)
        Me.tbPgConfiguracao.PerformLayout()
        CType(Me.dgPontos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsPonto1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbCtrlConfiguracao.ResumeLayout(False)
        Me.tbPgGeral.ResumeLayout(False)
        Me.tbPgGeral.PerformLayout()
        Me.tbPgReles.ResumeLayout(False)
        Me.tbPgAlimentacao.ResumeLayout(False)
        Me.pnAlarmeAlimentacao.ResumeLayout(False)
        Me.pnAlarmeVAC.ResumeLayout(False)
        Me.pnAlarmeVAC.PerformLayout()
        Me.pnAlarmeVDC.ResumeLayout(False)
        Me.pnAlarmeVDC.PerformLayout()
        Me.tbPgComunicacao.ResumeLayout(False)
        Me.pnComunicacao.ResumeLayout(False)
        Me.pnComunicacao.PerformLayout()
        CType(Me.nUDEndereco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPgPonto.ResumeLayout(False)
        Me.tbPgPonto.PerformLayout()
        CType(Me.pctBxLogoSelbevio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
