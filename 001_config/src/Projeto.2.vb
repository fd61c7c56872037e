Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.IO

Partial Public Class Projeto

	''' <summary>
	''' Returns the names of the saved projects, in order, in the table Projeto of an untyped dataset,
	''' for the open project list. After an error the dataset comes back without the table.
	''' </summary>
	Public Shared Function fcObterProjetos() As DataSet

		Dim cnProjeto As New OleDb.OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
		Dim cmProjeto As New OleDb.OleDbCommand
		Dim dataAdapter As New OleDb.OleDbDataAdapter
		Dim dsProjetos As New DataSet

		Try

			cmProjeto.Connection = cnProjeto
			cmProjeto.CommandType = CommandType.Text
			cmProjeto.CommandText = "SELECT NomeProjeto from Projeto order by NomeProjeto"

			dataAdapter.SelectCommand = cmProjeto
			dataAdapter.Fill(dsProjetos, "Projeto")

		Catch excecao As Exception

			MsgBox(vetTextosIdioma(32) & " " & excecao.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, strNomeSoftware)

			Dim Writer As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
			Writer.WriteLine(Now & "  -  " & vetTextosIdioma(32) & " " & excecao.ToString)
			Writer.Close()

		End Try

		fcObterProjetos = dsProjetos

	End Function

End Class
