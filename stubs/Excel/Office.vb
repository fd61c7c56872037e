' Stand-in for the Office core members that frmProjeto.btImportarExcel_Click calls with the Excel
' stand-in (Excel.vb): the language of Excel's user interface, which here is the program's own.
Imports System.Globalization

Namespace Global.Microsoft.Office.Core

    Public Enum MsoAppLanguageID
        msoLanguageIDUI
    End Enum

    Public Class LanguageSettings
        ''' <summary>The locale ID of the user interface culture.</summary>
        Public ReadOnly Property LanguageID(ByVal Id As MsoAppLanguageID) As Integer
            Get
                Return CultureInfo.CurrentUICulture.LCID
            End Get
        End Property
    End Class

End Namespace
