Partial Class frmProjeto
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbBxPtAtividade As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBxPtModoISA As System.Windows.Forms.ComboBox
    Friend WithEvents lblPtFiltro As System.Windows.Forms.Label
    Friend WithEvents lblPtSireneInterna As System.Windows.Forms.Label
    Friend WithEvents lblPtAtividade As System.Windows.Forms.Label
    Friend WithEvents lblPtModoISA As System.Windows.Forms.Label
    Friend WithEvents chkBxPtEntradaFisica As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxPtRCX6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxPtRCX4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxPtRCX5 As System.Windows.Forms.CheckBox
    Friend WithEvents lblVDCFiltroMs As System.Windows.Forms.Label
    Friend WithEvents lblPtFiltroMs As System.Windows.Forms.Label
    Friend WithEvents pnDivisa8 As System.Windows.Forms.Panel
    Friend WithEvents pnDivisa9 As System.Windows.Forms.Panel
    Friend WithEvents pnDivisa7 As System.Windows.Forms.Panel
    Friend WithEvents lblVACFiltroMs As System.Windows.Forms.Label
    Friend WithEvents cmbBxVACSireneInterna As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBxVACAtividade As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBxVACModoISA As System.Windows.Forms.ComboBox
    Friend WithEvents txtBxVDCFiltro As System.Windows.Forms.TextBox
    Friend WithEvents txtBxVACFiltro As System.Windows.Forms.TextBox
    Friend WithEvents cmbBxFormacao As System.Windows.Forms.ComboBox
    Friend WithEvents chkBxEntradaLogica As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCJanelaTeclado As System.Windows.Forms.CheckBox
    Friend WithEvents txtBxPtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents btEnviarTodos As System.Windows.Forms.Button
    Friend WithEvents btEnviarPontosSelecionados As System.Windows.Forms.Button
    Friend WithEvents TbPgVisualizacao As System.Windows.Forms.TabPage
    Friend WithEvents lblCfgFormacao As System.Windows.Forms.Label
    Friend WithEvents tmrEntraModoConfiguracao As System.Windows.Forms.Timer
    Friend WithEvents imgLstTeclado3011B As System.Windows.Forms.ImageList
    Friend WithEvents lblTipoRLVDC As System.Windows.Forms.Label
    Friend WithEvents lblTipoRLVAC As System.Windows.Forms.Label
    Friend WithEvents tmrPintaPontos As System.Windows.Forms.Timer
    Friend WithEvents pctBxLogoSelbevio As System.Windows.Forms.PictureBox
    Friend WithEvents cmbBxAnunciadores As System.Windows.Forms.ComboBox
    Friend WithEvents DGTBC_AjusteGrid As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents pnBordaAnunciador As CustomPanelControl.CustomPanel
    Friend WithEvents imgLstTeclado3011C As System.Windows.Forms.ImageList
    Friend WithEvents imgLstEntradaEtiqueta As System.Windows.Forms.ImageList
    Friend WithEvents imgLstLeds As System.Windows.Forms.ImageList
    Friend WithEvents imgLstLogoSelbevio As System.Windows.Forms.ImageList
End Class
