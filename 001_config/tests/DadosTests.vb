Imports System.Collections.Generic
Imports System.Globalization
Imports System.Reflection
Imports System.Threading

' The tests of config.Tests share [Global].g_DataFilesFolder, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The data classes against a copy of the DBHMBMEC.mdb that the build makes from
''' DBHMBMEC.sql, through the OleDb stand-in, with the shipped settings and language files. Each test
''' gets its own data folder under the scratch XDG_DATA_HOME; message boxes are noted and closed.
''' </summary>
Public Class DadosTests
    Implements IDisposable

    Private lstMensagens As New List(Of String)
    Private strPastaNaSegundaMensagem As String
    Private WithEvents tmrMensagens As New System.Windows.Forms.Timer With {.Interval = 50}

    Public Sub New()
        [Global].g_DataFilesFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "h5-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory([Global].g_DataFilesFolder)
        For Each strArquivo As String In {"DBHMBMEC.mdb", "str.selbevio", "English.txt", "ListId.txt"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, strArquivo), Path.Combine([Global].g_DataFilesFolder, strArquivo))
        Next
        [Global].xml = New Config
        [Global].xml.alterarConfig("Linguagem", "English")
        Call New clsTratamentoIdioma().fcCapturaIdioma()
        tmrMensagens.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrMensagens.Dispose()
    End Sub

    Private Sub tmrMensagens_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrMensagens.Tick
        Dim lstAbertos As New List(Of Form)
        For Each f As Form In Application.OpenForms
            lstAbertos.Add(f)
        Next
        For Each f As Form In lstAbertos
            If f.GetType().Name = "MessageBoxForm" Then
                lstMensagens.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                f.Close()
                If lstMensagens.Count = 2 AndAlso strPastaNaSegundaMensagem IsNot Nothing Then Directory.CreateDirectory(strPastaNaSegundaMensagem)
            End If
        Next
    End Sub

    Private Shared Function NovoUsuario(ByVal login As String, ByVal senha As String, ByVal d As Integer) As Usuario
        Return New Usuario(login, "Operador", "2", senha, d, 1 - d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d)
    End Function

    <Fact>
    Public Sub UsuarioEntraPelaSenhaDeOitoLetrasSemCaixaEControleDeSenhaLiga()
        Assert.False(Usuario.fcGetControleSenha())
        Assert.True(NovoUsuario("Oper", "segredo123", 1).fcInserirUsuario())

        ' Jet keeps the first 8 letters of the password and compares text ignoring case.
        Dim u As Usuario = NovoUsuario("OPER", "SEGREDO1xyz", 0)
        Assert.True(u.fcObterUsuario())
        Assert.Equal("2", u.CategoriaUsuario)
        Assert.Equal(New Integer() {1, 0}, New Integer() {u.NovoProjeto, u.EditarProjeto})
        Assert.False(NovoUsuario("oper", "segredo2", 1).fcObterUsuario())

        ' The update names @Login twice; the parameters still land on their own columns.
        u = NovoUsuario("oper", "segredo1", 0)
        u.NomeUsuario = "Outro"
        u.EditarconfigPontos = 1
        Assert.True(u.fcAtualizarUsuario())
        Dim v As Usuario = NovoUsuario("oper", "segredo1", 1)
        Assert.True(v.fcObterUsuario())
        Assert.Equal("Outro", v.NomeUsuario)
        Assert.Equal(New Integer() {0, 1, 0, 1}, New Integer() {v.NovoProjeto, v.EditarProjeto, v.EditarProtocolo, v.EditarconfigPontos})

        Usuario.fcSetControleSenha(True)
        Assert.True(Usuario.fcGetControleSenha())
        Assert.True(v.fcExcluirUsuario())
        Assert.False(v.fcObterUsuario())
        Assert.Empty(lstMensagens)
    End Sub

    <Fact>
    Public Sub BancoAusenteNaoECriado()
        Dim strBanco As String = Path.Combine([Global].g_DataFilesFolder, "DBHMBMEC.mdb")
        File.Delete(strBanco)
        Assert.True(Usuario.fcGetControleSenha())
        Assert.Single(lstMensagens)
        Assert.StartsWith([Global].vetTextosIdioma(31), lstMensagens(0))
        Assert.False(File.Exists(strBanco))
    End Sub

    <Fact>
    Public Sub ProjetoGravaAtualizaRecusaNomeRepetidoEExclui()
        ' The creation date travels as text of the current culture, here the program's own.
        Dim ciAntes As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pt-BR")
        Try
            Dim dtCriacao As New Date(2024, 3, 15, 10, 30, 0)
            Dim p As New Projeto("Usina", "Painel da usina", CStr(dtCriacao), "padrao", 0)
            Assert.True(p.fcInserirProjeto())
            Assert.False(New Projeto("USINA", "outro", CStr(Now), "x", 0).fcInserirProjeto())
            Assert.Equal(New String() {[Global].vetTextosIdioma(13)}, lstMensagens.ToArray())

            p.DescricaoProjeto = "Nova descricao"
            p.QtdeAnunciadores = 2
            Assert.True(p.fcAtualizarProjeto())
            Dim q As New Projeto("usina")
            Assert.True(q.fcObterProjeto())
            Assert.Equal("Nova descricao", q.DescricaoProjeto)
            Assert.Equal(2, q.QtdeAnunciadores)
            Assert.Equal(dtCriacao, CDate(q.DataCriacao))

            Assert.True(p.fcExcluirProjeto())
            Assert.False(New Projeto("Usina").fcObterProjeto())
            Assert.Single(lstMensagens)
        Finally
            Thread.CurrentThread.CurrentCulture = ciAntes
        End Try
    End Sub

    <Fact>
    Public Sub PainelEPontosVoltamDoBancoNaOrdemDosPontos()
        Dim p As New Projeto("Subestacao", "", CStr(Now), "padrao", 1)
        Assert.True(p.fcInserirProjeto())
        Dim a As New Anunciador
        a.NomeProjeto = "Subestacao"
        a.NomeAnunciador = "Painel 1"
        a.Modelo = "ME3011c+"
        a.Formacao = "A1"
        a.QtdePontos = 2
        a.TempoQS = 1.5
        Assert.True(a.fcInserirAnunciador())
        Assert.True(a.fcObterIDAnunciador())
        Assert.True(a.fcVerificaExisteAnunciador())

        ' Point 2 first: the points come back ordered by number.
        Assert.True(New Ponto("Subestacao", a.IDAnunciador, 2, 1, 1, 0, 3, 4, 5, 6, 1, 0, 1, 0, 0, 0, 0, 0, 0, 0, 0, 0, 7, "TAG2", "", Ponto.corLed.Vermelho).fcInserirPonto())
        Dim pt1 As New Ponto("Subestacao", a.IDAnunciador, 1, 0, 1, 0, 0, 0, 0, 0, 0, 0, 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 1, "TAG1", "Bomba", Ponto.corLed.Amarelo)
        Assert.True(pt1.fcInserirPonto())
        pt1.Cor = Ponto.corLed.Branco
        Assert.True(pt1.fcAtualizarPonto())

        Dim ds As dsPonto = CType(a.fcObterPontosAnunciador(), dsPonto)
        Assert.Equal(2, ds.Ponto.Count)
        Assert.Equal(New Integer() {1, 2}, New Integer() {ds.Ponto(0).NumPonto, ds.Ponto(1).NumPonto})
        Assert.Equal(New Object() {"4", 9}, New Object() {ds.Ponto(0).Cor, ds.Ponto(0).E9})
        Assert.Equal(New Object() {"TAG2", " ", "3", 3.0, 7}, New Object() {ds.Ponto(1).Tag, ds.Ponto(1).Descricao, ds.Ponto(1).Cor, ds.Ponto(1).Filtro, ds.Ponto(1).EntradaFisica})
        Dim pt2 As New Ponto("subestacao", a.IDAnunciador, 2)
        Assert.True(pt2.fcObterPonto())
        Assert.Equal(New Object() {1, 4, "TAG2"}, New Object() {pt2.ModoISA, pt2.Prescaler, pt2.Tag})

        Dim dsA As dsAnunciador = CType(New Projeto("Subestacao").fcObterAnunciadores(), dsAnunciador)
        Assert.Equal(1, dsA.Anunciador.Count)
        Assert.Equal(New Object() {a.IDAnunciador, "Painel 1", "ME3011c+", 2, 1.5}, New Object() {dsA.Anunciador(0).IDAnunciador, dsA.Anunciador(0).NomeAnunciador, dsA.Anunciador(0).Modelo, dsA.Anunciador(0).QtdePontos, dsA.Anunciador(0).TempoQS})
        Assert.Empty(lstMensagens)

        ' A text left as Nothing gives its parameter no value: the insert fails into its Catch.
        Dim b As New Anunciador
        b.NomeProjeto = "Subestacao"
        b.NomeAnunciador = "Painel 2"
        Assert.False(b.fcInserirAnunciador())
        Assert.Single(lstMensagens)

        ' Deleting the project takes its panel and the panel's points with it.
        Assert.True(p.fcExcluirProjeto())
        Assert.Equal(0, a.fcObterPontosAnunciador().Tables("Ponto").Rows.Count)
        Assert.False(a.fcVerificaExisteAnunciador())
        Assert.Single(lstMensagens)
    End Sub

    ''' <summary>
    ''' A language file without a byte-order mark is read as UTF-8, and a language whose file can't
    ''' be written is reported once instead of being retried for ever (a second try would find the
    ''' folder that the second message creates).
    ''' </summary>
    <Fact>
    Public Sub IdiomaSemBOMEmUTF8EIdiomaQueNaoPodeSerGravado()
        File.WriteAllLines(Path.Combine([Global].g_DataFilesFolder, "Galego.txt"), {"Ação", "ME3011c+"}, New Text.UTF8Encoding(False))
        [Global].xml.alterarConfig("Linguagem", "Galego")
        Call New clsTratamentoIdioma().fcCapturaIdioma()
        Assert.Equal(New String() {"Ação", "ME3011c+"}, New String() {[Global].vetTextosIdioma(0), [Global].vetTextosIdioma(1)})

        strPastaNaSegundaMensagem = Path.Combine([Global].g_DataFilesFolder, "Sem")
        [Global].xml.alterarConfig("Linguagem", "Sem/Pasta")
        Call New clsTratamentoIdioma().fcCapturaIdioma()
        Assert.Single(lstMensagens)
        Assert.Equal("Ação", [Global].vetTextosIdioma(0))
    End Sub

    <Fact>
    Public Sub ConfigGuardaOValorNoStrSelbevio()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "str.selbevio"), Path.Combine([Global].g_DataFilesFolder, "str.selbevio"), True)
        Dim c As New Config
        Assert.Equal("Português", c.obterConfig("Linguagem"))
        Assert.Equal("", c.obterConfig("PortaComunicacao"))
        c.alterarConfig("PortaComunicacao", "COM3")
        c = New Config
        Assert.Equal("COM3", c.obterConfig("PortaComunicacao"))
        Assert.Equal("True", c.obterConfig("ShowTag"))
        Assert.ThrowsAny(Of Exception)(Sub() c.obterConfig("Inexistente"))
    End Sub

End Class
