' Holds one project's record (name, description, creation date, creating user and announcer count)
' and reads and writes it in the Projeto table of a password-protected Jet database in
' g_DataFilesFolder. It also loads that project's rows from the Anunciador table into a typed
' dataset. NomeProjeto is the key for every delete, update and select, so it must be set, by
' constructor or property, before those calls. fcAbrirProjeto and fcFecharProjeto only switch the
' main form's menus and toolbar buttons, guided by the current user's permission flags. Database
' failures show a localized message box, and most are also appended to error.log.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.IO

Public Class Projeto
	
	''' <summary>
	''' Key for the WHERE clauses of delete, update and both selects; fcFecharProjeto resets it to
	''' an empty string.
	''' </summary>
	Private strNomeProjeto As String
	Private strDescricaoProjeto As String
	''' <summary>
	''' Kept as text but sent as a DBTimeStamp parameter on insert and update, so it must be
	''' convertible to a date; fcObterProjeto fills it with CStr of the stored value.
	''' </summary>
	Private strDataCriacao As String
	Private strUsuarioCriacao As String
	''' <summary>
	''' Unlike the four string fields, fcFecharProjeto leaves this unchanged, so it keeps the last
	''' project's count after a close.
	''' </summary>
	Private intQtdeAnunciadores As Integer
	
	''' <summary>
	''' Fills every column needed by fcInserirProjeto.
	''' </summary>
	Public Sub New(ByVal Nome As String, ByVal Descricao As String, ByVal Data As String, ByVal Usuario As String, ByVal QtdeAnunciadores As Integer)
		MyBase.New()
		NomeProjeto = Nome
		DescricaoProjeto = Descricao
		DataCriacao = Data
		UsuarioCriacao = Usuario
        ' Me. is required because the parameter has the same name as the property; without it the
        ' value would be assigned back to the parameter and the field would stay 0.
        Me.QtdeAnunciadores = QtdeAnunciadores
	End Sub
	
	''' <summary>
	''' Name-only form, enough for fcObterProjeto, fcExcluirProjeto and fcObterAnunciadores, which
	''' look the project up by name.
	''' </summary>
	Public Sub New(ByVal Nome As String)
		MyBase.New()
		NomeProjeto = Nome
	End Sub
	
	Public Sub New()
		MyBase.New()
	End Sub
	
	
	Public Property NomeProjeto() As String
		Get
			
			NomeProjeto = strNomeProjeto
			
		End Get
		Set(ByVal Value As String)
			
			strNomeProjeto = Value
			
		End Set
	End Property
	
	Public Property DescricaoProjeto() As String
		Get
			
			DescricaoProjeto = strDescricaoProjeto
			
		End Get
		Set(ByVal Value As String)
			
			strDescricaoProjeto = Value
			
		End Set
	End Property
	
	Public Property DataCriacao() As String
		Get
			
			DataCriacao = strDataCriacao
			
		End Get
		Set(ByVal Value As String)
			
			strDataCriacao = Value
			
		End Set
	End Property
	
	Public Property UsuarioCriacao() As String
		Get
			
			UsuarioCriacao = strUsuarioCriacao
			
		End Get
		Set(ByVal Value As String)
			
			strUsuarioCriacao = Value
			
		End Set
	End Property
	
	Public Property QtdeAnunciadores() As Integer
		Get
			
			QtdeAnunciadores = intQtdeAnunciadores
			
		End Get
		Set(ByVal Value As Integer)
			
			intQtdeAnunciadores = Value
			
		End Set
	End Property
	
	''' <summary>
	''' Changes only the UI and never touches the database. Panel 2 of the status bar shows
	''' localized text 0 followed by the current name, so NomeProjeto should be set first.
	''' </summary>
	Public Sub fcAbrirProjeto()
		
		[Global].frmPrincipalEX.stBrPrincipal.Panels(2).Text = [Global].vetTextosIdioma(0) & ": " & NomeProjeto
		[Global].frmPrincipalEX.mnuItAbrir.Enabled = False
		[Global].frmPrincipalEX.mnuItFechar.Enabled = True
		[Global].frmPrincipalEX.mnuItNovo.Enabled = False
		
		' Permission flags are compared with 1; any other value disables the item, so save rights
		' switch the Save menu and toolbar button together.
		If [Global].UsuarioAtual.SalvarProjeto = 1 Then
			[Global].frmPrincipalEX.mnuItSalvar.Enabled = True
			[Global].frmPrincipalEX.TBBtSalvar.Enabled = True
		Else
			[Global].frmPrincipalEX.TBBtSalvar.Enabled = False
			[Global].frmPrincipalEX.mnuItSalvar.Enabled = False
		End If
		
		If [Global].UsuarioAtual.SalvarComoProjeto = 1 Then
			[Global].frmPrincipalEX.mnuItSalvarComo.Enabled = True
		Else
			[Global].frmPrincipalEX.mnuItSalvarComo.Enabled = False
		End If
		
		' While a project is open, Users, Language, New and Open stay locked, and only Close is
		' available on the toolbar.
		[Global].frmPrincipalEX.mnuItUsuarios.Enabled = False
		[Global].frmPrincipalEX.mnuItIdioma.Enabled = False
		[Global].frmPrincipalEX.TBBtNovo.Enabled = False
		[Global].frmPrincipalEX.TBBtAbrir.Enabled = False
		[Global].frmPrincipalEX.TBBtFechar.Enabled = True
		
		' Entering configuration mode depends on the user's flag, while leaving it is always
		' disabled at open time.
		If [Global].UsuarioAtual.EntrarModoConfig = 1 Then
			[Global].frmPrincipalEX.TBBtEntrarModoConfiguracao.Enabled = True
		Else
			[Global].frmPrincipalEX.TBBtEntrarModoConfiguracao.Enabled = False
		End If

		[Global].frmPrincipalEX.TBBtSairModoConfiguracao.Enabled = False
        ' Announcer search is disabled while a project is open and re-enabled by fcFecharProjeto.
        [Global].frmPrincipalEX.TBBtProcurarAnun.Enabled = False

	End Sub
	
	''' <summary>
	''' Mirrors fcAbrirProjeto: clears the string fields and returns menus and toolbar to the
	''' no-project state. The status bar shows localized text 75 in place of a name.
	''' </summary>
	Public Sub fcFecharProjeto()
		
		NomeProjeto = ""
		DescricaoProjeto = ""
		DataCriacao = ""
		UsuarioCriacao = ""
		
		[Global].frmPrincipalEX.stBrPrincipal.Panels(2).Text = [Global].vetTextosIdioma(0) & ": " & [Global].vetTextosIdioma(75)
		[Global].frmPrincipalEX.mnuItAbrir.Enabled = True
		[Global].frmPrincipalEX.mnuItFechar.Enabled = False
		
		' New is offered only when the user's NovoProjeto flag equals 1.
		If [Global].UsuarioAtual.NovoProjeto = 1 Then
			[Global].frmPrincipalEX.mnuItNovo.Enabled = True
			[Global].frmPrincipalEX.TBBtNovo.Enabled = True
		Else
			[Global].frmPrincipalEX.mnuItNovo.Enabled = False
			[Global].frmPrincipalEX.TBBtNovo.Enabled = False
		End If
		
		[Global].frmPrincipalEX.mnuItSalvar.Enabled = False
		[Global].frmPrincipalEX.mnuItSalvarComo.Enabled = False
		
		If [Global].UsuarioAtual.EditarComunicacao = 1 Then
			[Global].frmPrincipalEX.mnuItCom.Enabled = True
		Else
			[Global].frmPrincipalEX.mnuItCom.Enabled = False
		End If
		
		' Users menu follows the Boolean returned by Usuario.fcGetControleSenha instead of a fixed
		' value.
		[Global].frmPrincipalEX.mnuItUsuarios.Enabled = Usuario.fcGetControleSenha()
		[Global].frmPrincipalEX.mnuItIdioma.Enabled = True
		' Every device-related toolbar button is disabled with no project open; only announcer
		' search is turned on.
		[Global].frmPrincipalEX.mnuItAjusteRelogio.Enabled = False
		[Global].frmPrincipalEX.TBBtAbrir.Enabled = True
		[Global].frmPrincipalEX.TBBtSalvar.Enabled = False
		[Global].frmPrincipalEX.TBBtFechar.Enabled = False
		[Global].frmPrincipalEX.TBBtPortaCom.Enabled = False
		[Global].frmPrincipalEX.TBBtEntrarModoConfiguracao.Enabled = False
		[Global].frmPrincipalEX.TBBtSairModoConfiguracao.Enabled = False
		[Global].frmPrincipalEX.TBBtApagarEEprom.Enabled = False
		[Global].frmPrincipalEX.TBBtValorPadrao.Enabled = False
		[Global].frmPrincipalEX.TBBtUpDownload.Enabled = False
        [Global].frmPrincipalEX.TBBtProcurarAnun.Enabled = True

    End Sub
	
	''' <summary>
	''' Inserts the current field values as a new Projeto row and returns True on success or False
	''' after reporting the error.
	''' </summary>
	Public Function fcInserirProjeto() As Boolean
		Try
			
			Dim cnProjeto As New OleDb.OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
			Dim cmProjeto As New OleDb.OleDbCommand
			
			cmProjeto.Connection = cnProjeto
			cmProjeto.CommandType = CommandType.Text
			cmProjeto.CommandText = "Insert into Projeto (NomeProjeto,DescricaoProjeto,DataCriacao,UsuarioCriacao,QtdeAnunciadores)" & " " & "Values(@NomeProjeto,@DescricaoProjeto,@DataCriacao,@UsuarioCriacao,@QtdeAnunciadores)"
			
			' The OLE DB provider binds parameters by position, not by name, so the Add order must
			' match the placeholder order in the SQL text.
			cmProjeto.Parameters.Add(New OleDb.OleDbParameter("@NomeProjeto", OleDbType.Char, 50))
			cmProjeto.Parameters.Add(New OleDb.OleDbParameter("@DescricaoProjeto", OleDbType.Char, 255))
			cmProjeto.Parameters.Add(New OleDb.OleDbParameter("@DataCriacao", OleDbType.DBTimeStamp))
			cmProjeto.Parameters.Add(New OleDb.OleDbParameter("@UsuarioCriacao", OleDbType.Char, 50))
			cmProjeto.Parameters.Add(New OleDb.OleDbParameter("@QtdeAnunciadores", OleDbType.Integer))
			
			cmProjeto.Parameters("@NomeProjeto").Value = NomeProjeto
			cmProjeto.Parameters("@DescricaoProjeto").Value = DescricaoProjeto
			cmProjeto.Parameters("@DataCriacao").Value = DataCriacao
			cmProjeto.Parameters("@UsuarioCriacao").Value = UsuarioCriacao
			cmProjeto.Parameters("@QtdeAnunciadores").Value = QtdeAnunciadores
			
			' The inner Finally closes the connection even when the insert throws; the exception
			' still reaches the outer Catch clauses.
			cnProjeto.Open()
			Try
				cmProjeto.ExecuteNonQuery()
			Finally
				cnProjeto.Close()
			End Try
			
			fcInserirProjeto = True
			
		Catch excecao As OleDb.OleDbException
			
			' The more specific OleDbException clause is checked first, so database errors show
			' only informational text 13 and are not written to the log.
			MsgBox(vetTextosIdioma(13), MsgBoxStyle.Information + MsgBoxStyle.OKOnly, strNomeSoftware)
			
			fcInserirProjeto = False
			
		Catch excecao As Exception
			
			' Any other error gets a critical box with text 31 plus the message.
			MsgBox(vetTextosIdioma(31) & " " & excecao.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, strNomeSoftware)
			
			' The log is opened in append mode with UnicodeEncoding (UTF-16), and each entry is
			' the current time, the localized text and the full exception text.
			Dim Writer As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
			Writer.WriteLine(Now & "  -  " & vetTextosIdioma(31) & " " & excecao.ToString)
			Writer.Close()
			
			fcInserirProjeto = False
			
		End Try
		
	End Function
	
	''' <summary>
	''' Deletes every row whose NomeProjeto matches. The affected-row count is ignored, so it
	''' returns True even when no row matched.
	''' </summary>
	Public Function fcExcluirProjeto() As Boolean
		Try
			
			Dim cnProjeto As New OleDb.OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
			Dim cmProjeto As New OleDb.OleDbCommand
			
			cmProjeto.Connection = cnProjeto
			cmProjeto.CommandType = CommandType.Text
			cmProjeto.CommandText = "DELETE FROM Projeto WHERE NomeProjeto=@NomeProjeto"
			
			cmProjeto.Parameters.Add(New OleDb.OleDbParameter("@NomeProjeto", OleDbType.Char, 50))
			cmProjeto.Parameters("@NomeProjeto").Value = NomeProjeto
			
			cnProjeto.Open()
			Try
				cmProjeto.ExecuteNonQuery()
			Finally
				cnProjeto.Close()
			End Try
			
			fcExcluirProjeto = True
			
		Catch excecao As Exception
			
			MsgBox(vetTextosIdioma(54) & " " & excecao.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, strNomeSoftware)
			
			Dim Writer As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
			Writer.WriteLine(Now & "  -  " & vetTextosIdioma(54) & " " & excecao.ToString)
			Writer.Close()
			
			fcExcluirProjeto = False
			
		End Try
		
	End Function
	
	''' <summary>
	''' Rewrites every column except the name, matching on NomeProjeto. It returns True even if no
	''' row has that name.
	''' </summary>
	Public Function fcAtualizarProjeto() As Boolean
		Try
			
			Dim strConexao As String = "Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb"
			Dim cn As New OleDb.OleDbConnection(strConexao)
			Dim cm As OleDb.OleDbCommand = cn.CreateCommand
			
			cm.CommandText = "update Projeto set DescricaoProjeto = @DescricaoProjeto, DataCriacao = @DataCriacao, UsuarioCriacao = @UsuarioCriacao, QtdeAnunciadores = @QtdeAnunciadores where NomeProjeto = @NomeProjeto"
			
			' Positional binding means this Add order must follow the SET list, with @NomeProjeto
			' last for the WHERE clause.
			cm.Parameters.Add(New OleDb.OleDbParameter("@DescricaoProjeto", OleDbType.Char, 255))
			cm.Parameters.Add(New OleDb.OleDbParameter("@DataCriacao", OleDbType.DBTimeStamp))
			cm.Parameters.Add(New OleDb.OleDbParameter("@UsuarioCriacao", OleDbType.Char, 50))
			cm.Parameters.Add(New OleDb.OleDbParameter("@QtdeAnunciadores", OleDbType.Char, 4))
			cm.Parameters.Add(New OleDb.OleDbParameter("@NomeProjeto", OleDbType.Char, 50))
			
			cm.Parameters("@DescricaoProjeto").Value = DescricaoProjeto
			cm.Parameters("@DataCriacao").Value = DataCriacao
			cm.Parameters("@UsuarioCriacao").Value = UsuarioCriacao
			cm.Parameters("@QtdeAnunciadores").Value = QtdeAnunciadores
			cm.Parameters("@NomeProjeto").Value = NomeProjeto
			
			cn.Open()
			Try
				cm.ExecuteNonQuery()
			Finally
				cn.Close()
			End Try
			
			fcAtualizarProjeto = True
			
		Catch excecao As Exception
			
			MsgBox(vetTextosIdioma(55) & " " & excecao.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, strNomeSoftware)
			
			Dim Writer As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
			Writer.WriteLine(Now & "  -  " & vetTextosIdioma(55) & " " & excecao.ToString)
			Writer.Close()
			
			fcAtualizarProjeto = False
			
		End Try
		
	End Function
	
	''' <summary>
	''' Loads the descriptive fields for the current NomeProjeto. Returns True when a row exists,
	''' and False when none matches or an error occurs.
	''' </summary>
	Public Function fcObterProjeto() As Boolean
		
		Try
			
			Dim cnProjeto As New OleDb.OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
			Dim cmProjeto As New OleDb.OleDbCommand
			Dim drProjeto As DataRow
			Dim dsProjeto As New DataSet
			Dim dataAdapter As New OleDb.OleDbDataAdapter
			
			cmProjeto.Connection = cnProjeto
			cmProjeto.CommandType = CommandType.Text
			cmProjeto.CommandText = "SELECT DescricaoProjeto,DataCriacao,UsuarioCriacao,QtdeAnunciadores from Projeto where NomeProjeto=@NomeProjeto"
			
			cmProjeto.Parameters.Add(New OleDb.OleDbParameter("@NomeProjeto", OleDbType.Char, 50))
			cmProjeto.Parameters("@NomeProjeto").Value = NomeProjeto
			
			dataAdapter.SelectCommand = cmProjeto
			
			cnProjeto.Open()
			Try
				cmProjeto.ExecuteNonQuery()
			Finally
				cnProjeto.Close()
			End Try
			
			' Fill opens and closes the connection itself when it finds it closed, so the rows
			' come from this call.
			dataAdapter.Fill(dsProjeto, "Projeto")
			
			If dsProjeto.Tables("Projeto").Rows.Count > 0 Then
				
				' If several rows share the name, only the first is used.
				drProjeto = dsProjeto.Tables("Projeto").Rows(0)
				
				' CStr and CInt throw on a DBNull column, which lands in the Catch below and makes
				' the method return False.
				DescricaoProjeto = CStr(drProjeto("DescricaoProjeto"))
				DataCriacao = CStr(drProjeto("DataCriacao"))
				UsuarioCriacao = CStr(drProjeto("UsuarioCriacao"))
				QtdeAnunciadores = CInt(drProjeto.Item("QtdeAnunciadores"))
				
				fcObterProjeto = True
				
			Else
				fcObterProjeto = False
			End If
			
		Catch excecao As Exception
			
			MsgBox(vetTextosIdioma(32) & " " & excecao.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, strNomeSoftware)
			
			Dim Writer As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
			Writer.WriteLine(Now & "  -  " & vetTextosIdioma(32) & " " & excecao.ToString)
			Writer.Close()
			
			fcObterProjeto = False
			
		End Try
		
	End Function
	
	''' <summary>
	''' Returns a dsAnunciador dataset with the current project's rows in table "Anunciador". It
	''' never returns Nothing: on error the box and log entry are produced, and the dataset is
	''' returned as filled so far, possibly empty.
	''' </summary>
	Public Function fcObterAnunciadores() As DataSet
		
		Dim cnProjeto As New OleDb.OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
		Dim cmProjeto As New OleDb.OleDbCommand
		Dim dataAdapter As New OleDb.OleDbDataAdapter
		Dim dsAnunciadores As New dsAnunciador
		
		Try
			
			cmProjeto.Connection = cnProjeto
			cmProjeto.CommandType = CommandType.Text
			cmProjeto.CommandText = "SELECT NomeProjeto,IDAnunciador,NomeAnunciador,Modelo,QtdePontos,Formacao,FormacaoV,FormacaoH,ConfigTeclado,SLAutomatica,SLSimultanea,TesteLuminoso,TesteFuncional,TesteLuminosoSonoro,SleepSonoro,SleepLuminoso,SleepRemoto,SireneInterna,EntradaLogica,MestreSincLeds,RCX4Energ,RCX5Energ,RCX6Energ,E1Energ,E2Energ,E3Energ,E4Energ,E5Energ,E6Energ,E7Energ,E8Energ,E9Energ,RCX4Q,RCX4QLQS,RCX4RE,RCX5Q,RCX5QLQS,RCX5RE,RCX6Q,RCX6QLQS,RCX6RE,E1Q,E1QLQS,E2Q,E2QLQS,E3Q,E3QLQS,E4Q,E4QLQS,E5Q,E5QLQS,E6Q,E6QLQS,E7Q,E7QLQS,E8Q,E8QLQS,E9Q,E9QLQS,AlarmeQuitante,RegistroEventos,RTC,RTCSinc,IRIGB,LedFalha,TempoQS,TempoQL,Modbus,Delay485,EnderecoModbus,VelocidadeModbus,ParidadeModbus,BitsDadosModbus,StopBitsModbus,VDCModoISA,VDCAtividade,VDCSireneInterna,VDCFiltro,VDCPrescaler,VDCTon,VDCToff,VDCRCX4,VDCRCX5,VDCRCX6,VDCE1,VDCE2,VDCE3,VDCE4,VDCE5,VDCE6,VDCE7,VDCE8,VDCE9,VDCJanelaTeclado,VDCHabilitado,VACModoISA,VACAtividade,VACSireneInterna,VACFiltro,VACPrescaler,VACTon,VACToff,VACRCX4,VACRCX5,VACRCX6,VACE1,VACE2,VACE3,VACE4,VACE5,VACE6,VACE7,VACE8,VACE9,VACJanelaTeclado,VACHabilitado from Anunciador where NomeProjeto=@NomeProjeto"
			
			cmProjeto.Parameters.Add(New OleDb.OleDbParameter("@NomeProjeto", OleDbType.VarChar, 50))
			cmProjeto.Parameters("@NomeProjeto").Value = NomeProjeto
			
			dataAdapter.SelectCommand = cmProjeto
			
			cnProjeto.Open()
			cmProjeto.ExecuteNonQuery()
			dataAdapter.Fill(dsAnunciadores, "Anunciador")
			cnProjeto.Close()
			
		Catch excecao As Exception
			
			MsgBox(vetTextosIdioma(32) & " " & excecao.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, strNomeSoftware)
			
			Dim Writer As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
			Writer.WriteLine(Now & "  -  " & vetTextosIdioma(32) & " " & excecao.ToString)
			Writer.Close()
			
		Finally
			' Runs on both paths, so the connection is closed even when the fill throws; closing
			' an already closed connection has no effect.
			cnProjeto.Close()
		End Try
		
		' Reached after success or a handled error alike, so callers cannot tell a failure from a
		' project with no announcers.
		fcObterAnunciadores = dsAnunciadores
		
	End Function
	
End Class
