''' <summary>
''' Represents one user of the program, with a login, name, category and password and a set of
''' integer permission values, and moves that data between the object and the Usuarios table of the
''' Jet database DBHMBMEC.mdb in g_DataFilesFolder. The constructor and properties only hold values;
''' the instance methods insert, update or delete the row keyed by LoginUsuario, or load the
''' remaining fields after matching login and password. The shared methods list every user and read
''' or write the ControleSenha flag in the Info table. Each method builds its own connection, runs
''' one command and closes the connection in a Finally block. On failure a method shows a localized
''' message from vetTextosIdioma, appends the full exception to error.log and reports the failure
''' through its return value, except fcSetControleSenha, which returns nothing.
''' </summary>
Public Class Usuario
    ''' <summary>
    ''' Login, name, category and password are kept exactly as given. The login is the value that
    ''' the update, delete and lookup methods put in their WHERE clause, so it must be set before
    ''' calling any of them.
    ''' </summary>
    Private strLoginUsuario As String
    Private strNomeUsuario As String
    Private strCategoriaUsuario As String
    ''' <summary>
    ''' Password text held as entered. fcObterUsuario compares it in SQL against the Senha column,
    ''' and the insert and update write it back through a parameter declared as 8 characters.
    ''' </summary>
    Private strSenhaUsuario As String

    ''' <summary>
    ''' Integer values, one for each column of Usuarios with the same name. The class gives no
    ''' meaning to the numbers: they pass unchanged from the constructor or a database row into
    ''' these fields and back out to the insert and update commands.
    ''' </summary>
    Private intNovoProjeto As Integer
    Private intEditarProjeto As Integer
    Private intExcluirProjeto As Integer
    Private intImportarProjeto As Integer
    Private intExportarProjeto As Integer
    Private intSalvarProjeto As Integer
    Private intSalvarComoProjeto As Integer
    Private intEditarProjetoPadrao As Integer
    Private intNovoUsuario As Integer
    Private intEditarUsuario As Integer
    Private intExcluirUsuario As Integer
    Private intEditarComunicacao As Integer
    Private intAjusteRelogio As Integer
    Private intEntrarModoConfig As Integer
    Private intEditarConfigVisuaisPontos As Integer
    Private intApagarEEProm As Integer
    Private intObterDados As Integer
    Private intEnviarDados As Integer
    Private intValorPadrao As Integer
    Private intEditarFormacao As Integer
    Private intEditarConfigGeral As Integer
    Private intEditarAlarmeAlimentacao As Integer
    Private intEditarProtocolo As Integer
    Private intEditarconfigPontos As Integer


    ''' <summary>
    ''' Takes all 28 values in a fixed order. Most of them are Integers, so two swapped arguments
    ''' still compile and store each value under the wrong permission. No database call happens
    ''' here: a new user reaches the table only through fcInserirUsuario, and an existing one is
    ''' refreshed only through fcObterUsuario.
    ''' </summary>
    Public Sub New(ByVal Login As String, ByVal Nome As String, ByVal Categoria As String, _
    ByVal Senha As String, ByVal NovoProjeto As Integer, ByVal EditarProjeto As Integer, _
    ByVal ExcluirProjeto As Integer, ByVal ImportarProjeto As Integer, ByVal ExportarProjeto As Integer, _
    ByVal SalvarProjeto As Integer, ByVal SalvarComoProjeto As Integer, _
    ByVal EditarProjetoPadrao As Integer, ByVal NovoUsuario As Integer, _
    ByVal EditarUsuario As Integer, ByVal ExcluirUsuario As Integer, ByVal EditarComunicacao As Integer, _
    ByVal AjusteRelogio As Integer, ByVal EntrarModoConfig As Integer, _
    ByVal EditarConfigVisuaisPontos As Integer, ByVal ApagarEEProm As Integer, ByVal ObterDados As Integer, _
    ByVal EnviarDados As Integer, ByVal ValorPadrao As Integer, ByVal EditarFormacao As Integer, _
    ByVal EditarConfigGeral As Integer, ByVal EditarAlarmeAlimentacao As Integer, _
    ByVal EditarProtocolo As Integer, ByVal EditarConfigPontos As Integer)

        ' Assignments go through the properties. Their setters only store the value, so after
        ' construction the object holds exactly the arguments, with no trimming or range checks.
        Me.LoginUsuario = Login
        Me.NomeUsuario = Nome
        Me.CategoriaUsuario = Categoria
        Me.SenhaUsuario = Senha
        ' Each parameter has the same name as a property, and inside the constructor the parameter
        ' hides it. The Me. prefix is what makes the left side the property and the right side the
        ' argument; without it the line would assign the parameter to itself.
        Me.NovoProjeto = NovoProjeto
        Me.EditarProjeto = EditarProjeto
        Me.ExcluirProjeto = ExcluirProjeto
        Me.ImportarProjeto = ImportarProjeto
        Me.ExportarProjeto = ExportarProjeto
        Me.SalvarProjeto = SalvarProjeto
        Me.SalvarComoProjeto = SalvarComoProjeto
        Me.EditarProjetoPadrao = EditarProjetoPadrao
        Me.NovoUsuario = NovoUsuario
        Me.EditarUsuario = EditarUsuario
        Me.ExcluirUsuario = ExcluirUsuario
        Me.EditarComunicacao = EditarComunicacao
        Me.AjusteRelogio = AjusteRelogio
        Me.EntrarModoConfig = EntrarModoConfig
        Me.EditarConfigVisuaisPontos = EditarConfigVisuaisPontos
        Me.ApagarEEProm = ApagarEEProm
        Me.ObterDados = ObterDados
        Me.EnviarDados = EnviarDados
        Me.ValorPadrao = ValorPadrao
        Me.EditarFormacao = EditarFormacao
        Me.EditarConfigGeral = EditarConfigGeral
        Me.EditarAlarmeAlimentacao = EditarAlarmeAlimentacao
        Me.EditarProtocolo = EditarProtocolo
        ' VB names ignore case, so the property EditarconfigPontos and the parameter
        ' EditarConfigPontos differ only in spelling. Me. selects the property here just as it
        ' does on the other lines.
        Me.EditarconfigPontos = EditarConfigPontos
    End Sub

    ''' <summary>
    ''' The four string properties pass values straight through to their fields. Their only length
    ''' limits are the Char sizes declared later on the database parameters.
    ''' </summary>
    Property LoginUsuario() As String
        Set(ByVal Value As String)
            strLoginUsuario = Value
        End Set
        Get
            Return strLoginUsuario
        End Get
    End Property

    Property NomeUsuario() As String
        Set(ByVal Value As String)
            strNomeUsuario = Value
        End Set
        Get
            Return strNomeUsuario
        End Get
    End Property

    Property CategoriaUsuario() As String
        Set(ByVal Value As String)
            strCategoriaUsuario = Value
        End Set
        Get
            Return strCategoriaUsuario
        End Get
    End Property

    Property SenhaUsuario() As String
        Set(ByVal Value As String)
            strSenhaUsuario = Value
        End Set
        Get
            Return strSenhaUsuario
        End Get
    End Property



#Region "OrdemUsuario"

    ''' <summary>
    ''' Each integer property in this region reads and writes one field and matches one Usuarios
    ''' column by name. Adding a permission therefore means changing the constructor, the insert,
    ''' update and select SQL, both parameter lists, and the row reads in fcObterUsuario together.
    ''' </summary>
    Property NovoProjeto() As Integer
        Set(ByVal Value As Integer)
            intNovoProjeto = Value
        End Set
        Get
            Return intNovoProjeto
        End Get
    End Property

    Property EditarProjeto() As Integer
        Set(ByVal Value As Integer)
            intEditarProjeto = Value
        End Set
        Get
            Return intEditarProjeto
        End Get
    End Property

    Property ExcluirProjeto() As Integer
        Set(ByVal Value As Integer)
            intExcluirProjeto = Value
        End Set
        Get
            Return intExcluirProjeto
        End Get
    End Property

    Property ImportarProjeto() As Integer
        Set(ByVal Value As Integer)
            intImportarProjeto = Value
        End Set
        Get
            Return intImportarProjeto
        End Get
    End Property

    Property ExportarProjeto() As Integer
        Set(ByVal Value As Integer)
            intExportarProjeto = Value
        End Set
        Get
            Return intExportarProjeto
        End Get
    End Property

    Property SalvarProjeto() As Integer
        Set(ByVal Value As Integer)
            intSalvarProjeto = Value
        End Set
        Get
            Return intSalvarProjeto
        End Get
    End Property

    Property SalvarComoProjeto() As Integer
        Set(ByVal Value As Integer)
            intSalvarComoProjeto = Value
        End Set
        Get
            Return intSalvarComoProjeto
        End Get
    End Property

    Property EditarProjetoPadrao() As Integer
        Set(ByVal Value As Integer)
            intEditarProjetoPadrao = Value
        End Set
        Get
            Return intEditarProjetoPadrao
        End Get
    End Property

    Property NovoUsuario() As Integer
        Set(ByVal Value As Integer)
            intNovoUsuario = Value
        End Set
        Get
            Return intNovoUsuario
        End Get
    End Property

    Property EditarUsuario() As Integer
        Set(ByVal Value As Integer)
            intEditarUsuario = Value
        End Set
        Get
            Return intEditarUsuario
        End Get
    End Property

    Property ExcluirUsuario() As Integer
        Set(ByVal Value As Integer)
            intExcluirUsuario = Value
        End Set
        Get
            Return intExcluirUsuario
        End Get
    End Property

    Property EditarComunicacao() As Integer
        Set(ByVal Value As Integer)
            intEditarComunicacao = Value
        End Set
        Get
            Return intEditarComunicacao
        End Get
    End Property

    Property AjusteRelogio() As Integer
        Set(ByVal Value As Integer)
            intAjusteRelogio = Value
        End Set
        Get
            Return intAjusteRelogio
        End Get
    End Property

    Property EntrarModoConfig() As Integer
        Set(ByVal Value As Integer)
            intEntrarModoConfig = Value
        End Set
        Get
            Return intEntrarModoConfig
        End Get
    End Property

    Property EditarConfigVisuaisPontos() As Integer
        Set(ByVal Value As Integer)
            intEditarConfigVisuaisPontos = Value
        End Set
        Get
            Return intEditarConfigVisuaisPontos
        End Get
    End Property

    Property ApagarEEProm() As Integer
        Set(ByVal Value As Integer)
            intApagarEEProm = Value
        End Set
        Get
            Return intApagarEEProm
        End Get
    End Property

    Property ObterDados() As Integer
        Set(ByVal Value As Integer)
            intObterDados = Value
        End Set
        Get
            Return intObterDados
        End Get
    End Property

    Property EnviarDados() As Integer
        Set(ByVal Value As Integer)
            intEnviarDados = Value
        End Set
        Get
            Return intEnviarDados
        End Get
    End Property

    Property ValorPadrao() As Integer
        Set(ByVal Value As Integer)
            intValorPadrao = Value
        End Set
        Get
            Return intValorPadrao
        End Get
    End Property

    Property EditarFormacao() As Integer
        Set(ByVal Value As Integer)
            intEditarFormacao = Value
        End Set
        Get
            Return intEditarFormacao
        End Get
    End Property

    Property EditarConfigGeral() As Integer
        Set(ByVal Value As Integer)
            intEditarConfigGeral = Value
        End Set
        Get
            Return intEditarConfigGeral
        End Get
    End Property


    Property EditarAlarmeAlimentacao() As Integer
        Set(ByVal Value As Integer)
            intEditarAlarmeAlimentacao = Value
        End Set
        Get
            Return intEditarAlarmeAlimentacao
        End Get
    End Property

    Property EditarProtocolo() As Integer
        Set(ByVal Value As Integer)
            intEditarProtocolo = Value
        End Set
        Get
            Return intEditarProtocolo
        End Get
    End Property

    ''' <summary>
    ''' Spelled with a lowercase c, unlike the EditarConfigPontos column and parameter. Because VB
    ''' ignores case, callers may use either spelling.
    ''' </summary>
    Property EditarconfigPontos() As Integer
        Set(ByVal Value As Integer)
            intEditarconfigPontos = Value
        End Set
        Get
            Return intEditarconfigPontos
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Writes every field of this object into the Usuarios row whose Login equals LoginUsuario and
    ''' returns True once the command has run. The number of changed rows is not checked, so a login
    ''' with no row still returns True. Any exception is shown with prefix vetTextosIdioma(55),
    ''' logged, and turned into False.
    ''' </summary>
    Public Function fcAtualizarUsuario() As Boolean

        Try
            Dim Conexao As System.Data.OleDb.OleDbConnection
            Dim Comando As System.Data.OleDb.OleDbCommand
            Dim stringConexao As String

            ' Opens DBHMBMEC.mdb in g_DataFilesFolder through the Jet 4.0 OLE DB provider. Every
            ' method in the class builds this same string and its own connection.
            stringConexao = "Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb"

            Conexao = New Data.OleDb.OleDbConnection(stringConexao)
            Comando = Conexao.CreateCommand

            ' For a text command, OleDb binds parameters by position, not by name. The order of
            ' the Add calls below must therefore follow the order of the placeholders in this
            ' text, from Login in the SET list through EditarConfigPontos.
            Comando.CommandText = "update Usuarios set Login = @Login, Nome = @Nome, Senha = @senha, Categoria = @Categoria, NovoProjeto = @NovoProjeto, " & _
            "EditarProjeto = @EditarProjeto, ExcluirProjeto = @ExcluirProjeto, ImportarProjeto = @ImportarProjeto, " & _
            "ExportarProjeto = @ExportarProjeto, SalvarProjeto = @SalvarProjeto, SalvarComoProjeto = @SalvarComoProjeto, " & _
            "EditarProjetoPadrao = @EditarProjetoPadrao, NovoUsuario = @NovoUsuario, EditarUsuario = @EditarUsuario, " & _
            "ExcluirUsuario = @ExcluirUsuario, EditarComunicacao = @EditarComunicacao, AjusteRelogio = @AjusteRelogio, " & _
            "EntrarModoConfig = @EntrarModoConfig, EditarConfigVisuaisPontos = @EditarConfigVisuaisPontos, " & _
            "ApagarEEprom = @ApagarEEprom, ObterDados = @ObterDados, EnviarDados = @EnviarDados, " & _
            "ValorPadrao = @ValorPadrao, EditarFormacao = @EditarFormacao, EditarConfigGeral = @EditarConfigGeral, " & _
            "EditarAlarmeAlimentacao = @EditarAlarmeAlimentacao, EditarProtocolo = @EditarProtocolo, " & _
            "EditarConfigPontos = @EditarConfigPontos where Login = @Login"

            ' Char sizes of 20, 50, 8 and 20 are declared for login, name, password and category.
            ' The integer parameters take no size.
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Login", OleDb.OleDbType.Char, 20))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Nome", OleDb.OleDbType.Char, 50))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Senha", OleDb.OleDbType.Char, 8))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Categoria", OleDb.OleDbType.Char, 20))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@NovoProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ExcluirProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ImportarProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ExportarProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@SalvarProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@SalvarComoProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarProjetoPadrao", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@NovoUsuario", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarUsuario", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ExcluirUsuario", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarComunicacao", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@AjusteRelogio", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EntrarModoConfig", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarConfigVisuaisPontos", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ApagarEEProm", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ObterDados", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EnviarDados", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ValorPadrao", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarFormacao", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarConfigGeral", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarAlarmeAlimentacao", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarProtocolo", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarConfigPontos", OleDb.OleDbType.Integer))

            ' Values are set by name only after all parameters exist. The name lookup just finds
            ' the parameter object; binding still follows the Add order.
            Comando.Parameters.Item("@Login").Value = LoginUsuario
            Comando.Parameters.Item("@Nome").Value = NomeUsuario
            Comando.Parameters.Item("@Senha").Value = SenhaUsuario
            Comando.Parameters.Item("@Categoria").Value = CategoriaUsuario
            Comando.Parameters.Item("@NovoProjeto").Value = NovoProjeto
            Comando.Parameters.Item("@EditarProjeto").Value = EditarProjeto
            Comando.Parameters.Item("@ExcluirProjeto").Value = ExcluirProjeto
            Comando.Parameters.Item("@ImportarProjeto").Value = ImportarProjeto
            Comando.Parameters.Item("@ExportarProjeto").Value = ExportarProjeto
            Comando.Parameters.Item("@SalvarProjeto").Value = SalvarProjeto
            Comando.Parameters.Item("@SalvarComoProjeto").Value = SalvarComoProjeto
            Comando.Parameters.Item("@EditarProjetoPadrao").Value = EditarProjetoPadrao
            Comando.Parameters.Item("@NovoUsuario").Value = NovoUsuario
            Comando.Parameters.Item("@EditarUsuario").Value = EditarUsuario
            Comando.Parameters.Item("@ExcluirUsuario").Value = ExcluirUsuario
            Comando.Parameters.Item("@EditarComunicacao").Value = EditarComunicacao
            Comando.Parameters.Item("@AjusteRelogio").Value = AjusteRelogio
            Comando.Parameters.Item("@EntrarModoConfig").Value = EntrarModoConfig
            Comando.Parameters.Item("@EditarConfigVisuaisPontos").Value = EditarConfigVisuaisPontos
            Comando.Parameters.Item("@ApagarEEProm").Value = ApagarEEProm
            Comando.Parameters.Item("@ObterDados").Value = ObterDados
            Comando.Parameters.Item("@EnviarDados").Value = EnviarDados
            Comando.Parameters.Item("@ValorPadrao").Value = ValorPadrao
            Comando.Parameters.Item("@EditarFormacao").Value = EditarFormacao
            Comando.Parameters.Item("@EditarConfigGeral").Value = EditarConfigGeral
            Comando.Parameters.Item("@EditarAlarmeAlimentacao").Value = EditarAlarmeAlimentacao
            Comando.Parameters.Item("@EditarProtocolo").Value = EditarProtocolo
            Comando.Parameters.Item("@EditarConfigPontos").Value = EditarconfigPontos
            ' Open sits outside the inner Try, so a failed open goes straight to the outer Catch.
            ' Once the connection is open, the Finally closes it whether the update succeeds or
            ' throws.
            Conexao.Open()
            Try
                Comando.ExecuteNonQuery()
            Finally
                Conexao.Close()
            End Try
            ' Reached only after ExecuteNonQuery returned without an exception.
            Return True
        Catch ex As Exception

            ' The dialog shows vetTextosIdioma(55) followed by the short exception message, while
            ' the log line gets a timestamp, the same prefix and the full ex.ToString text with
            ' its stack trace.
            MsgBox(vetTextosIdioma(55) & " " & ex.Message, MsgBoxStyle.Critical, strNomeSoftware)


            ' Appends to error.log using UTF-16 (UnicodeEncoding). An exception while opening or
            ' writing the log is not caught, so it reaches the caller instead of the False return
            ' below.
            Dim sw As New System.IO.StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
            sw.WriteLine(Now() & "  -  " & vetTextosIdioma(55) & " " & ex.ToString)
            sw.Close()


            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds a new Usuarios row from all 28 fields and returns True once the insert has run.
    ''' Anything the database rejects raises an exception, which is shown and logged with prefix
    ''' vetTextosIdioma(31) and turned into False. The object itself is not changed.
    ''' </summary>
    Public Function fcInserirUsuario() As Boolean
        Try

            Dim Conexao As New System.Data.OleDb.OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
            Dim Comando As New System.Data.OleDb.OleDbCommand

            Comando.Connection = Conexao
            Comando.CommandType = CommandType.Text
            ' The column list, the VALUES list and the Add calls below all follow the same order.
            ' That order matters because OleDb fills the placeholders positionally.
            Comando.CommandText = "Insert into Usuarios (Login,Nome,Senha,Categoria,NovoProjeto,EditarProjeto," & _
            "ExcluirProjeto,ImportarProjeto,ExportarProjeto,SalvarProjeto,SalvarComoProjeto,EditarProjetoPadrao," & _
            "NovoUsuario,EditarUsuario,ExcluirUsuario,EditarComunicacao,AjusteRelogio,EntrarModoConfig," & _
            "EditarConfigVisuaisPontos,ApagarEEProm,ObterDados,EnviarDados,ValorPadrao,EditarFormacao,EditarConfigGeral," & _
            "EditarAlarmeAlimentacao,EditarProtocolo,EditarConfigPontos) " & _
            "Values(@Login,@Nome,@Senha,@Categoria,@NovoProjeto,@EditarProjeto," & _
            "@ExcluirProjeto,@ImportarProjeto,@ExportarProjeto,@SalvarProjeto,@SalvarComoProjeto,@EditarProjetoPadrao," & _
            "@NovoUsuario,@EditarUsuario,@ExcluirUsuario,@EditarComunicacao,@AjusteRelogio,@EntrarModoConfig," & _
            "@EditarConfigVisuaisPontos,@ApagarEEProm,@ObterDados,@EnviarDados,@ValorPadrao,@EditarFormacao,@EditarConfigGeral," & _
            "@EditarAlarmeAlimentacao,@EditarProtocolo,@EditarConfigPontos)"

            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Login", OleDb.OleDbType.Char, 20))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Nome", OleDb.OleDbType.Char, 50))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Senha", OleDb.OleDbType.Char, 8))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Categoria", OleDb.OleDbType.Char, 20))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@NovoProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ExcluirProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ImportarProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ExportarProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@SalvarProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@SalvarComoProjeto", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarProjetoPadrao", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@NovoUsuario", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarUsuario", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ExcluirUsuario", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarComunicacao", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@AjusteRelogio", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EntrarModoConfig", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarConfigVisuaisPontos", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ApagarEEProm", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ObterDados", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EnviarDados", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ValorPadrao", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarFormacao", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarConfigGeral", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarAlarmeAlimentacao", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarProtocolo", OleDb.OleDbType.Integer))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EditarConfigPontos", OleDb.OleDbType.Integer))

            Comando.Parameters.Item("@Login").Value = LoginUsuario
            Comando.Parameters.Item("@Nome").Value = NomeUsuario
            Comando.Parameters.Item("@Senha").Value = SenhaUsuario
            Comando.Parameters.Item("@Categoria").Value = CategoriaUsuario
            Comando.Parameters.Item("@NovoProjeto").Value = NovoProjeto
            Comando.Parameters.Item("@EditarProjeto").Value = EditarProjeto
            Comando.Parameters.Item("@ExcluirProjeto").Value = ExcluirProjeto
            Comando.Parameters.Item("@ImportarProjeto").Value = ImportarProjeto
            Comando.Parameters.Item("@ExportarProjeto").Value = ExportarProjeto
            Comando.Parameters.Item("@SalvarProjeto").Value = SalvarProjeto
            Comando.Parameters.Item("@SalvarComoProjeto").Value = SalvarComoProjeto
            Comando.Parameters.Item("@EditarProjetoPadrao").Value = EditarProjetoPadrao
            Comando.Parameters.Item("@NovoUsuario").Value = NovoUsuario
            Comando.Parameters.Item("@EditarUsuario").Value = EditarUsuario
            Comando.Parameters.Item("@ExcluirUsuario").Value = ExcluirUsuario
            Comando.Parameters.Item("@EditarComunicacao").Value = EditarComunicacao
            Comando.Parameters.Item("@AjusteRelogio").Value = AjusteRelogio
            Comando.Parameters.Item("@EntrarModoConfig").Value = EntrarModoConfig
            Comando.Parameters.Item("@EditarConfigVisuaisPontos").Value = EditarConfigVisuaisPontos
            Comando.Parameters.Item("@ApagarEEProm").Value = ApagarEEProm
            Comando.Parameters.Item("@ObterDados").Value = ObterDados
            Comando.Parameters.Item("@EnviarDados").Value = EnviarDados
            Comando.Parameters.Item("@ValorPadrao").Value = ValorPadrao
            Comando.Parameters.Item("@EditarFormacao").Value = EditarFormacao
            Comando.Parameters.Item("@EditarConfigGeral").Value = EditarConfigGeral
            Comando.Parameters.Item("@EditarAlarmeAlimentacao").Value = EditarAlarmeAlimentacao
            Comando.Parameters.Item("@EditarProtocolo").Value = EditarProtocolo
            Comando.Parameters.Item("@EditarConfigPontos").Value = EditarconfigPontos

            ' Uses the same open-outside, close-in-Finally pattern as the update, so the
            ' connection is released even when the insert throws.
            Conexao.Open()
            Try
                Comando.ExecuteNonQuery()
            Finally
                Conexao.Close()
            End Try
            ' Assigning to the function name sets the return value without leaving the function;
            ' execution continues to End Function.
            fcInserirUsuario = True
        Catch ex As Exception
            MsgBox(vetTextosIdioma(31) & " " & ex.Message, MsgBoxStyle.Critical, strNomeSoftware)

            Dim sw As New System.IO.StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
            sw.WriteLine(Now() & "  -  " & vetTextosIdioma(31) & " " & ex.ToString)
            sw.Close()

            fcInserirUsuario = False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the Usuarios rows whose Login equals LoginUsuario, and only the login field is used.
    ''' True means the command ran, not that a row existed: deleting an unknown login also returns
    ''' True.
    ''' </summary>
    Public Function fcExcluirUsuario() As Boolean
        Try
            Dim Conexao As New System.Data.OleDb.OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
            Dim Comando As New System.Data.OleDb.OleDbCommand

            Comando.Connection = Conexao
            Comando.CommandType = CommandType.Text
            ' The single placeholder takes its value from the single parameter, so positional
            ' binding cannot mix anything up here.
            Comando.CommandText = "DELETE FROM Usuarios WHERE Login=@Login"

            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Login", OleDb.OleDbType.Char, 20))

            Comando.Parameters.Item("@Login").Value = LoginUsuario

            Conexao.Open()
            Try
                Comando.ExecuteNonQuery()
            Finally
                Conexao.Close()
            End Try
            fcExcluirUsuario = True
        Catch ex As Exception
            MsgBox(vetTextosIdioma(54) & " " & ex.Message, MsgBoxStyle.Critical, strNomeSoftware)

            Dim sw As New System.IO.StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
            sw.WriteLine(Now() & "  -  " & vetTextosIdioma(54) & " " & ex.ToString)
            sw.Close()


            fcExcluirUsuario = False
        End Try
    End Function

    ''' <summary>
    ''' Loads a user by login and password. LoginUsuario and SenhaUsuario must be set before the
    ''' call. On a match, every other field is overwritten from the row and True is returned. With
    ''' no match it returns False silently and leaves the fields untouched. A database error or a
    ''' null column shows a message, writes a log entry and returns False.
    ''' </summary>
    Public Function fcObterUsuario() As Boolean
        Try
            Dim Conexao As New System.Data.OleDb.OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
            Dim Comando As New System.Data.OleDb.OleDbCommand
            Dim Resultados As New System.Data.DataSet
            Dim Adaptador As New System.Data.OleDb.OleDbDataAdapter
            Dim Linha As System.Data.DataRow

            Comando.Connection = Conexao
            Comando.CommandType = CommandType.Text

            Comando.CommandText = "select Login,Nome,Senha,Categoria,NovoProjeto,EditarProjeto," & _
            "ExcluirProjeto,ImportarProjeto,ExportarProjeto,SalvarProjeto,SalvarComoProjeto,EditarProjetoPadrao," & _
            "NovoUsuario,EditarUsuario,ExcluirUsuario,EditarComunicacao,AjusteRelogio,EntrarModoConfig," & _
            "EditarConfigVisuaisPontos,ApagarEEProm,ObterDados,EnviarDados,ValorPadrao,EditarFormacao,EditarConfigGeral," & _
            "EditarAlarmeAlimentacao,EditarProtocolo,EditarConfigPontos " & _
            "from Usuarios where Login=@usuario AND Senha = @senha"

            ' Added as @usuario then @senha, in the same order as Login=@usuario AND Senha=@senha,
            ' since binding is positional.
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@usuario", OleDb.OleDbType.Char, 20))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@senha", OleDb.OleDbType.Char, 8))

            Comando.Parameters.Item("@usuario").Value = LoginUsuario
            Comando.Parameters.Item("@senha").Value = SenhaUsuario

            ' This open, ExecuteNonQuery and close run the select once and discard its result. The
            ' rows used below come only from the Fill call.
            Conexao.Open()
            Try
                Comando.ExecuteNonQuery()
            Finally
                Conexao.Close()
            End Try

            ' Fill opens the closed connection itself, reads every matching row into a table named
            ' Usuario, and closes the connection again.
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(Resultados, "Usuario")

            ' If nothing matched, Rows(0) throws and the inner Catch returns False with no dialog
            ' or log entry. For example, a known login with a wrong password gives 0 rows and a
            ' quiet False, while a missing database file reaches the outer Catch and shows a
            ' message.
            Try
                Linha = Resultados.Tables("Usuario").Rows(0)
            Catch ex As Exception
                Return False
            End Try

            ' Only the first row is used if several match. CStr and CInt throw on a DBNull value;
            ' that lands in the outer Catch, so the method returns False after the fields read
            ' before the null one have already been overwritten.
            Me.NomeUsuario = CStr(Linha.Item("Nome"))
            Me.CategoriaUsuario = CStr(Linha.Item("Categoria"))
            Me.NovoProjeto = CInt(Linha.Item("NovoProjeto"))
            Me.EditarProjeto = CInt(Linha.Item("EditarProjeto"))
            Me.ExcluirProjeto = CInt(Linha.Item("ExcluirProjeto"))
            Me.ImportarProjeto = CInt(Linha.Item("ImportarProjeto"))
            Me.ExportarProjeto = CInt(Linha.Item("ExportarProjeto"))
            Me.SalvarProjeto = CInt(Linha.Item("SalvarProjeto"))
            Me.SalvarComoProjeto = CInt(Linha.Item("SalvarComoProjeto"))
            Me.EditarProjetoPadrao = CInt(Linha.Item("EditarProjetoPadrao"))
            Me.NovoUsuario = CInt(Linha.Item("NovoUsuario"))
            Me.EditarUsuario = CInt(Linha.Item("EditarUsuario"))
            Me.ExcluirUsuario = CInt(Linha.Item("ExcluirUsuario"))
            Me.EditarComunicacao = CInt(Linha.Item("EditarComunicacao"))
            Me.AjusteRelogio = CInt(Linha.Item("AjusteRelogio"))
            Me.EntrarModoConfig = CInt(Linha.Item("EntrarModoConfig"))
            Me.EditarConfigVisuaisPontos = CInt(Linha.Item("EditarConfigVisuaisPontos"))
            Me.ApagarEEProm = CInt(Linha.Item("ApagarEEProm"))
            Me.ObterDados = CInt(Linha.Item("ObterDados"))
            Me.EnviarDados = CInt(Linha.Item("EnviarDados"))
            Me.ValorPadrao = CInt(Linha.Item("ValorPadrao"))
            Me.EditarFormacao = CInt(Linha.Item("EditarFormacao"))
            Me.EditarConfigGeral = CInt(Linha.Item("EditarConfigGeral"))

            Me.EditarAlarmeAlimentacao = CInt(Linha.Item("EditarAlarmeAlimentacao"))
            Me.EditarProtocolo = CInt(Linha.Item("EditarProtocolo"))
            ' DataRow looks up columns by name and falls back to a case-insensitive match, so this
            ' spelling finds the EditarConfigPontos column named in the select.
            Me.EditarconfigPontos = CInt(Linha.Item("EditarconfigPontos"))

            fcObterUsuario = True

        Catch ex As Exception
            MsgBox(vetTextosIdioma(32) & " " & ex.Message, MsgBoxStyle.Critical, strNomeSoftware)

            Dim sw As New System.IO.StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
            sw.WriteLine(Now() & "  -  " & vetTextosIdioma(32) & " " & ex.ToString)
            sw.Close()

            fcObterUsuario = False
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of Usuarios, ordered by login, under the table name Usuario. The dataset
    ''' is returned even after an error, empty.
    ''' </summary>
    Public Shared Function fcObterUsuarios() As System.Data.DataSet
        ' Created before the Try so the Return below can hand it back from both the success path
        ' and the error path.
        Dim Resultados As New System.Data.DataSet
        Try
            Dim Conexao As New System.Data.OleDb.OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
            Dim Comando As New System.Data.OleDb.OleDbCommand
            Dim Adaptador As New System.Data.OleDb.OleDbDataAdapter

            Comando.Connection = Conexao
            Comando.CommandType = CommandType.Text
            ' select * copies every column of Usuarios into the table. A column added to the
            ' database appears here with no code change, unlike the fixed column lists of the
            ' other methods.
            Comando.CommandText = "select * from Usuarios order by Login"

            Adaptador.SelectCommand = Comando
            ' No Open call is needed: Fill opens and closes the connection itself.
            Adaptador.Fill(Resultados, "Usuario")
        Catch ex As Exception
            MsgBox(vetTextosIdioma(32) & " " & ex.Message, MsgBoxStyle.Critical, strNomeSoftware)

            Dim sw As New System.IO.StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
            sw.WriteLine(Now() & "  -  " & vetTextosIdioma(32) & " " & ex.ToString)
            sw.Close()
        End Try
        Return Resultados
    End Function

    ''' <summary>
    ''' Reads ControleSenha from the Info row whose Software column equals the fixed text below and
    ''' returns it as a Boolean. If no row matches, ExecuteScalar yields Nothing and CBool turns
    ''' that into False. Any exception, including a null value that CBool cannot convert, is shown
    ''' and logged and returns True.
    ''' </summary>
    Public Shared Function fcGetControleSenha() As Boolean
        Dim l_boolRetorno As Boolean

        Try
            Dim Conexao As System.Data.OleDb.OleDbConnection
            Dim Comando As System.Data.OleDb.OleDbCommand

            ' This start value is overwritten by the CBool result on success. The error path never
            ' uses it and returns True directly.
            l_boolRetorno = True

            Conexao = New Data.OleDb.OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
            Comando = New Data.OleDb.OleDbCommand
            Comando.Connection = Conexao
            Comando.CommandType = CommandType.Text
            Comando.CommandText = "SELECT ControleSenha FROM Info WHERE Software=@Software"

            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Software", OleDb.OleDbType.Char, 50))
            ' Fixed key text that selects this program's row in Info. fcSetControleSenha uses the
            ' same text, and both methods only work if it matches the stored value exactly.
            Comando.Parameters.Item("@Software").Value = "e.Tool ME3011 config"

            Conexao.Open()
            Try
                ' ExecuteScalar returns the first column of the first row, so extra matching rows
                ' are ignored.
                l_boolRetorno = CBool(Comando.ExecuteScalar())
            Finally
                Conexao.Close()
            End Try

            Return l_boolRetorno

        Catch ex As Exception
            MsgBox(vetTextosIdioma(31) & " " & ex.Message, MsgBoxStyle.Critical, strNomeSoftware)

            Dim sw As New System.IO.StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
            sw.WriteLine(Now() & "  -  " & vetTextosIdioma(31) & " " & ex.ToString)
            sw.Close()

            Return True
        End Try
    End Function

    ''' <summary>
    ''' Writes i_boolEnable into ControleSenha for the same Info row. The method returns nothing, so
    ''' a caller cannot tell a failure from success, and if no row matches the key the update
    ''' changes nothing without any message.
    ''' </summary>
    Public Shared Sub fcSetControleSenha(ByVal i_boolEnable As Boolean)
        Try
            Dim Conexao As System.Data.OleDb.OleDbConnection
            Dim Comando As System.Data.OleDb.OleDbCommand
            Dim stringConexao As String

            stringConexao = "Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb"

            Conexao = New Data.OleDb.OleDbConnection(stringConexao)
            Comando = Conexao.CreateCommand

            Comando.CommandText = "UPDATE INFO SET ControleSenha=@ControleSenha WHERE Software=@Software"

            ' Added as ControleSenha then Software, matching the SET placeholder before the WHERE
            ' placeholder, because binding is positional.
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ControleSenha", OleDb.OleDbType.Boolean))
            Comando.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Software", OleDb.OleDbType.Char, 50))

            Comando.Parameters.Item("@ControleSenha").Value = i_boolEnable
            Comando.Parameters.Item("@Software").Value = "e.Tool ME3011 config"

            Conexao.Open()
            Try
                Comando.ExecuteNonQuery()
            Finally
                Conexao.Close()
            End Try

        Catch ex As Exception

            ' The dialog uses prefix vetTextosIdioma(55), while the log line below uses
            ' vetTextosIdioma(31). An exception raised while writing the log is not caught and
            ' reaches the caller.
            MsgBox(vetTextosIdioma(55) & " " & ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim sw As New System.IO.StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
            sw.WriteLine(Now() & "  -  " & vetTextosIdioma(31) & " " & ex.ToString)
            sw.Close()

        End Try
    End Sub
End Class
