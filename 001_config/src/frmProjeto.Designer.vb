Partial Class frmProjeto
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtBxTempoQS As System.Windows.Forms.TextBox
    Friend WithEvents lblTempoQL As System.Windows.Forms.Label
    Friend WithEvents txtBxTempoQL As System.Windows.Forms.TextBox
    Friend WithEvents chkBxModbus As System.Windows.Forms.CheckBox
    Friend WithEvents lblEndereco As System.Windows.Forms.Label
    Friend WithEvents nUDEndereco As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnDivisa5 As System.Windows.Forms.Panel
    Friend WithEvents lblVelocidade As System.Windows.Forms.Label
    Friend WithEvents cmbBxVelocidade As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBxParidade As System.Windows.Forms.ComboBox
    Friend WithEvents lblParidade As System.Windows.Forms.Label
    Friend WithEvents cmbBxBitsParada As System.Windows.Forms.ComboBox
    Friend WithEvents lblBitsParada As System.Windows.Forms.Label
    Friend WithEvents lblProtocolo As System.Windows.Forms.Label
    Friend WithEvents lblVDC As System.Windows.Forms.Label
    Friend WithEvents pnDivisa6 As System.Windows.Forms.Panel
    Friend WithEvents lblVAC As System.Windows.Forms.Label
    Friend WithEvents chkBxVDCHabilitado As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCRCX6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCRCX4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCRCX5 As System.Windows.Forms.CheckBox
    Friend WithEvents lblVDCModoISA As System.Windows.Forms.Label
    Friend WithEvents lblVDCAtividade As System.Windows.Forms.Label
    Friend WithEvents lblVDCSireneInterna As System.Windows.Forms.Label
    Friend WithEvents lblVDCFiltro As System.Windows.Forms.Label
    Friend WithEvents cmbBxVDCModoISA As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBxVDCAtividade As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBxVDCSireneInterna As System.Windows.Forms.ComboBox
    Friend WithEvents lblVACFiltro As System.Windows.Forms.Label
    Friend WithEvents lblVACSireneInterna As System.Windows.Forms.Label
    Friend WithEvents lblVACAtividade As System.Windows.Forms.Label
    Friend WithEvents lblVACModoISA As System.Windows.Forms.Label
    Friend WithEvents chkBxVACJanelaTeclado As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACRCX6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACRCX4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACRCX5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACHabilitado As System.Windows.Forms.CheckBox
    Friend WithEvents cmbBxPtSireneInterna As System.Windows.Forms.ComboBox

End Class
