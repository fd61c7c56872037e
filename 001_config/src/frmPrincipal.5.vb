Imports System.IO

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Comunicação com o anunciador"

    ''' <summary>
    ''' Opens the port when it is closed and closes it when it is open; the open and close
    ''' methods set the icon and the tooltip (texts 126 and 127).
    ''' </summary>
    Private Sub TBBtPortaCom_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If EnviaDados.IsOpened Then
            EnviaDados.fcFecharPortaComunicacao()
        Else
            EnviaDados.fcAbrirPortaComunicacao()
        End If
    End Sub

    ''' <summary>
    ''' The search runs online, so the project found opens as at an online start.
    ''' </summary>
    Private Sub TBBtProcurarAnun_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        isOnline = True
        fcObterAnunciadorOnline()
    End Sub

    Private Sub TBBtEntrarModoConfiguracao_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmProjetoEX.fcEntrarModoConfiguracao()
    End Sub

    Private Sub TBBtSairModoConfiguracao_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmProjetoEX.fcSairModoConfiguracao()
    End Sub

    ''' <summary>
    ''' Erases the annunciator's event log (command A, configuration mode only) after text 199.
    ''' </summary>
    Private Sub TBBtApagarEEprom_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If MsgBox(vetTextosIdioma(199), MsgBoxStyle.YesNo + MsgBoxStyle.Question, vetTextosIdioma(49)) = MsgBoxResult.Yes Then
            EnviaDados.fcEnviarDadosConfig("A"c, 0, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' A click on the button itself opens the same menu as its arrow.
    ''' </summary>
    Private Sub TBBtUpDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ctxMnuUpDownload.Show(TBrBotoes, New Point(TBBtUpDownload.Rectangle.Left, TBBtUpDownload.Rectangle.Bottom))
    End Sub

    ''' <summary>
    ''' Reads the whole annunciator and, when the read is complete, compares it with the project
    ''' (text 207 or 208).
    ''' </summary>
    Private Sub MnuItObterDados_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuItObterDados.Click
        Try
            If frmProjetoEX.fcObterDadosAnunciador() Then frmProjetoEX.fcComparaProjetoAnunciador()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim swTextWriter As New StreamWriter(g_DataFilesFolder & "\" & "error.log", True, New System.Text.UnicodeEncoding)
            swTextWriter.WriteLine(Now & "  -  " & ex.ToString)
            swTextWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the general configuration, then the supply alarms, after text 199; the second part
    ''' is sent only when the first went through.
    ''' </summary>
    Private Sub mnuItEnviarDados_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItEnviarDados.Click
        If MsgBox(vetTextosIdioma(199), MsgBoxStyle.YesNo + MsgBoxStyle.Question, vetTextosIdioma(206)) = MsgBoxResult.Yes Then
            If frmProjetoEX.fcEnviarConfiguracaoGeral() Then frmProjetoEX.fcEnviarAlimentacao()
        End If
    End Sub

    Private Sub mnuItAjusteRelogio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItAjusteRelogio.Click
        Dim frmAjusteRelogioEX As New frmAjusteRelogio
        frmAjusteRelogioEX.ShowDialog()
    End Sub

    ''' <summary>
    ''' The settings are saved for the next open; with a project open the port is opened again
    ''' with them by tmrAbrePortaCom.
    ''' </summary>
    Private Sub mnuItCom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItCom.Click
        Dim frmComunicacaoEX As New frmComunicacao
        If frmComunicacaoEX.ShowDialog() = System.Windows.Forms.DialogResult.OK And frmProjetoCarregado Then
            tmrAbrePortaCom.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Looks for an annunciator on the saved port, then on every free port (text 95), and asks
    ''' in which project to put the one found (texts 258-262); the project then opens online,
    ''' where the annunciator is read. Text 264 when no port answers, 265 when the choice is
    ''' cancelled; both leave the program offline.
    ''' </summary>
    Public Sub fcObterAnunciadorOnline()
        Dim strPortaSalva As String = PortaComunicacao
        Dim objAnunciador As Anunciador = Nothing
        Dim frmAnunciadorOnlineEX As frmAnunciadorOnline
        Dim intCont As Integer

        Try
            For intCont = 0 To 50
                If intCont = 0 Then
                    PortaComunicacao = strPortaSalva
                ElseIf vetPortasComDisponiveis(intCont) And "COM" & intCont <> strPortaSalva Then
                    PortaComunicacao = "COM" & intCont
                Else
                    Continue For
                End If
                If PortaComunicacao <> "" AndAlso EnviaDados.fcAbrirPortaComunicacao() Then
                    objAnunciador = fcIdentificarAnunciador()
                    EnviaDados.fcFecharPortaComunicacao()
                    If Not objAnunciador Is Nothing Then Exit For
                End If
            Next

            If objAnunciador Is Nothing Then
                PortaComunicacao = strPortaSalva
                isOnline = False
                MsgBox(vetTextosIdioma(264), MsgBoxStyle.Information, strNomeSoftware)
                Exit Sub
            End If

            frmAnunciadorOnlineEX = New frmAnunciadorOnline(objAnunciador)
            If frmAnunciadorOnlineEX.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                PortaComunicacao = strPortaSalva
                isOnline = False
                MsgBox(vetTextosIdioma(265), MsgBoxStyle.Information, strNomeSoftware)
                Exit Sub
            End If

            ' The project opens on its first panel; the timer started by Load then enters
            ' configuration mode on the panel found, which is chosen before it ticks.
            fcCarregarProjeto(objAnunciador.NomeProjeto)
            If frmProjetoCarregado Then
                For intCont = 0 To ProjetoAtual.QtdeAnunciadores - 1
                    If vetAnunciadoresAberto(intCont).IDAnunciador = objAnunciador.IDAnunciador Then frmProjetoEX.cmbBxAnunciadores.SelectedIndex = intCont
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim swTextWriter As New StreamWriter(g_DataFilesFolder & "\" & "error.log", True, New System.Text.UnicodeEncoding)
            swTextWriter.WriteLine(Now & "  -  " & ex.ToString)
            swTextWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Model and formation of the annunciator on the open port, from its point count and model
    ''' code as fcObterDadosAnunciador decodes them (frmProjeto.9.vb:53-144); the formation is
    ''' kept as the database keeps it. Nothing when it does not answer.
    ''' </summary>
    Private Function fcIdentificarAnunciador() As Anunciador
        Dim objAnunciador As New Anunciador
        Dim dblColunas As Double

        If Not EnviaDados.fcEnviarDadosConfig("l"c, 2, 0, 0) Then Return Nothing
        objAnunciador.QtdePontos = Math.Min(CInt(EnviaDados.BytesRx(1)), 252)
        If Not EnviaDados.fcEnviarDadosConfig("f"c, 0, 0, 0) Then Return Nothing

        With objAnunciador
            Select Case EnviaDados.BytesRx(1)
                Case 0 : .Modelo = "ME3011c"
                Case 16 : .Modelo = "ME3011c+"
                Case 32 : .Modelo = "ME3011cr"
                Case 9 : .Modelo = "ME3011d"
                Case 25 : .Modelo = "ME3011d+"
                Case 41 : .Modelo = "ME3011dr"
                Case 10 : .Modelo = "ME3011e"
                Case Else : .Modelo = "ME3011b"
            End Select

            If .Modelo = "ME3011d" Or .Modelo = "ME3011d+" Or .Modelo = "ME3011dr" Then
                ' One master module holding every point.
                .Formacao = CStr(.QtdePontos)
                Return objAnunciador
            ElseIf .Modelo = "ME3011b" Then
                dblColunas = IIf(EnviaDados.BytesRx(1) < 5, EnviaDados.BytesRx(1), EnviaDados.BytesRx(1) - 4.5)
                .FormacaoH = dblColunas * 4
                .FormacaoV = Math.Min(Math.Floor((.QtdePontos + 4) / (dblColunas * 4)), 24)
            ElseIf .Modelo = "ME3011e" Then
                .FormacaoV = 8
                .FormacaoH = 2
            Else
                .FormacaoV = 8
                .FormacaoH = Math.Min((.QtdePontos + 4) / 8, 8)
            End If
            If (.FormacaoV Mod 2) = 1 Then .FormacaoV -= 1
            .Formacao = .FormacaoV & "v x " & .FormacaoH & "h"
            .QtdePontos = .FormacaoV * .FormacaoH - IIf(.Modelo = "ME3011e", 0, 4)
        End With

        Return objAnunciador
    End Function

#End Region

End Class
