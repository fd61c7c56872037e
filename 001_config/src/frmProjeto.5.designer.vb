Partial Class frmProjeto
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkBxPtE9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxPtE8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxPtE7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxPtE6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxPtE5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxPtE4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxPtE3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxPtE2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxPtE1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblPtToff As System.Windows.Forms.Label
    Friend WithEvents lblPtTon As System.Windows.Forms.Label
    Friend WithEvents pnAlarmeVDC As System.Windows.Forms.Panel
    Friend WithEvents btVAC As System.Windows.Forms.Button
    Friend WithEvents pnAlarmeVAC As System.Windows.Forms.Panel
    Friend WithEvents lblVACToff As System.Windows.Forms.Label
    Friend WithEvents lblVACTon As System.Windows.Forms.Label
    Friend WithEvents pnDivisa11 As System.Windows.Forms.Panel
    Friend WithEvents btVDC As System.Windows.Forms.Button
    Friend WithEvents pnDivisa12 As System.Windows.Forms.Panel
    Friend WithEvents cmbBxVACTon As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBxVACToff As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBxVDCToff As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBxVDCTon As System.Windows.Forms.ComboBox
    Friend WithEvents lblVDCToff As System.Windows.Forms.Label
    Friend WithEvents lblVDCTon As System.Windows.Forms.Label
    Friend WithEvents cmbBxPtToff As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBxPtTon As System.Windows.Forms.ComboBox
    Friend WithEvents chkBxRCX6RE As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxRCX5RE As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxRCX4RE As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxConfigTeclado As System.Windows.Forms.CheckBox
End Class
