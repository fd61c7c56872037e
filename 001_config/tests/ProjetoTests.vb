Imports System.Collections.Generic
Imports System.Linq
Imports System.Reflection
Imports config

''' <summary>
''' The Project menu and toolbar: new, open, save, save as, close, delete and default
''' values, through the menu items and toolbar buttons of the main window, with the program's
''' dialogs answered by RespostasProjeto. Each test gets its own data folder under the scratch
''' XDG_DATA_HOME, holding a fresh copy of the database.
''' </summary>
Public Class ProjetoTests
    Implements IDisposable

    Private frm As frmPrincipal
    Private resp As New RespostasProjeto

    ''' <summary>
    ''' The program starts as installed, offline, with one port (a plain file COM1 for the Rs232
    ''' stand-in, which then fails to open quietly) and no default project; the project window
    ''' needs the main window shown.
    ''' </summary>
    Public Sub New()
        Dim stBin As String = AppDomain.CurrentDomain.BaseDirectory
        Dim stPortas As String = Path.Combine(Path.GetTempPath(), "h9-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(stPortas)
        File.WriteAllText(Path.Combine(stPortas, "COM1"), "")
        Environment.SetEnvironmentVariable("ME3011_COM_DIR", stPortas)
        [Global].g_DataFilesFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "h9-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory([Global].g_DataFilesFolder)
        For Each stArq As String In {"DBHMBMEC.mdb", "str.selbevio", "Deutsch.txt", "English.txt", "Español.txt", "Português.txt", "ListId.txt"}
            File.Copy(Path.Combine(stBin, stArq), Path.Combine([Global].g_DataFilesFolder, stArq))
            File.SetLastWriteTime(Path.Combine([Global].g_DataFilesFolder, stArq), Now) ' newer than the install folder, as after a real first run
        Next
        Call New Config().alterarConfig("Linguagem", "English")
        [Global].UsuarioAtual = Nothing
        [Global].ProjetoAtual = New Projeto
        [Global].frmProjetoCarregado = False
        [Global].isOnline = False

        resp.Respostas(GetType(frmTipoConexao)) = Clicar("btOK")
        frm = New frmPrincipal
        frm.Show()
        Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Do While (resp.Respostas.Count > 0 OrElse Application.OpenForms.OfType(Of frmTipoConexao)().Any()) AndAlso sw.ElapsedMilliseconds < 60000
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.False([Global].isOnline)
        Assert.Empty(resp.Textos)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If [Global].frmProjetoCarregado Then
            resp.Botao = "No"
            [Global].frmProjetoEX.Close()
        End If
        resp.Dispose()
        Environment.SetEnvironmentVariable("ME3011_COM_DIR", Nothing)
        ' Closing the main window ends the process (frmPrincipal_Closed), so it is only hidden.
        frm.Hide()
    End Sub

    Private Shared Function Campo(ByVal obj As Object, ByVal nome As String) As Object
        Return obj.GetType().GetProperty(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(obj, Nothing)
    End Function

    ''' <summary>A click on a toolbar button, as the toolbar raises it.</summary>
    Private Sub BotaoBarra(ByVal nome As String)
        Dim tb As ToolBar = CType(Campo(frm, "TBrBotoes"), ToolBar)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tb, New Object() {New ToolBarButtonClickEventArgs(CType(Campo(frm, nome), ToolBarButton))})
    End Sub

    ''' <summary>
    ''' The save ends its wait thread with Abort and goes on; the wait window closes and the main
    ''' window is enabled again on that thread shortly after.
    ''' </summary>
    Private Sub EsperarSalvar()
        Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Do Until (frm.Enabled AndAlso Application.OpenForms.OfType(Of frmAguarde)().Count() = 0) OrElse sw.ElapsedMilliseconds > 10000
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.True(frm.Enabled)
        Assert.Empty(Application.OpenForms.OfType(Of frmAguarde)())
    End Sub

    Private Sub Menu(ByVal nome As String)
        CType(Campo(frm, nome), MenuItem).PerformClick()
    End Sub

    ''' <summary>
    ''' Fills the new project form with the panels given as name, model, formation, and ends it
    ''' with the button named.
    ''' </summary>
    Private Sub NovoProjeto(ByVal nome As String, ByVal botao As String, ByVal ParamArray paineis()() As String)
        resp.Respostas(GetType(frmNovoProjeto)) = Sub(f)
                                                     CType(Campo(f, "txtBxNomeProjeto"), TextBox).Text = nome
                                                     For Each painel As String() In paineis
                                                         CType(Campo(f, "txtBxNomeAnunciador"), TextBox).Text = painel(0)
                                                         CType(Campo(f, "cmbBxModelo"), ComboBox).Text = painel(1)
                                                         CType(Campo(f, "cmbBxFormacao"), ComboBox).Text = painel(2)
                                                         CType(Campo(f, "btAdicionar"), Button).PerformClick()
                                                     Next
                                                     CType(Campo(f, botao), Button).PerformClick()
                                                 End Sub
        BotaoBarra("TBBtNovo")
    End Sub

    ''' <summary>Selects the project in the open project form, then runs acao on the form.</summary>
    Private Sub AbrirProjeto(ByVal nome As String, ByVal acao As Action(Of Form))
        resp.Respostas(GetType(frmAbrirProjeto)) = Sub(f)
                                                      CType(Campo(f, "lstBxProjetos"), ListBox).SelectedItem = nome
                                                      acao(f)
                                                  End Sub
        Menu("mnuItAbrir")
    End Sub

    Private Shared Function Clicar(ByVal nome As String) As Action(Of Form)
        Return Sub(f) CType(Campo(f, nome), Button).PerformClick()
    End Function

    Private Shared Function Projetos() As List(Of String)
        Dim lst As New List(Of String)
        For Each linha As DataRow In Projeto.fcObterProjetos().Tables("Projeto").Rows
            lst.Add(CStr(linha("NomeProjeto")))
        Next
        Return lst
    End Function

    ''' <summary>The tag of a point as the database holds it.</summary>
    Private Shared Function TagGravada(ByVal projeto As String, ByVal idAnunciador As Integer, ByVal numPonto As Integer) As String
        Dim objPonto As New Ponto(projeto, idAnunciador, numPonto)
        Assert.True(objPonto.fcObterPonto())
        Return objPonto.Tag
    End Function

    <Fact>
    Public Sub NovoProjetoComDoisPaineisECriadoEAberto()
        NovoProjeto("Usina", "btCriarAbrir", {"Sala 1", "ME3011b", "4v x 4h"}, {"Sala 2", "ME3011c", "28 " & [Global].vetTextosIdioma(110)})

        Assert.True([Global].frmProjetoCarregado)
        Assert.Equal("Usina", [Global].ProjetoAtual.NomeProjeto)
        Assert.Equal(2, [Global].ProjetoAtual.QtdeAnunciadores)
        Assert.Equal("Sala 1", [Global].vetAnunciadoresAberto(0).NomeAnunciador)
        ' The database keeps the grid text; 28 points of a c panel are 8 rows by 4 columns.
        Assert.Equal("8v x 4h", [Global].vetAnunciadores(1).Formacao)
        Assert.Equal(4, [Global].vetAnunciadores(1).FormacaoH)
        Assert.Equal(28, [Global].vetAnunciadoresAberto(1).QtdePontos)
        Assert.Equal(12, [Global].vetAnunciadoresAberto(0).QtdePontos)
        Assert.NotNull([Global].PontosAberto(1, 28))
        Assert.Equal(0, [Global].intAnunciadorAtual)
        ' Open state: new and open are blocked, save and close are allowed.
        Assert.False(CType(Campo(frm, "mnuItNovo"), MenuItem).Enabled)
        Assert.True(CType(Campo(frm, "mnuItFechar"), MenuItem).Enabled)
        Assert.Empty(resp.Textos)
    End Sub

    <Fact>
    Public Sub NomesRepetidosEFormacaoPequenaSaoRecusados()
        Dim intItens As Integer
        NovoProjeto("Usina", "btCriar", {"Sala", "ME3011b", "4v x 4h"})
        Assert.False([Global].frmProjetoCarregado)

        resp.Respostas(GetType(frmNovoProjeto)) = Sub(f)
                                                     Dim nud As NumericUpDown = CType(Campo(f, "nUDQtdePontos"), NumericUpDown)
                                                     CType(Campo(f, "txtBxNomeProjeto"), TextBox).Text = "Usina"
                                                     CType(Campo(f, "txtBxNomeAnunciador"), TextBox).Text = "Sala"
                                                     ' The name is already a panel of "Usina" in the database.
                                                     CType(Campo(f, "btAdicionar"), Button).PerformClick()
                                                     CType(Campo(f, "txtBxNomeProjeto"), TextBox).Text = "Outra"
                                                     CType(Campo(f, "cmbBxModelo"), ComboBox).Text = "ME3011e"
                                                     nud.Value = 17
                                                     CType(Campo(f, "btAdicionar"), Button).PerformClick()
                                                     nud.Value = 16
                                                     CType(Campo(f, "btAdicionar"), Button).PerformClick()
                                                     CType(Campo(f, "txtBxNomeAnunciador"), TextBox).Text = "sala"
                                                     CType(Campo(f, "btAdicionar"), Button).PerformClick()
                                                     intItens = CType(Campo(f, "lstVwAnunciadores"), ListView).Items.Count
                                                     ' A project name already saved: text 13, the form stays.
                                                     CType(Campo(f, "txtBxNomeProjeto"), TextBox).Text = "usina"
                                                     CType(Campo(f, "btCriar"), Button).PerformClick()
                                                     CType(Campo(f, "btCancelar"), Button).PerformClick()
                                                 End Sub
        BotaoBarra("TBBtNovo")
        Assert.Equal(New String() {[Global].vetTextosIdioma(257), [Global].vetTextosIdioma(111), [Global].vetTextosIdioma(257), [Global].vetTextosIdioma(13)}, resp.Textos.ToArray())
        Assert.Equal(1, intItens)
        Assert.Equal(New String() {"Usina"}, Projetos().ToArray())
    End Sub

    <Fact>
    Public Sub TagSalvaVoltaAoReabrir()
        NovoProjeto("Usina", "btCriarAbrir", {"Sala", "ME3011b", "4v x 4h"})
        Dim intId As Integer = [Global].vetAnunciadores(0).IDAnunciador
        [Global].PontosAberto(0, 3).Tag = "BOMBA 3"
        [Global].PontosAberto(0, 3).Filtro = 2.5
        BotaoBarra("TBBtSalvar")
        EsperarSalvar()
        Assert.Equal("BOMBA 3", TagGravada("Usina", intId, 3))
        ' The saved set keeps the b panel's filter in steps of 2.5 ms.
        Assert.Equal(2.5, [Global].Pontos(0, 3).Filtro)

        ' Exit goes through the project window's Closing: Cancel keeps the program and project.
        resp.Botao = "Cancel"
        Menu("mnuItSair")
        Assert.True([Global].frmProjetoCarregado)
        Assert.Equal([Global].vetTextosIdioma(183), resp.Textos(0))

        ' Closing without saving drops the edit made after the save.
        [Global].PontosAberto(0, 3).Tag = "BOMBA 4"
        resp.Botao = "No"
        BotaoBarra("TBBtFechar")
        Assert.False([Global].frmProjetoCarregado)
        Assert.Equal("", [Global].ProjetoAtual.NomeProjeto)
        Assert.True(CType(Campo(frm, "mnuItAbrir"), MenuItem).Enabled)

        AbrirProjeto("Usina", Clicar("btAbrir"))
        Assert.True([Global].frmProjetoCarregado)
        Assert.Equal("BOMBA 3", [Global].PontosAberto(0, 3).Tag)

        ' Closing with Yes saves after the project is closed, with no message but the question.
        [Global].PontosAberto(0, 3).Tag = "BOMBA 5"
        resp.Textos.Clear()
        resp.Botao = "Yes"
        BotaoBarra("TBBtFechar")
        EsperarSalvar()
        Assert.False([Global].frmProjetoCarregado)
        Assert.Equal(New String() {[Global].vetTextosIdioma(183)}, resp.Textos.ToArray())
        Assert.Equal("BOMBA 5", TagGravada("Usina", intId, 3))
    End Sub

    <Fact>
    Public Sub SalvarComoDeixaDoisProjetos()
        NovoProjeto("Usina", "btCriarAbrir", {"Sala 1", "ME3011b", "4v x 4h"}, {"Sala 2", "ME3011e", "16 " & [Global].vetTextosIdioma(110)})
        Dim intIdAntigo As Integer = [Global].vetAnunciadores(1).IDAnunciador
        [Global].PontosAberto(1, 16).Tag = "NOVA"

        resp.Respostas(GetType(Form)) = Sub(f)
                                            For Each c As Control In f.Controls
                                                If TypeOf c Is TextBox Then c.Text = "Usina B"
                                            Next
                                            For Each c As Control In f.Controls
                                                If TypeOf c Is Button AndAlso CType(f, Form).AcceptButton Is c Then CType(c, Button).PerformClick()
                                            Next
                                        End Sub
        Menu("mnuItSalvarComo")
        EsperarSalvar()

        Assert.Equal(New String() {"Usina", "Usina B"}, Projetos().ToArray())
        Assert.Equal("Usina B", [Global].ProjetoAtual.NomeProjeto)
        Assert.NotEqual(intIdAntigo, [Global].vetAnunciadoresAberto(1).IDAnunciador)
        ' The copy has the edit; the project under the old name keeps its last saved state.
        Assert.Equal("NOVA", TagGravada("Usina B", [Global].vetAnunciadoresAberto(1).IDAnunciador, 16))
        Assert.Equal(" ", TagGravada("Usina", intIdAntigo, 16))
        Assert.Equal(2, CType(New Projeto("Usina B").fcObterAnunciadores(), dsAnunciador).Anunciador.Count)

        ' A name already used is refused with text 13 and the open project stays.
        Assert.False(frm.fcSalvarComoProjeto("usina"))
        Assert.Equal([Global].vetTextosIdioma(13), resp.Textos(0))
        Assert.Equal("Usina B", [Global].ProjetoAtual.NomeProjeto)
    End Sub

    <Fact>
    Public Sub OnlineSalvarPerguntaSobrescreverOuRenomear()
        NovoProjeto("Usina", "btCriarAbrir", {"Sala", "ME3011b", "4v x 4h"})
        Dim intId As Integer = [Global].vetAnunciadores(0).IDAnunciador
        [Global].isOnline = True

        [Global].PontosAberto(0, 1).Tag = "A"
        resp.Respostas(GetType(frmEscolhaSalvar)) = Clicar("btOK")
        BotaoBarra("TBBtSalvar")
        EsperarSalvar()
        Assert.Equal("A", TagGravada("Usina", intId, 1))

        [Global].PontosAberto(0, 1).Tag = "B"
        resp.Respostas(GetType(frmEscolhaSalvar)) = Sub(f)
                                                       CType(Campo(f, "rdBtRenomear"), RadioButton).Checked = True
                                                       CType(Campo(f, "txtBxNomeProjeto"), TextBox).Text = "Usina 2"
                                                       CType(Campo(f, "btOK"), Button).PerformClick()
                                                   End Sub
        BotaoBarra("TBBtSalvar")
        EsperarSalvar()
        Assert.Equal(New String() {"Usina", "Usina 2"}, Projetos().ToArray())
        Assert.Equal("A", TagGravada("Usina", intId, 1))
        Assert.Equal("B", TagGravada("Usina 2", [Global].vetAnunciadoresAberto(0).IDAnunciador, 1))
        Assert.True([Global].isOnline)
        Assert.Empty(resp.Textos)

        ' Closing with Yes offers to write over the open project, under its name.
        Dim intId2 As Integer = [Global].vetAnunciadoresAberto(0).IDAnunciador
        Dim boolSobrescrever As Boolean
        Dim stNome As String = Nothing
        [Global].PontosAberto(0, 1).Tag = "C"
        resp.Respostas(GetType(frmEscolhaSalvar)) = Sub(f)
                                                       Dim rd As RadioButton = CType(Campo(f, "rdBtSobrescrever"), RadioButton)
                                                       boolSobrescrever = rd.Enabled And rd.Checked
                                                       stNome = CType(Campo(f, "txtBxNomeProjeto"), TextBox).Text
                                                       If boolSobrescrever Then CType(Campo(f, "btOK"), Button).PerformClick() Else f.Close()
                                                   End Sub
        resp.Botao = "Yes"
        BotaoBarra("TBBtFechar")
        EsperarSalvar()
        Assert.True(boolSobrescrever)
        Assert.Equal("Usina 2", stNome)
        Assert.Equal("C", TagGravada("Usina 2", intId2, 1))
        Assert.Equal(New String() {[Global].vetTextosIdioma(183)}, resp.Textos.ToArray())
    End Sub

    <Fact>
    Public Sub ExcluirProjetoPadraoLevaPaineisEPontos()
        NovoProjeto("Usina", "btCriar", {"Sala", "ME3011b", "4v x 4h"})
        NovoProjeto("Outra", "btCriar", {"Sala", "ME3011b", "4v x 4h"})
        Dim objAnunciador As New Anunciador
        objAnunciador.NomeProjeto = "Usina"
        objAnunciador.NomeAnunciador = "Sala"
        Assert.True(objAnunciador.fcObterIDAnunciador())

        ' Marked as the project opened at start through Edit and Apply.
        AbrirProjeto("Usina", Sub(f)
                                  CType(Campo(f, "btEditar"), Button).PerformClick()
                                  CType(Campo(f, "chkBxProjetoPadrao"), CheckBox).Checked = True
                                  CType(Campo(f, "btAplicar"), Button).PerformClick()
                                  CType(Campo(f, "btCancelar"), Button).PerformClick()
                              End Sub)
        Assert.Equal("Usina", [Global].xml.obterConfig("Projeto Default"))

        resp.Botao = "Yes"
        AbrirProjeto("Usina", Sub(f)
                                  CType(Campo(f, "btExcluir"), Button).PerformClick()
                                  CType(Campo(f, "btCancelar"), Button).PerformClick()
                              End Sub)

        Assert.Equal(New String() {[Global].vetTextosIdioma(51), [Global].vetTextosIdioma(52)}, resp.Textos.ToArray())
        Assert.Equal(New String() {"Outra"}, Projetos().ToArray())
        Assert.Equal("", [Global].xml.obterConfig("Projeto Default"))
        Assert.Equal(0, CType(New Projeto("Usina").fcObterAnunciadores(), dsAnunciador).Anunciador.Count)
        Assert.Equal(0, CType(objAnunciador.fcObterPontosAnunciador(), dsPonto).Ponto.Count)
        Assert.Equal(1, CType(New Projeto("Outra").fcObterAnunciadores(), dsAnunciador).Anunciador.Count)
    End Sub

    <Fact>
    Public Sub ValorPadraoSoVoltaComSim()
        NovoProjeto("Usina", "btCriarAbrir", {"Sala", "ME3011b", "4v x 4h"})
        [Global].vetAnunciadoresAberto(0).TesteLuminoso = 0
        [Global].vetAnunciadoresAberto(0).EnderecoModbus = 7

        resp.Botao = "No"
        BotaoBarra("TBBtValorPadrao")
        Assert.Equal(7, [Global].vetAnunciadoresAberto(0).EnderecoModbus)

        resp.Botao = "Yes"
        BotaoBarra("TBBtValorPadrao")
        Assert.Equal(New String() {[Global].vetTextosIdioma(280), [Global].vetTextosIdioma(280)}, resp.Textos.ToArray())
        Assert.Equal(1, [Global].vetAnunciadoresAberto(0).TesteLuminoso)
        Assert.Equal(1, [Global].vetAnunciadoresAberto(0).EnderecoModbus)
    End Sub

