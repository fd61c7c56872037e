''' <summary>
''' Label of one point on the front panel (frmProjeto.fcCriaLabels). Its TabIndex holds the number
''' of the point it shows; Tag holds 1 while the point is selected.
''' </summary>
Namespace Global.CustomLabelControl

    Public Class CustomLabel
        Inherits System.Windows.Forms.Label

    End Class

End Namespace
