Imports System.IO

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Barra de ferramentas"

    ''' <summary>
    ''' Each toolbar button runs the handler of its menu item, or its own handler where it has no
    ''' menu item.
    ''' </summary>
    Private Sub TBrBotoes_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBrBotoes.ButtonClick
        Try
            If e.Button Is TBBtNovo Then
                mnuItNovo_Click(sender, e)
            ElseIf e.Button Is TBBtAbrir Then
                mnuItAbrir_Click(sender, e)
            ElseIf e.Button Is TBBtSalvar Then
                mnuItSalvar_Click(sender, e)
            ElseIf e.Button Is TBBtFechar Then
                mnuItFechar_Click(sender, e)
            ElseIf e.Button Is TBBtValorPadrao Then
                TBBtValorPadrao_Click(sender, e)
            ElseIf e.Button Is TBBtPortaCom Then
                TBBtPortaCom_Click(sender, e)
            ElseIf e.Button Is TBBtProcurarAnun Then
                TBBtProcurarAnun_Click(sender, e)
            ElseIf e.Button Is TBBtEntrarModoConfiguracao Then
                TBBtEntrarModoConfiguracao_Click(sender, e)
            ElseIf e.Button Is TBBtSairModoConfiguracao Then
                TBBtSairModoConfiguracao_Click(sender, e)
            ElseIf e.Button Is TBBtApagarEEprom Then
                TBBtApagarEEprom_Click(sender, e)
            ElseIf e.Button Is TBBtUpDownload Then
                TBBtUpDownload_Click(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim swTextWriter As New StreamWriter(g_DataFilesFolder & "\" & "error.log", True, New System.Text.UnicodeEncoding)
            swTextWriter.WriteLine(Now & "  -  " & ex.ToString)
            swTextWriter.Close()
        End Try
    End Sub

#End Region

#Region "Menu Projeto"

    ''' <summary>
    ''' "Create project and open" ends the dialog with Yes, and the new project is then loaded as
    ''' any other.
    ''' </summary>
    Private Sub mnuItNovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItNovo.Click
        Try
            Dim frmNovoProjetoEX As New frmNovoProjeto
            If frmNovoProjetoEX.ShowDialog() = System.Windows.Forms.DialogResult.Yes Then
                fcCarregarProjeto(frmNovoProjetoEX.txtBxNomeProjeto.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim swTextWriter As New StreamWriter(g_DataFilesFolder & "\" & "error.log", True, New System.Text.UnicodeEncoding)
            swTextWriter.WriteLine(Now & "  -  " & ex.ToString)
            swTextWriter.Close()
        End Try
    End Sub

    Private Sub mnuItAbrir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItAbrir.Click
        Try
            Dim frmAbrirProjetoEX As New frmAbrirProjeto
            If frmAbrirProjetoEX.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                fcCarregarProjeto(frmAbrirProjetoEX.lstBxProjetos.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim swTextWriter As New StreamWriter(g_DataFilesFolder & "\" & "error.log", True, New System.Text.UnicodeEncoding)
            swTextWriter.WriteLine(Now & "  -  " & ex.ToString)
            swTextWriter.Close()
        End Try
    End Sub

    Private Sub mnuItSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItSalvar.Click
        fcSalvarProjeto()
    End Sub

    Private Sub mnuItSalvarComo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItSalvarComo.Click
        Dim strNome As String
        strNome = InputBox(vetTextosIdioma(41) & ":", vetTextosIdioma(92), ProjetoAtual.NomeProjeto).Trim
        ' An empty answer (Cancel) or the same name saves nothing.
        If strNome <> "" And strNome <> ProjetoAtual.NomeProjeto Then fcSalvarComoProjeto(strNome)
    End Sub

    ''' <summary>
    ''' The project window's Closing asks whether to save, leaves configuration mode and closes
    ''' the port and the project; Cancel there keeps it open.
    ''' </summary>
    Private Sub mnuItFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItFechar.Click
        If frmProjetoCarregado Then frmProjetoEX.Close()
    End Sub

    ''' <summary>
    ''' Closing the main window closes an open project window first, through its Closing.
    ''' </summary>
    Private Sub mnuItSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItSair.Click
        Me.Close()
    End Sub

    Private Sub TBBtValorPadrao_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If MsgBox(vetTextosIdioma(280), MsgBoxStyle.YesNo + MsgBoxStyle.Question, vetTextosIdioma(267)) = MsgBoxResult.Yes Then
                frmProjetoEX.fcCarregarValorPadrao()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim swTextWriter As New StreamWriter(g_DataFilesFolder & "\" & "error.log", True, New System.Text.UnicodeEncoding)
            swTextWriter.WriteLine(Now & "  -  " & ex.ToString)
            swTextWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the open project under a new name. The project, its annunciators and its points are
    ''' first inserted under that name as they were last saved, the open project then takes the
    ''' new name and ids, and fcSalvarProjeto writes the edits over the copy. The project under the
    ''' old name keeps its last saved state. Text 13 is shown when the name is taken.
    ''' </summary>
    Public Function fcSalvarComoProjeto(ByVal strNomeNovo As String) As Boolean
        Try
            Dim objProjeto As New Projeto(strNomeNovo, ProjetoAtual.DescricaoProjeto, CStr(Now), UsuarioAtual.NomeUsuario, ProjetoAtual.QtdeAnunciadores)
            Dim intAn As Integer
            Dim intPt As Integer
            Dim boolOnline As Boolean = isOnline

            If Not objProjeto.fcInserirProjeto Then Return False

            For intAn = 0 To ProjetoAtual.QtdeAnunciadores - 1
                ' After a save both sets may hold the same object, which then gets the new keys
                ' once for both.
                vetAnunciadores(intAn).NomeProjeto = strNomeNovo
                If Not vetAnunciadores(intAn).fcInserirAnunciador Then Return False
                ' The new row's AutoNumber is read back by project and annunciator name.
                If Not vetAnunciadores(intAn).fcObterIDAnunciador Then Return False
                vetAnunciadoresAberto(intAn).NomeProjeto = strNomeNovo
                vetAnunciadoresAberto(intAn).IDAnunciador = vetAnunciadores(intAn).IDAnunciador
                For intPt = 1 To vetAnunciadores(intAn).QtdePontos
                    Pontos(intAn, intPt).NomeProjeto = strNomeNovo
                    Pontos(intAn, intPt).IDAnunciador = vetAnunciadores(intAn).IDAnunciador
                    If Not Pontos(intAn, intPt).fcInserirPonto Then Return False
                Next
                For intPt = 1 To vetAnunciadoresAberto(intAn).QtdePontos
                    PontosAberto(intAn, intPt).NomeProjeto = strNomeNovo
                    PontosAberto(intAn, intPt).IDAnunciador = vetAnunciadores(intAn).IDAnunciador
                Next
            Next

            ProjetoAtual = objProjeto
            stBrPrincipal.Panels(2).Text = vetTextosIdioma(0) & ": " & strNomeNovo
            frmProjetoEX.lblRespNomeProjeto.Text = strNomeNovo

            ' The edits are written by the offline save, also when online (text 302).
            isOnline = False
            fcSalvarProjeto()
            isOnline = boolOnline
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim swTextWriter As New StreamWriter(g_DataFilesFolder & "\" & "error.log", True, New System.Text.UnicodeEncoding)
            swTextWriter.WriteLine(Now & "  -  " & ex.ToString)
            swTextWriter.Close()
            Return False
        End Try
    End Function

#End Region

End Class
