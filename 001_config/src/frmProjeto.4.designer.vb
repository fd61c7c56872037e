Partial Class frmProjeto
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkBxE7QLQS As CheckBox
    Friend WithEvents chkBxE7Q As CheckBox
    Friend WithEvents chkBxE6QLQS As CheckBox
    Friend WithEvents chkBxE6Q As CheckBox
    Friend WithEvents chkBxE9Energ As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxE8Energ As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxE7Energ As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxE6Energ As System.Windows.Forms.CheckBox
    Friend WithEvents pnDivisa10 As System.Windows.Forms.Panel
    Friend WithEvents chkBxE5QLQS As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxE5Q As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxE4QLQS As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxE4Q As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxE3QLQS As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxE3Q As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxE2QLQS As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxE2Q As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACE9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACE8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACE7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACE6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACE5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACE4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACE3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACE2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVACE1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCE9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCE8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCE7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCE6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCE5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCE4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCE3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCE2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxVDCE1 As System.Windows.Forms.CheckBox

End Class
