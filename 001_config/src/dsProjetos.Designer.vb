'''<summary>
'''Typed DataSet that the designer of frmPrincipal drops on the form; the code uses no table of it.
'''</summary>
Partial Public Class dsProjetos
    Inherits Global.System.Data.DataSet
End Class
