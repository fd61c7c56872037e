''' <summary>
''' Keeps named string settings in an XML file inside the data folder, held in memory as a DataSet
''' with a single "Parameters" table of Name/Value rows. The constructor either writes a new file
''' with default rows or loads the existing one. obterConfig reloads the file before every lookup,
''' so it returns what is on disk. alterarConfig edits the in-memory row and then rewrites the whole
''' file. Both methods throw when the name is not present.
''' </summary>
Public Class Config
    Dim _dsConfig As DataSet
    ''' <summary>
    ''' The path is built from the Global folder when the instance is created, so g_DataFilesFolder
    ''' must already hold its final value by then.
    ''' </summary>
    Dim _strArquivo As String = [Global].g_DataFilesFolder & "\str.selbevio"

#Region " construtor "
    Public Sub New()
        Try
            '/// Criando o objeto Dataset
            _dsConfig = New DataSet("Config")

            '/// Verificando se o arquivo ja existe
            If System.IO.File.Exists(_strArquivo) = False Then
                '/// Montando a estrutura XML
                With _dsConfig
                    ' The table name "Parameters" and the columns "Name" and "Value" must match
                    ' what obterConfig and alterarConfig look up.
                    .Tables.Add("Parameters")
                    With .Tables("Parameters")
                        .Columns.Add("Name")
                        .Columns.Add("Value")
                        With .Rows
                            ' Most defaults start empty. Only TextOrientation ("Center") and
                            ' ShowTag ("True") get a starting value.
                            .Add(New String() {"Linguagem", ""})
                            .Add(New String() {"Projeto Default", ""})
                            .Add(New String() {"Anunciador Default", ""})
                            .Add(New String() {"IDAnunciador Default", ""})
                            .Add(New String() {"TextOrientation", "Center"})
                            .Add(New String() {"PortaComunicacao", ""})
                            .Add(New String() {"Velocidade", ""})
                            .Add(New String() {"Paridade", ""})
                            .Add(New String() {"BitsDados", ""})
                            .Add(New String() {"StopBits", ""})
                            .Add(New String() {"ShowTag", "True"})
                        End With
                    End With
                    '/// Gravar Xml no arquivo
                    .WriteXml(_strArquivo)
                End With
            Else
                '/// Carrega Arquivo XML no dataset
                _dsConfig.ReadXml(_strArquivo)
            End If
        Catch ex As Exception
            ' Errors from reading or writing the file reach the caller, so creating a Config can
            ' fail.
            Throw ex
        End Try
    End Sub
#End Region

#Region " métodos "
    Public Function obterConfig(ByVal pstrNameConfig As String) As String
        Try
            ' Clearing first makes ReadXml replace the rows rather than add copies beside them.
            ' Without it, Select would return the stale in-memory row first.
            _dsConfig.Tables("Parameters").Clear()
            _dsConfig.ReadXml(_strArquivo)

            '/// Buscando valor
            Dim Linhas() As DataRow = _dsConfig.Tables("Parameters").Select("Name = '" & pstrNameConfig & "'")

            '/// Se encontrou, entao retorna o valor
            If Linhas.Length <> 0 Then
                ' Only the first matching row is used, so a duplicated name hides any later rows
                ' with that name.
                Return CType(Linhas(0).Item("Value"), String)
            Else
                ' An unknown name is an error, not an empty result, so callers must catch it or
                ' use only names created in the constructor.
                Throw New Exception("Não existe a configuração especificada.")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub alterarConfig(ByVal pstrNameConfig As String, ByVal pstrValueConfig As String)
        Try
            '/// Buscando valor a ser alterado
            Dim Linhas() As DataRow = _dsConfig.Tables("Parameters").Select("Name = '" & pstrNameConfig & "'")

            '/// Se encontrou, entao atualiza o valor
            If Linhas.Length <> 0 Then
                ' The row is changed in memory without reloading the file first, so the write that
                ' follows saves this object's full set of values over the file.
                Linhas(0).Item("Value") = pstrValueConfig

                '/// Atualiza o dataset
                _dsConfig.WriteXml(_strArquivo)
            Else
                Throw New Exception("Não existe a configuração especificada.")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region
End Class