End Class

''' <summary>
''' Answers the program's dialogs while a test runs: a message box gets the button named Botao
''' (closed when it has none) and its text is kept; a form whose type has an answer gets it once.
''' </summary>
Friend Class RespostasProjeto
    Implements IDisposable

    Public Textos As New List(Of String)
    Public Botao As String = "Yes"
    Public Respostas As New Dictionary(Of Type, Action(Of Form))
    Private vistos As New List(Of Form)
    Private WithEvents tmr As New Timer With {.Interval = 50}

    Public Sub New()
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
        Dim abertos As New List(Of Form)
        Dim resposta As Action(Of Form) = Nothing
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso Not vistos.Contains(f) Then abertos.Add(f)
        Next
        For Each f As Form In abertos
            If f.GetType().Name = "MessageBoxForm" Then
                vistos.Add(f)
                Textos.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                Dim bt As Button = Nothing
                For Each c As Control In f.Controls
                    If TypeOf c Is Button AndAlso c.Text = Botao Then bt = CType(c, Button)
                Next
                If bt Is Nothing Then f.Close() Else bt.PerformClick()
            ElseIf Respostas.TryGetValue(f.GetType(), resposta) Then
                vistos.Add(f)
                Respostas.Remove(f.GetType())
                ' Run after this tick: Mono fires no tick while one runs, and the answer may show
                ' message boxes of its own.
                Dim formulario As Form = f
                Dim acao As Action(Of Form) = resposta
                f.BeginInvoke(New MethodInvoker(Sub() acao(formulario)))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub

End Class
