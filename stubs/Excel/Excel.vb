' Stand-in for the Excel interop members that frmProjeto.btImportarExcel_Click calls, written from
' that caller. There is no Excel here: Workbooks.Open reads the first sheet of the .xls or .xlsx file
' with ExcelDataReader into memory, and Cells / Range read its cells as Excel's active sheet would
' (numbers as Double, text as String, an empty cell as Nothing).
Imports System.Collections.Generic
Imports System.IO
Imports System.Text.RegularExpressions
Imports ExcelDataReader

Namespace Global.Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' The Excel program: the workbooks it opened; Cells and Range read the sheet of the workbook
    ''' opened last.
    ''' </summary>
    Public Class Application
        Private m_Workbooks As Workbooks
        Private m_LanguageSettings As New Microsoft.Office.Core.LanguageSettings
        Friend ActiveWorkbook As Workbook

        Public Sub New()
            m_Workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks() As Workbooks
            Get
                Return m_Workbooks
            End Get
        End Property

        Public ReadOnly Property LanguageSettings() As Microsoft.Office.Core.LanguageSettings
            Get
                Return m_LanguageSettings
            End Get
        End Property

        ''' <summary>Every cell of the sheet; Cells(row, column) counts from 1.</summary>
        Public ReadOnly Property Cells() As Range
            Get
                Return New Range(ActiveWorkbook.Linhas, 1, 1)
            End Get
        End Property

        ''' <summary>
        ''' The cells from address Cell1 (as "B5") on; Cell2, the far corner, does not limit
        ''' Cells(row, column) of the range, as in Excel.
        ''' </summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim m As Match = Regex.Match(CStr(Cell1).Replace("$", "").ToUpperInvariant(), "^([A-Z]+)([0-9]+)$")
                Dim intColuna As Integer = 0

                If Not m.Success Then Throw New ArgumentException("Invalid cell address: " & CStr(Cell1))
                For Each c As Char In m.Groups(1).Value
                    intColuna = intColuna * 26 + (AscW(c) - AscW("A"c) + 1)
                Next
                Return New Range(ActiveWorkbook.Linhas, CInt(m.Groups(2).Value), intColuna)
            End Get
        End Property

        ''' <summary>Closes every workbook.</summary>
        Public Sub Quit()
            ActiveWorkbook = Nothing
        End Sub
    End Class

    ''' <summary>The class that New makes of Excel's Application.</summary>
    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private m_Application As Application

        Friend Sub New(ByVal app As Application)
            m_Application = app
        End Sub

        ''' <summary>
        ''' Reads the first sheet of the file (format told by its content, .xls or .xlsx) and makes
        ''' it the sheet that Cells and Range read. The file is closed again at once.
        ''' </summary>
        Public Function Open(ByVal Filename As String) As Workbook
            Dim lstLinhas As New List(Of Object())

            Using fs As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using leitor As IExcelDataReader = ExcelReaderFactory.CreateReader(fs)
                    While leitor.Read()
                        Dim vetCelulas(leitor.FieldCount - 1) As Object
                        For i As Integer = 0 To leitor.FieldCount - 1
                            vetCelulas(i) = leitor.GetValue(i)
                        Next
                        lstLinhas.Add(vetCelulas)
                    End While
                End Using
            End Using

            m_Application.ActiveWorkbook = New Workbook(m_Application, lstLinhas)
            Return m_Application.ActiveWorkbook
        End Function
    End Class

    Public Class Workbook
        Private m_Application As Application
        Friend Linhas As List(Of Object())

        Friend Sub New(ByVal app As Application, ByVal lstLinhas As List(Of Object()))
            m_Application = app
            Linhas = lstLinhas
        End Sub

        Public ReadOnly Property Application() As Application
            Get
                Return m_Application
            End Get
        End Property
    End Class

    ''' <summary>Cells of the sheet from row Linha, column Coluna (from 1) on.</summary>
    Public Class Range
        Private m_Linhas As List(Of Object())
        Private m_Linha, m_Coluna As Integer

        Friend Sub New(ByVal lstLinhas As List(Of Object()), ByVal intLinha As Integer, ByVal intColuna As Integer)
            m_Linhas = lstLinhas
            m_Linha = intLinha
            m_Coluna = intColuna
        End Sub

        ''' <summary>The cell at RowIndex, ColumnIndex counted from 1 within this range.</summary>
        Default Public ReadOnly Property Item(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Get
                Return New Range(m_Linhas, m_Linha + CInt(RowIndex) - 1, m_Coluna + CInt(ColumnIndex) - 1)
            End Get
        End Property

        Public ReadOnly Property Cells() As Range
            Get
                Return Me
            End Get
        End Property

        ''' <summary>The value of the first cell of the range; Nothing past the used cells.</summary>
        Public ReadOnly Property Value() As Object
            Get
                If m_Linha > m_Linhas.Count OrElse m_Coluna > m_Linhas(m_Linha - 1).Length Then Return Nothing
                Return m_Linhas(m_Linha - 1)(m_Coluna - 1)
            End Get
        End Property
    End Class

End Namespace
