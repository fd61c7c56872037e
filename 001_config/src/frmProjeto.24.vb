Imports System.IO

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

#Region "Modo de configuração"

    ''' <summary>
    ''' Puts the annunciator into configuration mode (command C). Only when it answers on the open
    ''' port (a closed port sends nothing) are the buttons of that mode enabled, by the user's
    ''' rights, and the points shown as configured.
    ''' </summary>
    Public Function fcEntrarModoConfiguracao() As Boolean
        Try
            If Not EnviaDados.IsOpened OrElse Not EnviaDados.fcEnviarDadosConfig("C"c, 0, 0, 0) Then Return False

            frmPrincipalEX.TBBtEntrarModoConfiguracao.Enabled = False
            frmPrincipalEX.TBBtSairModoConfiguracao.Enabled = True
            frmPrincipalEX.TBBtApagarEEprom.Enabled = (UsuarioAtual.ApagarEEProm = 1)
            frmPrincipalEX.TBBtValorPadrao.Enabled = (UsuarioAtual.ValorPadrao = 1)
            frmPrincipalEX.TBBtUpDownload.Enabled = True
            fcExibirModoConfiguracao()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim log As New StreamWriter(g_DataFilesFolder + "\error.log", True, New System.Text.UnicodeEncoding())
            log.WriteLine(Now() & "  -  " & ex.ToString())
            log.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Leaves configuration mode with X, sent at most three times as on closing
    ''' (frmProjeto.2.vb:204-218); the buttons go back only when the annunciator answered.
    ''' </summary>
    Public Function fcSairModoConfiguracao() As Boolean
        Dim intConta As Integer = 0

        Try
            Do While Not EnviaDados.fcEnviarDadosConfig("X"c, 0, 0, 0)
                intConta = intConta + 1
                If intConta = 3 Then Return False
            Loop

            frmPrincipalEX.TBBtEntrarModoConfiguracao.Enabled = (UsuarioAtual.EntrarModoConfig = 1)
            frmPrincipalEX.TBBtSairModoConfiguracao.Enabled = False
            frmPrincipalEX.TBBtApagarEEprom.Enabled = False
            frmPrincipalEX.TBBtValorPadrao.Enabled = False
            frmPrincipalEX.TBBtUpDownload.Enabled = False
            fcExibirModoOperacional()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim log As New StreamWriter(g_DataFilesFolder + "\error.log", True, New System.Text.UnicodeEncoding())
            log.WriteLine(Now() & "  -  " & ex.ToString())
            log.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Started by Load online: enters configuration mode once, then reads the annunciator and
    ''' compares it with the project, for users who may obtain its data.
    ''' </summary>
    Private Sub tmrEntraModoConfiguracao_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrEntraModoConfiguracao.Tick
        Try
            tmrEntraModoConfiguracao.Enabled = False
            If fcEntrarModoConfiguracao() And UsuarioAtual.ObterDados = 1 Then
                If fcObterDadosAnunciador() Then fcComparaProjetoAnunciador()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim log As New StreamWriter(g_DataFilesFolder + "\error.log", True, New System.Text.UnicodeEncoding())
            log.WriteLine(Now() & "  -  " & ex.ToString())
            log.Close()
        End Try
    End Sub

#End Region

End Class
