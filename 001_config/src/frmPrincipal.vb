' Main MDI window of the configuration tool. On load it keeps the window hidden while it prepares
' the data folder. It then loads the language texts, builds the menus and tooltips, and shows the
' start dialog; only after that is the window shown maximized and the login timer started.
' Choosing a language saves it to the XML config and rebuilds menus, tooltips and status-bar texts
' from the shared vetTextosIdioma array. The tray icon's double-click toggles between minimized
' and normal, keeping the tray menu's hide and restore items opposite to each other.
Imports System.Globalization
Imports System.Threading
Imports System.IO
Imports ExistUserData


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent leaves every one of these buttons disabled except TBBtProcurarAnun.
    ''' </summary>
    Friend WithEvents TBBtEntrarModoConfiguracao As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBtSairModoConfiguracao As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBtApagarEEprom As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBtUpDownload As System.Windows.Forms.ToolBarButton
    Friend WithEvents ctxMnuUpDownload As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuItObterDados As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItEnviarDados As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItAjusteRelogio As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Ticks every 1000 ms; InitializeComponent does not enable it.
    ''' </summary>
    Friend WithEvents tmrAbrePortaCom As System.Windows.Forms.Timer
    Friend WithEvents TBBtProcurarAnun As System.Windows.Forms.ToolBarButton
    Friend WithEvents VsNetMenuProvider As vbWindowsUI.VSNetMenuProvider
    Friend WithEvents ctxMnuSysTray As System.Windows.Forms.ContextMenu

    Friend WithEvents mnuItSTNomeProg As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItSTDivisa1 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Ocultar and Restaurar are kept as opposites: only one is enabled, matching whether the
    ''' window is currently shown.
    ''' </summary>
    Friend WithEvents mnuItSTOcultar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItSTRestaurar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItSTDivisa2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItSTFechar As System.Windows.Forms.MenuItem
    Friend WithEvents TBBtValorPadrao As System.Windows.Forms.ToolBarButton

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrincipal))
        Me.imgLstIcones = New System.Windows.Forms.ImageList(Me.components)
        Me.TBrBotoes = New System.Windows.Forms.ToolBar
        Me.TBBtNovo = New System.Windows.Forms.ToolBarButton
        Me.TBBtAbrir = New System.Windows.Forms.ToolBarButton
        Me.TBBtSalvar = New System.Windows.Forms.ToolBarButton
        Me.TBBtFechar = New System.Windows.Forms.ToolBarButton
        Me.TBBtDivisa1 = New System.Windows.Forms.ToolBarButton
        Me.TBBtPortaCom = New System.Windows.Forms.ToolBarButton
        Me.TBBtProcurarAnun = New System.Windows.Forms.ToolBarButton
        Me.TBBtDivisa2 = New System.Windows.Forms.ToolBarButton
        Me.TBBtEntrarModoConfiguracao = New System.Windows.Forms.ToolBarButton
        Me.TBBtSairModoConfiguracao = New System.Windows.Forms.ToolBarButton
        Me.TBBtDivisa3 = New System.Windows.Forms.ToolBarButton
        Me.TBBtApagarEEprom = New System.Windows.Forms.ToolBarButton
        Me.TBBtUpDownload = New System.Windows.Forms.ToolBarButton
        Me.TBBtValorPadrao = New System.Windows.Forms.ToolBarButton
        Me.imgLstBotoes = New System.Windows.Forms.ImageList(Me.components)
        Me.ctxMnuUpDownload = New System.Windows.Forms.ContextMenu
        Me.stBrPrincipal = New System.Windows.Forms.StatusBar
        Me.SBPAviso = New System.Windows.Forms.StatusBarPanel
        Me.SBPUsuario = New System.Windows.Forms.StatusBarPanel
        Me.SBPProjeto = New System.Windows.Forms.StatusBarPanel
        Me.ntfIcSysTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ctxMnuSysTray = New System.Windows.Forms.ContextMenu
        Me.tmrCarregaLogin = New System.Windows.Forms.Timer(Me.components)
        Me.DsProjetos1 = New dsProjetos
        Me.pctBxDegrade = New System.Windows.Forms.PictureBox
        Me.pctBxLogoSelbevio = New System.Windows.Forms.PictureBox
        Me.tmrAbrePortaCom = New System.Windows.Forms.Timer(Me.components)
        Me.VsNetMenuProvider = New vbWindowsUI.VSNetMenuProvider(Me.components)
        CType(Me.SBPAviso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBPUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBPProjeto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsProjetos1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgLstIcones
        '
        Me.imgLstIcones.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgLstIcones.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgLstIcones.ImageStream = CType(resources.GetObject("imgLstIcones.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstIcones.TransparentColor = System.Drawing.Color.Transparent
        '
        'TBrBotoes
        '
        Me.TBrBotoes.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBrBotoes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TBrBotoes.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBBtNovo, Me.TBBtAbrir, Me.TBBtSalvar, Me.TBBtFechar, Me.TBBtDivisa1, Me.TBBtPortaCom, Me.TBBtProcurarAnun, Me.TBBtDivisa2, Me.TBBtEntrarModoConfiguracao, Me.TBBtSairModoConfiguracao, Me.TBBtDivisa3, Me.TBBtApagarEEprom, Me.TBBtUpDownload, Me.TBBtValorPadrao})
        Me.TBrBotoes.ButtonSize = New System.Drawing.Size(32, 32)
        Me.TBrBotoes.DropDownArrows = True
        Me.TBrBotoes.ImageList = Me.imgLstBotoes
        Me.TBrBotoes.Location = New System.Drawing.Point(0, 0)
        Me.TBrBotoes.Name = "TBrBotoes"
        Me.TBrBotoes.ShowToolTips = True
        Me.TBrBotoes.Size = New System.Drawing.Size(1018, 46)
        Me.TBrBotoes.TabIndex = 1
        '
        'TBBtNovo
        '
        Me.TBBtNovo.ImageIndex = 0
        Me.TBBtNovo.ToolTipText = "Novo"
        '
        'TBBtAbrir
        '
        Me.TBBtAbrir.ImageIndex = 1
        Me.TBBtAbrir.ToolTipText = "Abrir"
        '
        'TBBtSalvar
        '
        Me.TBBtSalvar.Enabled = False
        Me.TBBtSalvar.ImageIndex = 2
        Me.TBBtSalvar.ToolTipText = "Salvar"
        '
        'TBBtFechar
        '
        Me.TBBtFechar.Enabled = False
        Me.TBBtFechar.ImageIndex = 3
        Me.TBBtFechar.ToolTipText = "Fechar"
        '
        'TBBtDivisa1
        '
        Me.TBBtDivisa1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBBtPortaCom
        '
        Me.TBBtPortaCom.Enabled = False
        Me.TBBtPortaCom.ImageIndex = 5
        Me.TBBtPortaCom.ToolTipText = "Porta de comunicação fechada"
        '
        'TBBtProcurarAnun
        '
        Me.TBBtProcurarAnun.ImageIndex = 11
        Me.TBBtProcurarAnun.ToolTipText = "Procurar anunciador online"
        '
        'TBBtDivisa2
        '
        Me.TBBtDivisa2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBBtEntrarModoConfiguracao
        '
        Me.TBBtEntrarModoConfiguracao.Enabled = False
        Me.TBBtEntrarModoConfiguracao.ImageIndex = 6
        Me.TBBtEntrarModoConfiguracao.ToolTipText = "Entrar em modo de configuração"
        '
        'TBBtSairModoConfiguracao
        '
        Me.TBBtSairModoConfiguracao.Enabled = False
        Me.TBBtSairModoConfiguracao.ImageIndex = 7
        Me.TBBtSairModoConfiguracao.ToolTipText = "Sair do modo de Configuração"
        '
        'TBBtDivisa3
        '
        Me.TBBtDivisa3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBBtApagarEEprom
        '
        Me.TBBtApagarEEprom.Enabled = False
        Me.TBBtApagarEEprom.ImageIndex = 8
        Me.TBBtApagarEEprom.ToolTipText = "Apagar o registro de eventos"
        '
        'TBBtUpDownload
        '
        Me.TBBtUpDownload.Enabled = False
        Me.TBBtUpDownload.ImageIndex = 10
        Me.TBBtUpDownload.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        '
        'TBBtValorPadrao
        '
        Me.TBBtValorPadrao.Enabled = False
        Me.TBBtValorPadrao.ImageIndex = 12
        Me.TBBtValorPadrao.ToolTipText = "Configurar projeto com os valores padrão"
        '
        'imgLstBotoes
        '
        Me.imgLstBotoes.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgLstBotoes.ImageSize = New System.Drawing.Size(32, 32)
        Me.imgLstBotoes.ImageStream = CType(resources.GetObject("imgLstBotoes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstBotoes.TransparentColor = System.Drawing.Color.Transparent
        '
        'stBrPrincipal
        '
        Me.stBrPrincipal.Location = New System.Drawing.Point(0, 625)
        Me.stBrPrincipal.Name = "stBrPrincipal"
        Me.stBrPrincipal.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.SBPAviso, Me.SBPUsuario, Me.SBPProjeto})
        Me.stBrPrincipal.ShowPanels = True
        Me.stBrPrincipal.Size = New System.Drawing.Size(1018, 22)
        Me.stBrPrincipal.SizingGrip = False
        Me.stBrPrincipal.TabIndex = 2
        Me.stBrPrincipal.Text = "stBrPrincipal"
        '
        'SBPAviso
        '
        Me.SBPAviso.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.SBPAviso.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.SBPAviso.Icon = CType(resources.GetObject("SBPAviso.Icon"), System.Drawing.Icon)
        Me.SBPAviso.Text = "Aviso: "
        Me.SBPAviso.Width = 368
        '
        'SBPUsuario
        '
        Me.SBPUsuario.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.SBPUsuario.Icon = CType(resources.GetObject("SBPUsuario.Icon"), System.Drawing.Icon)
        Me.SBPUsuario.Text = "Usuário: "
        Me.SBPUsuario.Width = 350
        '
        'SBPProjeto
        '
        Me.SBPProjeto.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.SBPProjeto.Icon = CType(resources.GetObject("SBPProjeto.Icon"), System.Drawing.Icon)
        Me.SBPProjeto.Text = "Projeto: "
        Me.SBPProjeto.Width = 300
        '
        'ntfIcSysTray
        '
        Me.ntfIcSysTray.ContextMenu = Me.ctxMnuSysTray
        Me.ntfIcSysTray.Icon = CType(resources.GetObject("ntfIcSysTray.Icon"), System.Drawing.Icon)
        Me.ntfIcSysTray.Text = "e.Tool ME3011 config"
        Me.ntfIcSysTray.Visible = True
        '
        'tmrCarregaLogin
        '
        Me.tmrCarregaLogin.Interval = 1
        '
        'DsProjetos1
        '
        Me.DsProjetos1.DataSetName = "dsProjetos"
        Me.DsProjetos1.Locale = New System.Globalization.CultureInfo("en-US")
        '
        'pctBxDegrade
        '
        Me.pctBxDegrade.Image = CType(resources.GetObject("pctBxDegrade.Image"), System.Drawing.Image)
        Me.pctBxDegrade.Location = New System.Drawing.Point(688, 4)
        Me.pctBxDegrade.Name = "pctBxDegrade"
        Me.pctBxDegrade.Size = New System.Drawing.Size(336, 40)
        Me.pctBxDegrade.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctBxDegrade.TabIndex = 6
        Me.pctBxDegrade.TabStop = False
        '
        'pctBxLogoSelbevio
        '
        Me.pctBxLogoSelbevio.Image = CType(resources.GetObject("pctBxLogoSelbevio.Image"), System.Drawing.Image)
        Me.pctBxLogoSelbevio.Location = New System.Drawing.Point(752, 8)
        Me.pctBxLogoSelbevio.Name = "pctBxLogoSelbevio"
        Me.pctBxLogoSelbevio.Size = New System.Drawing.Size(96, 32)
        Me.pctBxLogoSelbevio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctBxLogoSelbevio.TabIndex = 7
        Me.pctBxLogoSelbevio.TabStop = False
        '
        'tmrAbrePortaCom
        '
        Me.tmrAbrePortaCom.Interval = 1000
        '
        'VsNetMenuProvider
        '
        Me.VsNetMenuProvider.ImageList = Me.imgLstIcones
        '
        'frmPrincipal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1018, 647)
        Me.Controls.Add(Me.pctBxLogoSelbevio)
        Me.Controls.Add(Me.pctBxDegrade)
        Me.Controls.Add(Me.stBrPrincipal)
        Me.Controls.Add(Me.TBrBotoes)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "e.Tool ME3011b config"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.SBPAviso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBPUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBPProjeto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsProjetos1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Load"

    Private Sub frmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------------------------------------
        ' FUNCAO: Carrega as configurações iniciais do programa
        '-------------------------------------------------------------------------------------------------

        Try
            ' The form stays hidden until the start dialog below has closed.
            Visible = False ' deixa o form invisivel

            'se o diretório do softwre nao existir - cria um novo
            If Not Directory.Exists(g_DataFilesFolder) Then Directory.CreateDirectory(g_DataFilesFolder)
            ' When fcCompare returns False, every default file is copied over the data folder's
            ' copy, overwriting it. Otherwise only the database is copied, and only if it is
            ' missing.
            Dim objExistUserData As New VerifyUserData(Application.StartupPath, g_DataFilesFolder & "\" & "str.selbevio")
            If Not objExistUserData.fcCompare Then
                File.Copy(Application.StartupPath & "\" & "DBHMBMEC.mdb", g_DataFilesFolder & "\DBHMBMEC.mdb", True)
                File.Copy(Application.StartupPath & "\" & "str.selbevio", g_DataFilesFolder & "\str.selbevio", True)
                File.Copy(Application.StartupPath & "\" & "Deutsch.txt", g_DataFilesFolder & "\Deutsch.txt", True)
                File.Copy(Application.StartupPath & "\" & "English.txt", g_DataFilesFolder & "\English.txt", True)
                File.Copy(Application.StartupPath & "\" & "Español.txt", g_DataFilesFolder & "\Español.txt", True)
                File.Copy(Application.StartupPath & "\" & "Português.txt", g_DataFilesFolder & "\Português.txt", True)
                File.Copy(Application.StartupPath & "\" & "ListId.txt", g_DataFilesFolder & "\ListId.txt", True)
            Else
                If Not File.Exists(g_DataFilesFolder & "\DBHMBMEC.mdb") Then File.Copy(Application.StartupPath & "\" & "DBHMBMEC.mdb", g_DataFilesFolder & "\DBHMBMEC.mdb", True)
            End If

            ' classe de configuração de XML
            ' usado para guardar configurações da máquina
            ' ver classe de config

            xml = New Config

            ' The language is captured before the menus and tooltips are built, because those read
            ' their texts from vetTextosIdioma.
            objIdioma.fcCapturaIdioma()

            '1-Capture as línguas disponíveis no sistema
            objIdioma.fcListaIdiomas()

            fcInicializarMenuItem()
            fcCarregarMenusIdioma()

            'carrega os textos da barra de ferramentas
            fcCarregaTextos()

            'Carrega o formulário de coneção
            Dim frmInicioEX As New frmInicio
            ' ShowDialog blocks, so Load continues only after frmInicio closes.
            frmInicioEX.ShowDialog()

            Visible = True ' deixa o form visivel
            WindowState = FormWindowState.Maximized ' deixa o form maximizado

            ' The window is now maximized, so restoring from the tray is disabled, as in the
            ' double-click handler.
            mnuItSTRestaurar.Enabled = False

            'Seta a variável public  frmPrincipalEX, utilizada em outros formulários para acessar as variáveis
            'da barra de status e presentes no formulário principal
            frmPrincipalEX = Me

            'habilita o timer de inicialização do formulário de login
            tmrCarregaLogin.Enabled = True

        Catch ex As Exception
            ' Errors are shown and also appended, Unicode-encoded and timestamped, to error.log in
            ' the data folder.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, strNomeSoftware)
            Dim swTextWriter As New StreamWriter(g_DataFilesFolder & "\" & "error.log", True, New System.Text.UnicodeEncoding)
            swTextWriter.WriteLine(Now & "  -  " & ex.ToString)
            swTextWriter.Close()
        End Try
    End Sub

#End Region

#Region "Closed"


    ''' <summary>
    ''' The tray icon is hidden first so it does not stay in the notification area, then End stops
    ''' the whole process at once.
    ''' </summary>
    Private Sub frmPrincipal_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' DEIXA EXISTÊNCIA INVISÍVEL DOS COMPONENTES SYSTRAY
        ntfIcSysTray.Visible = False
        End
    End Sub

#End Region

#Region "Resize"

    ''' <summary>
    ''' Keeps both images at a fixed distance from the right edge and leaves their Y unchanged.
    ''' Size.Width includes the border, so at a width of 1018 the gradient goes to 670 and the logo
    ''' to 746.
    ''' </summary>
    Private Sub frmPrincipal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        pctBxDegrade.Location = New Point(Me.Size.Width - 348, pctBxDegrade.Location.Y)
        pctBxLogoSelbevio.Location = New Point(Me.Size.Width - 272, pctBxLogoSelbevio.Location.Y)
    End Sub

#End Region

#Region "Preenche os textos iniciais"

    ''' <summary>
    ''' Each control takes a fixed index into vetTextosIdioma; TBBtUpDownload gets no tooltip here.
    ''' </summary>
    Private Sub fcCarregaTextos()
        ' esta rotina carrega os textos iniciais com a lingua selecionada
        '--------------------------------------------------------------------------------------------------------------
        ' FUNCAO: carrega os textos dos messagebox e toolTaTextos
        ' DATA CRIACAO: 05/04/2004
        '---------------------------------------------------------------------------------------------------------------
        ' carrega todos os toolTaTextos
        Me.Text = strNomeSoftware

        TBBtNovo.ToolTipText = vetTextosIdioma(1)
        TBBtAbrir.ToolTipText = vetTextosIdioma(2)
        TBBtSalvar.ToolTipText = vetTextosIdioma(3)
        TBBtFechar.ToolTipText = vetTextosIdioma(5)
        TBBtPortaCom.ToolTipText = vetTextosIdioma(127)
        TBBtEntrarModoConfiguracao.ToolTipText = vetTextosIdioma(84)
        TBBtSairModoConfiguracao.ToolTipText = vetTextosIdioma(85)
        TBBtApagarEEprom.ToolTipText = vetTextosIdioma(49)
        TBBtProcurarAnun.ToolTipText = vetTextosIdioma(93)
        TBBtValorPadrao.ToolTipText = vetTextosIdioma(267)

        ' These give only the labels; fcIdiomaSelecionado later appends the user name and project
        ' name to panels 1 and 2.
        SBPAviso.Text = vetTextosIdioma(18) & ":"
        SBPUsuario.Text = vetTextosIdioma(19) & ":"
        SBPProjeto.Text = vetTextosIdioma(0) & ":"

    End Sub

#End Region

#Region "Muda de idioma as telas"

    ''' <summary>
    ''' The sender must be a MenuItem. Its Text is stored as the "Linguagem" setting and read back
    ''' by fcCapturaIdioma.
    ''' </summary>
    Sub fcIdiomaSelecionado(ByVal sender As Object, ByVal e As System.EventArgs)
        ' esta rotina processa o idioma selecionado pelo usuario
        Dim idiom As MenuItem

        idiom = sender
        xml.alterarConfig("Linguagem", idiom.Text)

        objIdioma.fcCapturaIdioma() 'Traz as variáveis de idioma

        ' The menus are torn down and built again so they pick up the new texts.
        fcEliminarMenuItem()
        fcInicializarMenuItem()

        'carrega os textos da barra de ferramentas
        fcCarregaTextos()

        'instancia os menus com os textos do idioma selecionado
        fcCarregarMenusIdioma()

        ' Category "1" ends the user panel with text 98 and any other category with text 99,
        ' giving for example "<text 19>: <name> - <text 98>".
        If UsuarioAtual.CategoriaUsuario = "1" Then
            stBrPrincipal.Panels(1).Text = vetTextosIdioma(19) & ": " & UsuarioAtual.NomeUsuario & " - " & vetTextosIdioma(98)
        Else
            stBrPrincipal.Panels(1).Text = vetTextosIdioma(19) & ": " & UsuarioAtual.NomeUsuario & " - " & vetTextosIdioma(99)
        End If

        ' With no project open, panel 2 shows text 75 in place of a project name.
        If ProjetoAtual.NomeProjeto = "" Then
            stBrPrincipal.Panels(2).Text = vetTextosIdioma(0) & ": " & vetTextosIdioma(75)
        Else
            stBrPrincipal.Panels(2).Text = vetTextosIdioma(0) & ": " & ProjetoAtual.NomeProjeto
        End If

        ' The rebuilt menus start from their designer state, so the rights and the project state
        ' are applied again, as at login.
        fcReaplicarEstado()

    End Sub

#End Region

#Region "Rotinas Aguarde"

    Private Sub Aguardando()
        Dim objAguarde As New frmAguarde
        ' The caller is blocked until the wait form closes.
        ' The save ends this thread with Abort; Mono's modal loop then leaves the wait form open
        ' and the main window disabled, so both are put right here.
        Try
            ' ShowDialog keeps this method from returning until the wait form closes or the thread
            ' is aborted.
            objAguarde.ShowDialog()
        Catch ex As ThreadAbortException
            objAguarde.Close()
            frmPrincipalEX.Enabled = True
        End Try
    End Sub

#End Region

#Region "Minimizar e Maximizar através do Apparea de Notificação"

    Private Sub ntfIcSysTray_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntfIcSysTray.DoubleClick
        Try
            ' Normal and maximized (the state Load leaves) count as shown, as for the tray menu.
            If WindowState <> FormWindowState.Minimized Then

                WindowState = FormWindowState.Minimized
                mnuItSTOcultar.Enabled = False
                mnuItSTRestaurar.Enabled = True
            Else

                ' Restoring goes to Normal, not Maximized, so a window that Load had maximized
                ' comes back at its normal size.
                WindowState = FormWindowState.Normal
                mnuItSTOcultar.Enabled = True
                mnuItSTRestaurar.Enabled = False
            End If
        Catch ex As Exception
            ' Same reporting as in Load: a message box plus a line appended to error.log.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, strNomeSoftware)
            Dim swTextWriter As New StreamWriter(g_DataFilesFolder & "\" & "error.log", True, New System.Text.UnicodeEncoding)
            swTextWriter.WriteLine(Now & "  -  " & ex.ToString)
            swTextWriter.Close()
        End Try

    End Sub

#End Region


End Class
