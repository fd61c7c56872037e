' Handles the buttons of the point-configuration form for the annunciator that is currently open,
' picked by intAnunciadorAtual in vetAnunciadoresAberto. A point's data is kept in three places
' that must agree: the PontosAberto array, indexed by 1-based point number; the DsPonto1 dataset
' behind the dgPontos grid, indexed by 0-based row; and the preview label in vetLabelsAnOrdem.
' Manual edits and the Excel import both write to all three, trimming text to widths chosen by the
' annunciator model string. Export, send and formation actions pass the work to routines chosen in
' the same way. Errors are shown in a message box, and the apply and import handlers also append
' them to error.log.
Imports Microsoft.Office.Interop
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Threading

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

#Region "Constantes"
#End Region

#Region "Variaveis privadas"
#End Region

#Region " Subrotinas "
    ''' <summary>
    ''' Copies the edit boxes of the selected grid row into PontosAberto, the dataset row and the
    ''' preview label, then repaints point colours for the models that need it.
    ''' </summary>
    Private Sub btAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAplicar.Click

        Try

            ' An empty field becomes one space before it is stored. PontosAberto and the dataset
            ' keep that space even after the text boxes are cleared again further down.
            If txtBxTagPonto.Text = "" Then txtBxTagPonto.Text = " "
            If txtBxDescricaoPonto.Text = "" Then txtBxDescricaoPonto.Text = " "

            ' The grid row is 0-based and PontosAberto is indexed by point number, hence the +1:
            ' grid row 0 is point 1.
            PontosAberto(intAnunciadorAtual, dgPontos.CurrentCell.RowNumber + 1).Tag = txtBxTagPonto.Text
            PontosAberto(intAnunciadorAtual, dgPontos.CurrentCell.RowNumber + 1).Descricao = txtBxDescricaoPonto.Text

            ' PontosAberto stores the colour as the combo index (0, 1, ...). The dataset gets the
            ' combo's display text instead, so the grid shows the colour name.
            PontosAberto(intAnunciadorAtual, dgPontos.CurrentCell.RowNumber + 1).Cor = cmbBxCorPonto.SelectedIndex

            Me.DsPonto1.Ponto(dgPontos.CurrentRowIndex).Tag = txtBxTagPonto.Text
            Me.DsPonto1.Ponto(dgPontos.CurrentRowIndex).Descricao = txtBxDescricaoPonto.Text
            Me.DsPonto1.Ponto(dgPontos.CurrentRowIndex).Cor = cmbBxCorPonto.Text

            ' With ShowTag on, the label shows the tag. Otherwise it shows the description cut to
            ' the model's width: for example, a 40-character description shows its first 26
            ' characters on an ME3011c. A model outside the listed ones leaves the label
            ' unchanged.
            If xml.obterConfig("ShowTag") Then

                vetLabelsAnOrdem(dgPontos.CurrentCell.RowNumber + 1).Text = txtBxTagPonto.Text

            Else

                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    vetLabelsAnOrdem(dgPontos.CurrentCell.RowNumber + 1).Text = Mid(txtBxDescricaoPonto.Text, 1, 30)
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or _
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or _
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Then
                    vetLabelsAnOrdem(dgPontos.CurrentCell.RowNumber + 1).Text = Mid(txtBxDescricaoPonto.Text, 1, 26)
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or _
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or _
                    vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    vetLabelsAnOrdem(dgPontos.CurrentCell.RowNumber + 1).Text = Mid(txtBxDescricaoPonto.Text, 1, 60)
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                    vetLabelsAnOrdem(dgPontos.CurrentCell.RowNumber + 1).Text = Mid(txtBxDescricaoPonto.Text, 1, 20)
                End If
            End If

            'os espacos em branco foram colocados para manter o alinhamento dos labels
            'neste ponto, gostariamos que estes dados estivessem limpos para determinada operacao.
            If txtBxTagPonto.Text = " " Then txtBxTagPonto.Text = ""
            If txtBxDescricaoPonto.Text = " " Then txtBxDescricaoPonto.Text = ""

            ' Only the c variants and ME3011e repaint colours through fcAtualizarCorPonto3011c_e.
            ' The call is passed intUltimoPonto, not the edited row.
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or _
            vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or _
            vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or _
            vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then fcAtualizarCorPonto3011c_e(intUltimoPonto)

        Catch ex As Exception
            ' The failure is reported, then appended with a timestamp to error.log in the data
            ' folder, written as UTF-16 text.
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim sw As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            sw.WriteLine(Now & "  -  " & ex.ToString())
            sw.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Imports point number, tag, description and colour from an Excel workbook into PontosAberto
    ''' and the dataset. It drives Excel through COM, shows progress on pgBrTempoOperacao and
    ''' restores the thread culture and buttons whether the import succeeds or fails.
    ''' </summary>
    Private Sub btImportarExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportarExcel.Click

        Try

            Dim strNomeArquivo As String = String.Empty                 'nome de arquivo do Excel
            Dim intIndice As Integer                                    'indice de pontos no arquivo Excel
            Dim appExcel As Excel.Application                           'objeto do Excel
            Dim wb As Excel.Workbook                                    'workbook (pasta de trabalho do Excel)
            Dim rngPontos As Excel.Range                                'range com tags, descricao e cor do ponto
            Dim rngCor As Excel.Range                                   'range com a cor do ponto
            Dim strIdioma As String                                     'idioma das mensagens de erro nos dados recebidos (pelo XML)
            Dim currentCultureThread As CultureInfo                     'culture info do thread atual
            Dim usaCulture As CultureInfo                               'culture info para operacoes com o Excel
            Dim dblPercent, dblProgressValue As Double                  'atualizacao dos percentuais das cores
            Dim intQtdePontosProcessar As Integer                      'total de pontos para processar (cabe ao anunciador)
            Dim intIndexPonto As Integer                                'numero do ponto atual
            Dim intCor As Integer                                       'cor do ponto atual (convertido)
            Dim strTag, strDescricao As String                          'tag e descricao do ponto atual
            Dim r As Integer                                            'indice de leitura no arquivo Excel

            ' The dialog opens on the desktop. Cancelling it does nothing.
            OFDLocalExcel.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            If OFDLocalExcel.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If File.Exists(OFDLocalExcel.FileName) Then

                    strNomeArquivo = OFDLocalExcel.FileName

                    intIndice = 0

                    appExcel = New Excel.ApplicationClass
                    wb = Nothing
                    rngPontos = Nothing
                    rngCor = Nothing
                    strIdioma = String.Empty

                    'setar a cultura para o padrao americano, 
                    'dependendo do idioma do Windows, as opcoes de erro das colunas nao funcionam
                    currentCultureThread = Thread.CurrentThread.CurrentCulture
                    ' While Excel is in use, the thread culture follows Excel's UI language. It is
                    ' restored on both the failure path and the success path.
                    usaCulture = New CultureInfo(appExcel.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
                    Thread.CurrentThread.CurrentCulture = usaCulture

                    Try
                        'abrir arquivo Excel
                        wb = appExcel.Workbooks.Open(strNomeArquivo)

                        ' The import and export buttons are hidden so neither can start while the
                        ' import runs. DoEvents lets the form repaint, since the work runs on the
                        ' UI thread.
                        btImportarExcel.Visible = False
                        btExportToXFDF.Visible = False
                        pgBrTempoOperacao.Value = 0
                        pgBrTempoOperacao.Visible = True
                        Application.DoEvents()

                        ' Cell D2 of the sheet holds the number of points in the file. If it is
                        ' empty, CInt gives 0 and no rows are read.
                        rngPontos = wb.Application.Cells(2, 4)

                        If rngPontos.Value Is Nothing Then
                            strIdioma = ""
                        Else
                            strIdioma = CStr(rngPontos.Value())
                        End If

                        intIndice = CInt(rngPontos.Value())

                        intIndexPonto = 0
                        strTag = String.Empty
                        strDescricao = String.Empty
                        intCor = 3
                        intQtdePontosProcessar = 0

                        ' The count is capped at the open annunciator's QtdePontos. A file listing
                        ' 64 points, loaded into a 32-point unit, reads only 32 rows.
                        If intIndice > vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos Then
                            intQtdePontosProcessar = vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                        Else
                            intQtdePontosProcessar = intIndice
                        End If

                        ' The bar has n+1 equal steps, one taken here and one per row. With n = 3,
                        ' each step is 25, and the bar goes 25, 50, 75 and then 100 after the last
                        ' row.
                        dblPercent = 100 / (intQtdePontosProcessar + 1)
                        dblProgressValue = 0

                        dblProgressValue = dblProgressValue + dblPercent
                        pgBrTempoOperacao.Value = dblProgressValue
                        Application.DoEvents()

                        rngPontos = wb.Application.Range("B5", "D" & 5 + intQtdePontosProcessar)
                        rngCor = wb.Application.Range("I5", "I" & 5 + intQtdePontosProcessar)

                        For r = 1 To intQtdePontosProcessar

                            ' A blank point number becomes 0. The dataset lookup at index -1 below
                            ' then fails, and that row is dropped by the inner catch.
                            intIndexPonto = IIf(rngPontos.Cells(r, 1).Value = Nothing, 0, rngPontos.Cells(r, 1).Value)

                            'testa se ha tag ou descricao na linha da tabela, senao, caractere invalido no IDXML
                            strTag = IIf(rngPontos.Cells(r, 2).Value = Nothing, "", rngPontos.Cells(r, 2).Value)

                            ' An empty tag or description is stored as one space so the XML data
                            ' never gets an empty field.
                            If strTag.Length = 0 Then strTag = " "

                            ' The tag is cut to the model's line length constant. A model not
                            ' listed keeps the full text.
                            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                                strTag = Mid(strTag, 1, QTDECARACTERLINHA_B)
                            ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or _
                            vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or _
                            vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Then
                                strTag = Mid(strTag, 1, QTDECARACTERLINHA_C)
                            ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or _
                            vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or _
                            vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                                strTag = Mid(strTag, 1, QTDECARACTERLINHA_D)
                            ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                                strTag = Mid(strTag, 1, QTDECARACTERLINHA_E)
                            End If

                            strDescricao = IIf(rngPontos.Cells(r, 3).Value = Nothing, "", rngPontos.Cells(r, 3).Value)

                            If strDescricao.Length = 0 Then strDescricao = " "

                            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or _
                            vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or _
                            vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                                'para o modelo "c", como nao possui cor para cada ponto, mantemos a cor inicial com o padrao 
                                intCor = 0
                            Else
                                intCor = IIf(rngCor.Cells(r, 1).Value = Nothing, "3", rngCor.Cells(r, 1).Value - 1)
                            End If

                            ' Errors on a single row are swallowed so one bad row does not stop
                            ' the import. Fields assigned before the failing statement keep their
                            ' new values.
                            Try
                                PontosAberto(intAnunciadorAtual, intIndexPonto).Tag = strTag
                                PontosAberto(intAnunciadorAtual, intIndexPonto).Descricao = strDescricao
                                PontosAberto(intAnunciadorAtual, intIndexPonto).Cor = intCor

                                DsPonto1.Ponto(intIndexPonto - 1).Tag = strTag
                                DsPonto1.Ponto(intIndexPonto - 1).Descricao = strDescricao

                                DsPonto1.Ponto(intIndexPonto - 1).Cor = intCor

                                ' The dataset shows the colour as its localized name, texts 118 to
                                ' 122 for codes 0 to 4. Any other code stays as the number.
                                If DsPonto1.Ponto(intIndexPonto - 1).Cor = "0" Then
                                    DsPonto1.Ponto(intIndexPonto - 1).Cor = vetTextosIdioma(118)
                                ElseIf DsPonto1.Ponto(intIndexPonto - 1).Cor = "1" Then
                                    DsPonto1.Ponto(intIndexPonto - 1).Cor = vetTextosIdioma(119)
                                ElseIf DsPonto1.Ponto(intIndexPonto - 1).Cor = "2" Then
                                    DsPonto1.Ponto(intIndexPonto - 1).Cor = vetTextosIdioma(120)
                                ElseIf DsPonto1.Ponto(intIndexPonto - 1).Cor = "3" Then
                                    DsPonto1.Ponto(intIndexPonto - 1).Cor = vetTextosIdioma(121)
                                ElseIf DsPonto1.Ponto(intIndexPonto - 1).Cor = "4" Then
                                    DsPonto1.Ponto(intIndexPonto - 1).Cor = vetTextosIdioma(122)
                                End If

                            Catch ex As Exception
                            End Try

                            dblProgressValue = dblProgressValue + dblPercent
                            ' Rounding in the running sum can push it past 100, which the progress
                            ' bar would reject.
                            If dblProgressValue > 100 Then dblProgressValue = 100
                            pgBrTempoOperacao.Value = dblProgressValue
                            Application.DoEvents()

                        Next

                        ' The operational view is refreshed, and the cell-changed handler is
                        ' called directly so the edit boxes show the imported data for the current
                        ' row.
                        fcExibirModoOperacional()
                        dgPontos_CurrentCellChanged(sender, e)

                        pgBrTempoOperacao.Value = 100
                        Application.DoEvents()
                        MessageBox.Show(vetTextosIdioma(281), strNomeSoftware, MessageBoxButtons.OK, MessageBoxIcon.Information)

                        btImportarExcel.Visible = True
                        btExportToXFDF.Visible = True
                        pgBrTempoOperacao.Visible = False
                        Application.DoEvents()

                    Catch ex As Exception
                        ' On failure the culture and buttons are restored and Excel is shut down.
                        ' The exception is then rethrown to the outer catch, which reports and
                        ' logs it.
                        Thread.CurrentThread.CurrentCulture = currentCultureThread
                        btImportarExcel.Visible = True
                        btExportToXFDF.Visible = True
                        pgBrTempoOperacao.Visible = False
                        appExcel.Quit()
                        appExcel = Nothing
                        Throw ex
                    End Try

                    ' Excel is closed with a one-second pause on either side. The references are
                    ' then released and the original culture comes back.
                    Thread.Sleep(1000)
                    appExcel.Quit()
                    Thread.Sleep(1000)

                    rngPontos = Nothing
                    rngCor = Nothing
                    appExcel = Nothing
                    wb = Nothing

                    Thread.CurrentThread.CurrentCulture = currentCultureThread

                Else
                    ' The chosen path no longer exists, so an error text is shown and Excel is
                    ' never started.
                    MessageBox.Show(vetTextosIdioma(277), strNomeSoftware, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim sw As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            sw.WriteLine(Now & "  -  " & ex.ToString())
            sw.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs only when the folder dialog is confirmed. The generator is picked by the same model
    ''' groups that set the label widths.
    ''' </summary>
    Private Sub btExportToXFDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExportToXFDF.Click

        If FBDSaveXFDF.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' The generator depends on the model. An unknown model writes nothing, and any
                ' error is shown in a message.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then

                    fcGeraXFDFME3011b()

                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or _
                vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or _
                vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Then

                    fcGeraXFDFME3011c()

                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or _
                vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or _
                vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then

                    fcGeraXFDFME3011d()

                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then

                    fcGeraXFDFME3011e()

                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' After the user confirms, every point is sent through fcAtualizarTodosPontos. Then the Tag
    ''' marker on each label from 1 to QtdePontos is reset to 0 and the form returns to
    ''' configuration mode.
    ''' </summary>
    Private Sub btEnviarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnviarTodos.Click

        If MsgBox(vetTextosIdioma(199), MsgBoxStyle.OkCancel, strNomeSoftware) = MsgBoxResult.Ok Then
            Dim intIndLabel As Integer
            fcAtualizarTodosPontos()
            For intIndLabel = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                vetLabelsAnOrdem(intIndLabel).Tag = 0
            Next
            fcExibirModoConfiguracao()
        End If
    End Sub
    ''' <summary>
    ''' Works like the send-all handler but without a confirmation prompt, and it sends through
    ''' fcAtualizarPontosSelecionados. The label Tag markers are reset to 0 afterwards in the same
    ''' way.
    ''' </summary>
    Private Sub btEnviarPontosSelecionados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnviarPontosSelecionados.Click
        Dim intIndLabel As Integer

        fcAtualizarPontosSelecionados()
        For intIndLabel = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
            vetLabelsAnOrdem(intIndLabel).Tag = 0
        Next
        fcExibirModoConfiguracao()
    End Sub
    ''' <summary>
    ''' Builds a new formation string from the chosen formation and its element list, then passes it
    ''' to fcChangeME3011dFormation. It does nothing until carregadoForm is set or if the dialog is
    ''' not confirmed.
    ''' </summary>
    Private Sub btChangeFormation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChangeFormation.Click
        Dim strNovaFormacao As String
        Dim frmElementosFormacaoDisponivel As frmConfiguraFormacao3011d
        Dim strElemento As String

        If carregadoForm Then

            frmElementosFormacaoDisponivel = New frmConfiguraFormacao3011d(Me.lblCurrentFormation.Text)
            If frmElementosFormacaoDisponivel.ShowDialog() <> DialogResult.OK Then Exit Sub

            ' Each entry keeps only the text before its first space, and the entries are joined
            ' with "|". For example, "F2 xyz" with items "A1 p" and "B3 q" gives "F2|A1|B3". Every
            ' text must contain a space: without one, InStr returns 0 and Mid gets a length of -1,
            ' which raises an error.
            strNovaFormacao = Mid(frmElementosFormacaoDisponivel.cmbBxFormacao.Text, 1, InStr(frmElementosFormacaoDisponivel.cmbBxFormacao.Text, " ") - 1)

            For Each strElemento In frmElementosFormacaoDisponivel.lstBxFormacao.Items
                strNovaFormacao = strNovaFormacao & "|" & Mid(strElemento, 1, InStr(strElemento, " ") - 1)
            Next

            fcChangeME3011dFormation(strNovaFormacao)
        End If

    End Sub

    ''' <summary>
    ''' The VAC and VDC alarm panels take turns, so only one of them is visible at a time.
    ''' </summary>
    Private Sub btVAC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVAC.Click
        pnAlarmeVAC.Visible = True
        pnAlarmeVDC.Visible = False
    End Sub

    Private Sub btVDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVDC.Click
        pnAlarmeVAC.Visible = False
        pnAlarmeVDC.Visible = True
    End Sub


#End Region
End Class
