' Stand-in for the System.Data.OleDb classes that 001_config calls (Usuario, Projeto, Anunciador,
' Ponto), written from those callers. The Jet provider can't be had here, so each class hands the
' work on to Mono.Data.Sqlite (sealed classes, so they are wrapped, not inherited) and keeps what the
' callers rely on from Jet: parameters bound by position, text values cut to the parameter Size, a
' date given as a string stored as a date, a parameter left as Nothing failing the command, and a
' missing database file failing Open instead of being created. Text compares ignoring case through
' the COLLATE NOCASE columns of DBHMBMEC.sql. The OleDbType enum is the framework's own.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Reads only the Data Source of the Jet connection string; the provider and the database
    ''' password mean nothing to SQLite. Backslashes of the path become slashes.
    ''' </summary>
    Public Class OleDbConnection
        Implements IDisposable
        Friend Conexao As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim csbJet As New Global.System.Data.Common.DbConnectionStringBuilder()
            csbJet.ConnectionString = connectionString
            Dim csbSqlite As New SqliteConnectionStringBuilder()
            csbSqlite.DataSource = CStr(csbJet("Data Source")).Replace("\"c, "/"c)
            csbSqlite.FailIfMissing = True
            Conexao = New SqliteConnection(csbSqlite.ConnectionString)
        End Sub

        Public Sub Open()
            Try
                Conexao.Open()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub

        Public Sub Close()
            Conexao.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Conexao.Dispose()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Dim cmd As New OleDbCommand
            cmd.Connection = Me
            Return cmd
        End Function
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = fcComandoSqlite()
                Try
                    Return cmd.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw New OleDbException(ex.Message, ex)
                End Try
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = fcComandoSqlite()
                Try
                    Return cmd.ExecuteScalar()
                Catch ex As SqliteException
                    Throw New OleDbException(ex.Message, ex)
                End Try
            End Using
        End Function

        ''' <summary>
        ''' Jet binds by position: the names in the text are labels only, and one name used twice is
        ''' one parameter. So the n-th distinct @name of the text (ignoring case) takes the value of
        ''' the n-th parameter added.
        ''' </summary>
        Friend Function fcComandoSqlite() As SqliteCommand
            Dim cmd As New SqliteCommand(CommandText, Connection.Conexao)
            Dim lstNomes As New List(Of String)
            For Each mtNome As Match In Regex.Matches(CommandText, "@\w+")
                If Not lstNomes.Exists(Function(s) String.Equals(s, mtNome.Value, StringComparison.OrdinalIgnoreCase)) Then
                    lstNomes.Add(mtNome.Value)
                End If
            Next
            For intCont As Integer = 0 To Math.Min(lstNomes.Count, Parameters.Count) - 1
                cmd.Parameters.AddWithValue(lstNomes(intCont), Parameters(intCont).fcValorJet())
            Next
            Return cmd
        End Function
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property OleDbType As OleDbType
        Public Property Size As Integer
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer)
            Me.New(name, dataType)
            Me.Size = size
        End Sub

        ''' <summary>
        ''' The value as Jet would store it: none is an error, text is cut to Size, and a string
        ''' given for a date is read as a date of the current culture.
        ''' </summary>
        Friend Function fcValorJet() As Object
            If Value Is Nothing Then
                Throw New OleDbException("No value given for parameter " & ParameterName & ".", Nothing)
            End If
            Select Case OleDbType
                Case OleDbType.Char, OleDbType.VarChar
                    Dim strValor As String = Convert.ToString(Value)
                    If Size > 0 AndAlso strValor.Length > Size Then strValor = strValor.Substring(0, Size)
                    Return strValor
                Case OleDbType.DBTimeStamp
                    If TypeOf Value Is String Then
                        Return Convert.ToDateTime(Value, Global.System.Globalization.CultureInfo.CurrentCulture)
                    End If
            End Select
            Return Value
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private lstParametros As New List(Of OleDbParameter)

        Public Function Add(ByVal value As OleDbParameter) As OleDbParameter
            lstParametros.Add(value)
            Return value
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return lstParametros(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal parameterName As String) As OleDbParameter
            Get
                Dim intIndice As Integer = lstParametros.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
                If intIndice < 0 Then Throw New IndexOutOfRangeException(parameterName)
                Return lstParametros(intIndice)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return lstParametros.Count
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Fill opens a closed connection and closes it again, as the callers expect.
    ''' </summary>
    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using cmd As SqliteCommand = SelectCommand.fcComandoSqlite(), dadSqlite As New SqliteDataAdapter(cmd)
                Try
                    Return dadSqlite.Fill(dataSet, srcTable)
                Catch ex As SqliteException
                    Throw New OleDbException(ex.Message, ex)
                End Try
            End Using
        End Function
    End Class

    Public Class OleDbException
        Inherits Global.System.Data.Common.DbException

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace
