Module [Global]

    Public strNomeSoftware As String = "e.Tool ME3011 config"
    Public strVersaoSoftware As String = "4.07.3"

    ''' <summary>
    ''' Module fields initialize in declaration order, so the name and version above must stay
    ''' declared before this line. Each version gets its own folder, settings file and error.log.
    ''' </summary>
    Public g_DataFilesFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & "Cyritra Selbevio\" & strNomeSoftware & "\" & _
        strVersaoSoftware

    Public xml As Config

    '/// Encerra a execuçcao da thread que monitora a porta de comunicação
    Public boolEncerraForm As Boolean = False

    '/// Objetos de classe - Aplicação
    Public UsuarioAtual As Usuario
    Friend WithEvents frmPrincipalEX As frmPrincipal
    Friend WithEvents frmProjetoEX As frmProjeto
    Public WithEvents frmAguardeEX As frmAguarde

    Public ProjetoAtual As New Projeto
    Public intAnunciadorAtual As Integer = 0

    '/// Variavel que armazena quais anunciadores estão em cada Porta
    Public vetAnunciadores() As Anunciador
    Public vetAnunciadoresAberto() As Anunciador

    '/// Vetor com os pontos de circulação
    Public Pontos(,) As Ponto
    Public PontosAberto(,) As Ponto

    ''' <summary>
    ''' The bound is the highest index, so this has 51 entries, 0 to 50.
    ''' </summary>
    Public vetPortasComDisponiveis(50) As Boolean


    ' /// Vetor que tem todos os textos na linguagem escolhida
    Public vetTextosIdioma(400) As String
    Public vetIdiomasDisponiveis(15) As String

    Public frmProjetoCarregado As Boolean = False
    Public isOnline As Boolean = False
    ''' <summary>
    ''' One shared instance, created when the module initializes.
    ''' </summary>
    Public EnviaDados As New Envio

    Public PortaComunicacao As String
    Public Velocidade As Integer
    Public Paridade As Integer
    Public BitsDados As Integer
    Public StopBits As Integer


End Module
