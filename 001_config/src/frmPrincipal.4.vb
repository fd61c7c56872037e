Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the language texts and the language list (fcCapturaIdioma, fcListaIdiomas).
    ''' </summary>
    Dim objIdioma As New clsTratamentoIdioma

End Class
