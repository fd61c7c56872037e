''' <summary>
''' Holds one row of the Ponto table and reads and writes that row in the Jet database file
''' DBHMBMEC.mdb in g_DataFilesFolder. A row is identified by the three-part key NomeProjeto,
''' IDAnunciador and NumPonto; every other field is data stored under that key. Each C.R.U.D method
''' opens its own connection, binds the current property values as command parameters, runs one
''' statement and returns True, or shows a message, appends to error.log and returns False. To edit
''' an existing point, set the key first (the three-argument constructor does this), call
''' fcObterPonto to load the rest, change properties, then call fcAtualizarPonto.
''' </summary>
Public Class Ponto
    Dim strNomeProjeto As String
    Dim intIDAnunciador As String
    Dim intNumPonto As Integer
    Dim intModoISA As Integer
    Dim intAtividade As Integer
    Dim intSireneInterna As Integer
    Dim dblFiltro As Double
    Dim intPrescaler As Integer
    Dim intTon As Integer
    Dim intToff As Integer
    Dim intRCX4 As Integer
    Dim intRCX5 As Integer
    Dim intRCX6 As Integer
    Dim intE1 As Integer
    Dim intE2 As Integer
    Dim intE3 As Integer
    Dim intE4 As Integer
    Dim intE5 As Integer
    Dim intE6 As Integer
    Dim intE7 As Integer
    Dim intE8 As Integer
    Dim intE9 As Integer
    Dim intEntradaFisica As Integer
    Dim strTag As String
    Dim strDescricao As String
    Dim intCor As Integer

    'Construtores
    Public Sub New(ByVal NomeProjeto As String, _
                   ByVal IDAnunciador As Integer, _
                   ByVal NumPonto As Integer, _
                   ByVal ModoISA As Integer, _
                   ByVal Atividade As Integer, _
                   ByVal SireneInterna As Integer, _
                   ByVal Filtro As Double, _
                   ByVal Prescaler As Integer, _
                   ByVal Ton As Integer, _
                   ByVal Toff As Integer, _
                   ByVal RCX4 As Integer, _
                   ByVal RCX5 As Integer, _
                   ByVal RCX6 As Integer, _
                   ByVal E1 As Integer, _
                   ByVal E2 As Integer, _
                   ByVal E3 As Integer, _
                   ByVal E4 As Integer, _
                   ByVal E5 As Integer, _
                   ByVal E6 As Integer, _
                   ByVal E7 As Integer, _
                   ByVal E8 As Integer, _
                   ByVal E9 As Integer, _
                   ByVal EntradaFisica As Integer, _
                   ByVal Tag As String, _
                   ByVal Descricao As String, _
                   ByVal Cor As Integer)

        ' Each value is assigned through its property rather than straight to the backing field,
        ' so a setter that gains logic later also applies to constructed objects.
        Me.NomeProjeto = NomeProjeto
        Me.IDAnunciador = IDAnunciador
        Me.NumPonto = NumPonto
        Me.ModoISA = ModoISA
        Me.Atividade = Atividade
        Me.SireneInterna = SireneInterna
        Me.Filtro = Filtro
        Me.Prescaler = Prescaler
        Me.Ton = Ton
        Me.Toff = Toff
        Me.RCX4 = RCX4
        Me.RCX5 = RCX5
        Me.RCX6 = RCX6
        Me.E1 = E1
        Me.E2 = E2
        Me.E3 = E3
        Me.E4 = E4
        Me.E5 = E5
        Me.E6 = E6
        Me.E7 = E7
        Me.E8 = E8
        Me.E9 = E9
        Me.EntradaFisica = EntradaFisica
        Me.Tag = Tag
        Me.Descricao = Descricao
        Me.Cor = Cor

    End Sub

    'Construtor com a chave do ponto: NomeProjeto, IDAnunciador, NumPonto
    Public Sub New(ByVal NomeProjeto As String, _
                   ByVal IDAnunciador As Integer, _
                   ByVal NumPonto As Integer)

        ' Only the key is filled here, so the other numeric fields stay 0 and Tag and Descricao
        ' stay Nothing. Use this object for fcObterPonto or fcExcluirPonto, which read only the
        ' key; fcInserirPonto on it fails at Tag.Length.
        Me.NomeProjeto = NomeProjeto
        Me.IDAnunciador = IDAnunciador
        Me.NumPonto = NumPonto

    End Sub

    ''' <summary>
    ''' Leaves every field at its default (0 or Nothing), so the key properties must be set before
    ''' any database method is called.
    ''' </summary>
    Public Sub New()
    End Sub

    'Propriedades para envio dos parametros de atualização do BD
    Public Property NomeProjeto() As String
        Get
            Return Me.strNomeProjeto
        End Get
        Set(ByVal Value As String)
            Me.strNomeProjeto = Value
        End Set
    End Property
    Public Property IDAnunciador() As Integer
        Get
            Return Me.intIDAnunciador
        End Get
        Set(ByVal Value As Integer)
            Me.intIDAnunciador = Value
        End Set
    End Property
    Public Property NumPonto() As Integer
        Get
            Return Me.intNumPonto
        End Get
        Set(ByVal Value As Integer)
            Me.intNumPonto = Value
        End Set
    End Property
    Public Property ModoISA() As Integer
        Get
            Return Me.intModoISA
        End Get
        Set(ByVal Value As Integer)
            Me.intModoISA = Value
        End Set
    End Property
    Public Property Atividade() As Integer
        Get
            Return Me.intAtividade
        End Get
        Set(ByVal Value As Integer)
            Me.intAtividade = Value
        End Set
    End Property
    Public Property SireneInterna() As Integer
        Get
            Return Me.intSireneInterna
        End Get
        Set(ByVal Value As Integer)
            Me.intSireneInterna = Value
        End Set
    End Property
    Public Property Filtro() As Double
        Get
            Return Me.dblFiltro
        End Get
        Set(ByVal Value As Double)
            Me.dblFiltro = Value
        End Set
    End Property
    Public Property Prescaler() As Integer
        Get
            Return Me.intPrescaler
        End Get
        Set(ByVal Value As Integer)
            Me.intPrescaler = Value
        End Set
    End Property
    Public Property Ton() As Integer
        Get
            Return Me.intTon
        End Get
        Set(ByVal Value As Integer)
            Me.intTon = Value
        End Set
    End Property
    Public Property Toff() As Integer
        Get
            Return Me.intToff
        End Get
        Set(ByVal Value As Integer)
            Me.intToff = Value
        End Set
    End Property
    Public Property RCX4() As Integer
        Get
            Return Me.intRCX4
        End Get
        Set(ByVal Value As Integer)
            Me.intRCX4 = Value
        End Set
    End Property
    Public Property RCX5() As Integer
        Get
            Return Me.intRCX5
        End Get
        Set(ByVal Value As Integer)
            Me.intRCX5 = Value
        End Set
    End Property
    Public Property RCX6() As Integer
        Get
            Return Me.intRCX6
        End Get
        Set(ByVal Value As Integer)
            Me.intRCX6 = Value
        End Set
    End Property
    Public Property E1() As Integer
        Get
            Return Me.intE1
        End Get
        Set(ByVal Value As Integer)
            Me.intE1 = Value
        End Set
    End Property
    Public Property E2() As Integer
        Get
            Return Me.intE2
        End Get
        Set(ByVal Value As Integer)
            Me.intE2 = Value
        End Set
    End Property
    Public Property E3() As Integer
        Get
            Return Me.intE3
        End Get
        Set(ByVal Value As Integer)
            Me.intE3 = Value
        End Set
    End Property
    Public Property E4() As Integer
        Get
            Return Me.intE4
        End Get
        Set(ByVal Value As Integer)
            Me.intE4 = Value
        End Set
    End Property
    Public Property E5() As Integer
        Get
            Return Me.intE5
        End Get
        Set(ByVal Value As Integer)
            Me.intE5 = Value
        End Set
    End Property
    Public Property E6() As Integer
        Get
            Return Me.intE6
        End Get
        Set(ByVal Value As Integer)
            Me.intE6 = Value
        End Set
    End Property
    Public Property E7() As Integer
        Get
            Return Me.intE7
        End Get
        Set(ByVal Value As Integer)
            Me.intE7 = Value
        End Set
    End Property
    Public Property E8() As Integer
        Get
            Return Me.intE8
        End Get
        Set(ByVal Value As Integer)
            Me.intE8 = Value
        End Set
    End Property
    Public Property E9() As Integer
        Get
            Return Me.intE9
        End Get
        Set(ByVal Value As Integer)
            Me.intE9 = Value
        End Set
    End Property
    Public Property EntradaFisica() As Integer
        Get
            Return Me.intEntradaFisica
        End Get
        Set(ByVal Value As Integer)
            Me.intEntradaFisica = Value
        End Set
    End Property
    Public Property Tag() As String
        Get
            Return Me.strTag
        End Get
        Set(ByVal Value As String)
            Me.strTag = Value
        End Set
    End Property
    Public Property Descricao() As String
        Get
            Return Me.strDescricao
        End Get
        Set(ByVal Value As String)
            Me.strDescricao = Value
        End Set
    End Property
    Public Property Cor() As Integer
        Get
            Return Me.intCor
        End Get
        Set(ByVal Value As Integer)
            Me.intCor = Value
        End Set
    End Property

#Region "C.R.U.D"

#Region "CREATE"
    ''' <summary>
    ''' Adds a new Ponto row built from all 26 properties. The code does not first check whether the
    ''' key already exists. The insert either succeeds or throws, and a throw ends in the Catch with
    ''' False.
    ''' </summary>
    Public Function fcInserirPonto() As Boolean

        Try

            '**************************** INSERT PONTO *******************************************
            Dim strQueryInsertPonto As String
            Dim conOleDb As OleDb.OleDbConnection
            ' Each C.R.U.D method builds this same connection string to the .mdb file in
            ' g_DataFilesFolder. A change to the file name, provider or password has to be made in
            ' all four methods.
            Dim strConexaoOleDb As String = "Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source=" + g_DataFilesFolder + "\DBHMBMEC.mdb"
            Dim cmdInsertPonto As OleDb.OleDbCommand

            conOleDb = New OleDb.OleDbConnection(strConexaoOleDb)
            cmdInsertPonto = New OleDb.OleDbCommand
            cmdInsertPonto.Connection = conOleDb
            cmdInsertPonto.CommandType = CommandType.Text
            ' OleDb with the Jet provider binds parameters by position, not by the @names in the
            ' SQL. The Parameters.Add calls below therefore have to stay in exactly the order of
            ' this Values list.
            strQueryInsertPonto = "Insert into Ponto (NomeProjeto,IDAnunciador,NumPonto,ModoISA,Atividade,SireneInterna,Filtro,Prescaler,Ton,Toff,RCX4,RCX5,RCX6,E1,E2,E3,E4,E5,E6,E7,E8,E9,EntradaFisica,Tag,Descricao,Cor) Values(@NomeProjeto,@IDAnunciador,@NumPonto,@ModoISA,@Atividade,@SireneInterna,@Filtro,@Prescaler,@Ton,@Toff,@RCX4,@RCX5,@RCX6,@E1,@E2,@E3,@E4,@E5,@E6,@E7,@E8,@E9,@EntradaFisica,@Tag,@Descricao,@Cor)"
            cmdInsertPonto.CommandText = strQueryInsertPonto

            ' Text parameters are declared as Char with a size (50 for NomeProjeto and Tag, 255
            ' for Descricao). Numeric ones are Integer, except Filtro, which is Double to match
            ' the property type.
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@NomeProjeto", OleDb.OleDbType.Char, 50))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@IDAnunciador", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@NumPonto", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@ModoISA", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@Atividade", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@SireneInterna", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@Filtro", OleDb.OleDbType.Double))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@Prescaler", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@Ton", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@Toff", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@RCX4", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@RCX5", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@RCX6", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@E1", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@E2", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@E3", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@E4", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@E5", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@E6", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@E7", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@E8", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@E9", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@EntradaFisica", OleDb.OleDbType.Integer))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@Tag", OleDb.OleDbType.Char, 50))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@Descricao", OleDb.OleDbType.Char, 255))
            cmdInsertPonto.Parameters.Add(New OleDb.OleDbParameter("@Cor", OleDb.OleDbType.Integer))

            ' The key fields are read without Me, but they resolve to the same instance properties
            ' as the Me.-qualified fields that follow.
            cmdInsertPonto.Parameters("@NomeProjeto").Value = NomeProjeto
            cmdInsertPonto.Parameters("@IDAnunciador").Value = IDAnunciador
            cmdInsertPonto.Parameters("@NumPonto").Value = NumPonto
            cmdInsertPonto.Parameters("@ModoISA").Value = Me.ModoISA
            cmdInsertPonto.Parameters("@Atividade").Value = Me.Atividade
            cmdInsertPonto.Parameters("@SireneInterna").Value = Me.SireneInterna
            cmdInsertPonto.Parameters("@Filtro").Value = Me.Filtro
            cmdInsertPonto.Parameters("@Prescaler").Value = Me.Prescaler
            cmdInsertPonto.Parameters("@Ton").Value = Me.Ton
            cmdInsertPonto.Parameters("@Toff").Value = Me.Toff
            cmdInsertPonto.Parameters("@RCX4").Value = Me.RCX4
            cmdInsertPonto.Parameters("@RCX5").Value = Me.RCX5
            cmdInsertPonto.Parameters("@RCX6").Value = Me.RCX6
            cmdInsertPonto.Parameters("@E1").Value = Me.E1
            cmdInsertPonto.Parameters("@E2").Value = Me.E2
            cmdInsertPonto.Parameters("@E3").Value = Me.E3
            cmdInsertPonto.Parameters("@E4").Value = Me.E4
            cmdInsertPonto.Parameters("@E5").Value = Me.E5
            cmdInsertPonto.Parameters("@E6").Value = Me.E6
            cmdInsertPonto.Parameters("@E7").Value = Me.E7
            cmdInsertPonto.Parameters("@E8").Value = Me.E8
            cmdInsertPonto.Parameters("@E9").Value = Me.E9
            cmdInsertPonto.Parameters("@EntradaFisica").Value = Me.EntradaFisica
            ' An empty Tag is replaced by a single space, and this is written back into the
            ' property, so the object's Tag is " " after the call. A Tag of Nothing throws at
            ' .Length, ending in the Catch and returning False.
            If Tag.Length = 0 Then Tag = " "
            cmdInsertPonto.Parameters("@Tag").Value = Me.Tag
            ' Descricao gets the same empty-to-space substitution as Tag, which also changes the
            ' object. fcAtualizarPonto does not do this, so an update can still store an empty
            ' string.
            If Descricao.Length = 0 Then Descricao = " "
            cmdInsertPonto.Parameters("@Descricao").Value = Me.Descricao
            cmdInsertPonto.Parameters("@Cor").Value = Me.Cor

            ' The Using block disposes the connection even when ExecuteNonQuery throws. The
            ' exception still reaches the outer Catch, and the connection does not stay open.
            Using conOleDb
                conOleDb.Open()
                cmdInsertPonto.ExecuteNonQuery()
                conOleDb.Close()
            End Using
            ' True means only that the insert executed without an exception. The number of
            ' affected rows is not checked.
            Return True
            '****************************************************************************************
        Catch ex As Exception
            ' Every method in this class reports failure the same way: a critical MsgBox with a
            ' text from vetTextosIdioma (entry 31 here), a space (Chr(32)) and the exception
            ' message. Then the full ex.ToString is logged.
            MsgBox(vetTextosIdioma(31) + Chr(32) + ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            ' The second argument True opens error.log for appending, so earlier entries are kept.
            ' UnicodeEncoding writes the file as UTF-16. If the log itself cannot be opened, that
            ' exception is raised from inside the Catch and leaves the method.
            Dim writer As New System.IO.StreamWriter((g_DataFilesFolder + "\error.log"), True, New System.Text.UnicodeEncoding)
            writer.WriteLine(Now & "  -  " & vetTextosIdioma(31) + Chr(32) + ex.ToString)
            writer.Close()
            Return False
        End Try


    End Function


#End Region

#Region "DELETE"
    ''' <summary>
    ''' Deletes every row whose three key columns equal the current NomeProjeto, IDAnunciador and
    ''' NumPonto. Only the key properties need to be set, as the three-argument constructor does.
    ''' </summary>
    Public Function fcExcluirPonto() As Boolean

        Try
            Dim strQueryExcluirPonto As String
            Dim conOleDb As New OleDb.OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source=" + g_DataFilesFolder + "\DBHMBMEC.mdb")
            Dim cmdExcluirPonto As New OleDb.OleDbCommand

            cmdExcluirPonto.Connection = conOleDb
            cmdExcluirPonto.CommandType = CommandType.Text
            ' The WHERE clause uses all three key columns. Positional binding means the three
            ' parameters below must be added in this same order: NomeProjeto, IDAnunciador,
            ' NumPonto.
            strQueryExcluirPonto = "DELETE FROM Ponto WHERE NomeProjeto = @NomeProjeto AND IDAnunciador = @IDAnunciador AND NumPonto = @NumPonto"
            cmdExcluirPonto.CommandText = strQueryExcluirPonto
            cmdExcluirPonto.Parameters.Add(New OleDb.OleDbParameter("@NomeProjeto", OleDb.OleDbType.Char, 50))
            cmdExcluirPonto.Parameters.Add(New OleDb.OleDbParameter("@IDAnunciador", OleDb.OleDbType.Integer))
            cmdExcluirPonto.Parameters.Add(New OleDb.OleDbParameter("@NumPonto", OleDb.OleDbType.Integer))
            cmdExcluirPonto.Parameters("@NomeProjeto").Value = NomeProjeto
            cmdExcluirPonto.Parameters("@IDAnunciador").Value = IDAnunciador
            cmdExcluirPonto.Parameters("@NumPonto").Value = NumPonto

            Using conOleDb
                conOleDb.Open()
                cmdExcluirPonto.ExecuteNonQuery()
                conOleDb.Close()
            End Using

            ' The affected-row count from ExecuteNonQuery is ignored, so the method also returns
            ' True when no row matched the key and nothing was deleted.
            Return True

        Catch ex As Exception
            ' Failure handling matches fcInserirPonto, using text entry 54 of vetTextosIdioma for
            ' both the message box and the log line.
            MsgBox(vetTextosIdioma(54) + Chr(32) + ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim writer As New System.IO.StreamWriter((g_DataFilesFolder + "\error.log"), True, New System.Text.UnicodeEncoding)
            writer.WriteLine(Now & "  -  " & vetTextosIdioma(54) + Chr(32) + ex.ToString)
            writer.Close()
            Return False
        End Try

    End Function

#End Region

#Region "READ"
    'fcObterPonto: Metodo que percorrer toda a tabela ponto filtrando pelo 'NomeProjeto','IDAnunciador' y 'NumPonto'
    Public Function fcObterPonto() As Boolean

        Try
            Dim drLinha As DataRow
            Dim strQuerySelect As String
            ' The data adapter reuses cmdComando as its SelectCommand. The same parameterised
            ' query and bound key values therefore feed the Fill that loads the row.
            Dim GrupoOleDb As New OleDb.OleDbDataAdapter
            Dim cmdComando As New OleDb.OleDbCommand
            Dim conOleDb As New OleDb.OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source=" + g_DataFilesFolder + "\DBHMBMEC.mdb")
            Dim dtsPonto As New DataSet

            cmdComando.Connection = conOleDb
            cmdComando.CommandType = CommandType.Text
            ' Only the non-key columns are selected, because the key is already in the object. The
            ' column names here must match the names read from drLinha below.
            strQuerySelect = "SELECT ModoISA,Atividade,SireneInterna,Filtro,Prescaler,Ton,Toff,RCX4,RCX5,RCX6,E1,E2,E3,E4,E5,E6,E7,E8,E9,EntradaFisica,Tag,Descricao,Cor from Ponto where NomeProjeto=@NomeProjeto AND IDAnunciador = @IDAnunciador AND NumPonto = @NumPonto"
            cmdComando.CommandText = strQuerySelect
            cmdComando.Parameters.Add(New OleDb.OleDbParameter("@NomeProjeto", OleDb.OleDbType.Char, 50))
            cmdComando.Parameters.Add(New OleDb.OleDbParameter("@IDAnunciador", OleDb.OleDbType.Integer))
            cmdComando.Parameters.Add(New OleDb.OleDbParameter("@NumPonto", OleDb.OleDbType.Integer))

            cmdComando.Parameters("@NomeProjeto").Value = NomeProjeto
            cmdComando.Parameters("@IDAnunciador").Value = IDAnunciador
            cmdComando.Parameters("@NumPonto").Value = NumPonto

            GrupoOleDb.SelectCommand = cmdComando
            ' The connection is opened explicitly only for this ExecuteNonQuery. The inner Finally
            ' closes it even if execution throws, and the exception then goes on to the outer
            ' Catch.
            conOleDb.Open()
            Try
                cmdComando.ExecuteNonQuery()
            Finally
                conOleDb.Close()
            End Try

            '*************************************************************************************
            'Retorno dos dados do projeto
            GrupoOleDb.Fill(dtsPonto, "Ponto")

            ' Fill opens the closed connection itself and closes it again when done. Rows(0) takes
            ' the first matching row. If no row matches the key, Rows(0) throws, and the method
            ' shows the message and returns False with the object unchanged.
            drLinha = dtsPonto.Tables("Ponto").Rows(0)
            'When adding a column to select, you have to make sure the same columns exist in the database
            ModoISA = drLinha("ModoISA")
            ' Values come back from the DataRow as Object and are converted implicitly to each
            ' property's type. A DBNull in any column throws an InvalidCastException; fields
            ' assigned before that column are already overwritten when the Catch returns False.
            Atividade = drLinha("Atividade")
            SireneInterna = drLinha("SireneInterna")
            Filtro = drLinha("Filtro")
            Prescaler = drLinha("Prescaler")
            Ton = drLinha("Ton")
            Toff = drLinha("Toff")
            RCX4 = drLinha("RCX4")
            RCX5 = drLinha("RCX5")
            RCX6 = drLinha("RCX6")
            E1 = drLinha("E1")
            E2 = drLinha("E2")
            E3 = drLinha("E3")
            E4 = drLinha("E4")
            E5 = drLinha("E5")
            E6 = drLinha("E6")
            E7 = drLinha("E7")
            E8 = drLinha("E8")
            E9 = drLinha("E9")
            EntradaFisica = drLinha("EntradaFisica")
            ' Tag and Descricao are loaded exactly as stored, so a value that fcInserirPonto saved
            ' as " " comes back as a single space, not an empty string.
            Tag = drLinha("Tag")
            Descricao = drLinha("Descricao")
            Cor = drLinha("Cor")

            ' True means the first matching row was copied into every non-key property. With
            ' duplicate keys, any further rows are ignored.
            Return True

        Catch ex As Exception
            ' Read failures use text entry 32 of vetTextosIdioma, and the full exception is
            ' appended to error.log as in the other methods.
            MsgBox(vetTextosIdioma(32) + Chr(32) + ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim writer As New System.IO.StreamWriter((g_DataFilesFolder + "\error.log"), True, New System.Text.UnicodeEncoding)
            writer.WriteLine(Now & "  -  " & vetTextosIdioma(32) + Chr(32) + ex.ToString)
            writer.Close()
            Return False
        End Try

    End Function
#End Region

#Region "UPDATE"
    ''' <summary>
    ''' Overwrites all non-key columns of the row matching the current key with the values now in
    ''' the object. Load the row first with fcObterPonto if only some fields should change, or the
    ''' others are written with whatever the object holds.
    ''' </summary>
    Public Function fcAtualizarPonto() As Boolean

        Try

            Dim strQueryAtualizarPonto As String
            Dim conOleDb As OleDb.OleDbConnection
            Dim strConexaoOleDb As String = "Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source=" + g_DataFilesFolder + "\DBHMBMEC.mdb"
            Dim cmdAtualizarPonto As OleDb.OleDbCommand

            conOleDb = New OleDb.OleDbConnection(strConexaoOleDb)
            ' CreateCommand returns a command already attached to conOleDb with the default Text
            ' command type, so neither needs to be set here.
            cmdAtualizarPonto = conOleDb.CreateCommand()

            ' In this statement the SET placeholders come first and the three WHERE key
            ' placeholders come last. The positional Parameters collection must follow the same
            ' order.
            strQueryAtualizarPonto = "update Ponto set ModoISA = @ModoISA, Atividade = @Atividade, SireneInterna = @SireneInterna, Filtro = @Filtro, Prescaler = @Prescaler, Ton = @Ton, Toff = @Toff, RCX4 = @RCX4, RCX5 = @RCX5, RCX6 = @RCX6, E1 = @E1, E2 = @E2, E3 = @E3, E4 = @E4, E5 = @E5, E6 = @E6, E7 = @E7, E8 = @E8, E9 = @E9, EntradaFisica = @EntradaFisica, Tag = @Tag, Descricao = @Descricao, Cor = @Cor where NomeProjeto = @NomeProjeto AND IDAnunciador = @IDAnunciador AND NumPonto = @NumPonto"
            cmdAtualizarPonto.CommandText = strQueryAtualizarPonto

            ' Parameters are added in the same order as the placeholders in the statement above.
            ' Adding a column to SET means inserting its parameter at the matching position,
            ' before the key parameters.
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@ModoISA", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@Atividade", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@SireneInterna", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@Filtro", OleDb.OleDbType.Double))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@Prescaler", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@Ton", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@Toff", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@RCX4", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@RCX5", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@RCX6", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@E1", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@E2", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@E3", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@E4", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@E5", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@E6", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@E7", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@E8", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@E9", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@EntradaFisica", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@Tag", OleDb.OleDbType.Char, 50))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@Descricao", OleDb.OleDbType.Char, 255))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@Cor", OleDb.OleDbType.Integer))
            ' The key parameters are added last because, under positional binding, they fill the
            ' WHERE placeholders at the end of the statement. Adding them first would put key
            ' values into ModoISA and the following columns.
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@NomeProjeto", OleDb.OleDbType.Char, 50))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@IDAnunciador", OleDb.OleDbType.Integer))
            cmdAtualizarPonto.Parameters.Add(New OleDb.OleDbParameter("@NumPonto", OleDb.OleDbType.Integer))

            cmdAtualizarPonto.Parameters("@ModoISA").Value = Me.ModoISA
            cmdAtualizarPonto.Parameters("@Atividade").Value = Me.Atividade
            cmdAtualizarPonto.Parameters("@SireneInterna").Value = Me.SireneInterna
            cmdAtualizarPonto.Parameters("@Filtro").Value = Me.Filtro
            cmdAtualizarPonto.Parameters("@Prescaler").Value = Me.Prescaler
            cmdAtualizarPonto.Parameters("@Ton").Value = Me.Ton
            cmdAtualizarPonto.Parameters("@Toff").Value = Me.Toff
            cmdAtualizarPonto.Parameters("@RCX4").Value = Me.RCX4
            cmdAtualizarPonto.Parameters("@RCX5").Value = Me.RCX5
            cmdAtualizarPonto.Parameters("@RCX6").Value = Me.RCX6
            cmdAtualizarPonto.Parameters("@E1").Value = Me.E1
            cmdAtualizarPonto.Parameters("@E2").Value = Me.E2
            cmdAtualizarPonto.Parameters("@E3").Value = Me.E3
            cmdAtualizarPonto.Parameters("@E4").Value = Me.E4
            cmdAtualizarPonto.Parameters("@E5").Value = Me.E5
            cmdAtualizarPonto.Parameters("@E6").Value = Me.E6
            cmdAtualizarPonto.Parameters("@E7").Value = Me.E7
            cmdAtualizarPonto.Parameters("@E8").Value = Me.E8
            cmdAtualizarPonto.Parameters("@E9").Value = Me.E9
            cmdAtualizarPonto.Parameters("@EntradaFisica").Value = Me.EntradaFisica
            ' Unlike fcInserirPonto, empty Tag and Descricao are passed as they are. A Nothing
            ' value is not checked here either.
            cmdAtualizarPonto.Parameters("@Tag").Value = Me.Tag
            cmdAtualizarPonto.Parameters("@Descricao").Value = Me.Descricao
            cmdAtualizarPonto.Parameters("@Cor").Value = Me.Cor
            ' The key values select which row is updated and are never changed by this statement.
            ' Changing a point's key takes fcExcluirPonto followed by fcInserirPonto.
            cmdAtualizarPonto.Parameters("@NomeProjeto").Value = NomeProjeto
            cmdAtualizarPonto.Parameters("@IDAnunciador").Value = IDAnunciador
            cmdAtualizarPonto.Parameters("@NumPonto").Value = NumPonto

            Using conOleDb
                conOleDb.Open()
                cmdAtualizarPonto.ExecuteNonQuery()
                conOleDb.Close()
            End Using

            ' As with the delete, True is returned even when no row has this key and zero rows
            ' were updated.
            Return True
        Catch ex As Exception

            ' Update failures use text entry 55 of vetTextosIdioma for the message box and the
            ' error.log line, then return False.
            MsgBox(vetTextosIdioma(55) + Chr(32) + ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim writer As New System.IO.StreamWriter((g_DataFilesFolder + "\error.log"), True, New System.Text.UnicodeEncoding)
            writer.WriteLine(Now & "  -  " & vetTextosIdioma(55) + Chr(32) + ex.ToString)
            writer.Close()
            Return False
        End Try
    End Function

#End Region

#End Region

End Class
