' Builds the form's menus (the main menu, the language submenu, the toolbar drop-down and the tray
' icon's context menu), shows the current user in the status bar, and saves the open project when
' not online. Every menu text is read from vetTextosIdioma, so that array and the language list
' must be filled before fcInicializarMenuItem runs, and fcCarregarMenusIdioma must run after it.
' Saving walks each annunciator in vetAnunciadoresAberto and writes it and its points. It then
' refreshes the saved copies in vetAnunciadores and Pontos from the edited ones in PontosAberto.
' The thread in thrAguardando runs beside the save and is aborted before each return from the
' offline branch.
#Region " Inclusão de namespaces "

Imports config.ProcComunicacao
Imports config.ProcComunicacaoGPRS
Imports System.Threading
Imports System.IO
Imports System.Windows.Forms.VisualStyles

#End Region

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field rather than local because the save loop, its early exits and the catch block of
    ''' fcSalvarProjeto all need to abort the same thread.
    ''' </summary>
    Dim thrAguardando As System.Threading.Thread

#Region " Windows Form Designer generated code "

#Region "Inicialização e Finalização dos Componentes 'MenuItem'"
    ''' <summary>
    ''' Declared WithEvents, so any handler bound with a Handles clause is attached when
    ''' fcInicializarMenuItem assigns the item and is detached when fcEliminarMenuItem sets it to
    ''' Nothing.
    ''' </summary>
    Friend WithEvents MMnuPrinc As System.Windows.Forms.MainMenu
    Friend WithEvents mnuItProjeto As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItAbrir As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItSalvar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItSalvarComo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItFechar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItSair As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItConfig As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItIdioma As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItFerramentas As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItAjuda As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItManual As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItSobre As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItDivisa1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItDivisa2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItDivisa3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItConfigUsuarios As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Creates every menu object first and only then wires them together, because each AddRange
    ''' needs the child items to exist already. Each Index matches the item's position in its
    ''' parent's AddRange array, and each text is looked up by a fixed slot in vetTextosIdioma.
    ''' </summary>
    Private Sub fcInicializarMenuItem()
        Try
            MMnuPrinc = New System.Windows.Forms.MainMenu
            mnuItProjeto = New System.Windows.Forms.MenuItem
            mnuItNovo = New System.Windows.Forms.MenuItem
            mnuItAbrir = New System.Windows.Forms.MenuItem
            mnuItDivisa1 = New System.Windows.Forms.MenuItem
            mnuItSalvar = New System.Windows.Forms.MenuItem
            mnuItSalvarComo = New System.Windows.Forms.MenuItem
            mnuItDivisa2 = New System.Windows.Forms.MenuItem
            mnuItFechar = New System.Windows.Forms.MenuItem
            mnuItSair = New System.Windows.Forms.MenuItem
            mnuItConfig = New System.Windows.Forms.MenuItem
            mnuItCom = New System.Windows.Forms.MenuItem
            mnuItIdioma = New System.Windows.Forms.MenuItem
            mnuItUsuarios = New System.Windows.Forms.MenuItem
            mnuItFerramentas = New System.Windows.Forms.MenuItem
            mnuItFerramentasAdmin = New System.Windows.Forms.MenuItem
            mnuItConfigUsuarios = New System.Windows.Forms.MenuItem
            mnuItAjusteRelogio = New System.Windows.Forms.MenuItem
            mnuItAjuda = New System.Windows.Forms.MenuItem
            mnuItManual = New System.Windows.Forms.MenuItem
            mnuItDivisa3 = New System.Windows.Forms.MenuItem
            mnuItSobre = New System.Windows.Forms.MenuItem
            ctxMnuUpDownload = New System.Windows.Forms.ContextMenu
            MnuItObterDados = New System.Windows.Forms.MenuItem
            mnuItEnviarDados = New System.Windows.Forms.MenuItem
            ctxMnuSysTray = New System.Windows.Forms.ContextMenu
            mnuItSTNomeProg = New System.Windows.Forms.MenuItem
            mnuItSTDivisa1 = New System.Windows.Forms.MenuItem
            mnuItSTOcultar = New System.Windows.Forms.MenuItem
            mnuItSTRestaurar = New System.Windows.Forms.MenuItem
            mnuItSTDivisa2 = New System.Windows.Forms.MenuItem
            mnuItSTFechar = New System.Windows.Forms.MenuItem

            '
            'MMnuPrinc
            '
            Me.MMnuPrinc.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuItProjeto, Me.mnuItConfig, Me.mnuItFerramentas, Me.mnuItAjuda})
            '
            'mnuItProjeto
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItProjeto, -1)
            ' Index 0 to 3 follow the order of the top-level AddRange: project, configuration,
            ' tools, help.
            Me.mnuItProjeto.Index = 0
            Me.mnuItProjeto.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuItNovo, Me.mnuItAbrir, Me.mnuItDivisa1, Me.mnuItSalvar, Me.mnuItSalvarComo, Me.mnuItDivisa2, Me.mnuItFechar, Me.mnuItSair})
            ' vetTextosIdioma must already hold the current language here, or this line throws and
            ' the catch logs it.
            Me.mnuItProjeto.Text = vetTextosIdioma(0)
            '
            'mnuItNovo
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItNovo, 0)
            Me.mnuItNovo.Index = 0
            Me.mnuItNovo.Text = vetTextosIdioma(1)
            '
            'mnuItAbrir - INICIALIZACAO
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItAbrir, 1)
            Me.mnuItAbrir.Index = 1
            Me.mnuItAbrir.Text = vetTextosIdioma(2)
            '
            'mnuItDivisa1
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItDivisa1, -1)
            Me.mnuItDivisa1.Index = 2
            ' A text of "-" makes this item a separator line, so it needs no language text; the
            ' same holds for each later "-" item.
            Me.mnuItDivisa1.Text = "-"
            '
            'mnuItSalvar
            '
            Me.mnuItSalvar.Enabled = False
            ' Items given -1 here have no icon, while the others take a fixed index such as 11 for
            ' Save.
            VsNetMenuProvider.SetImageIndex(Me.mnuItSalvar, 11)
            Me.mnuItSalvar.Index = 3
            Me.mnuItSalvar.Text = vetTextosIdioma(3)
            '
            'mnuItSalvarComo - INICIALIZACAO
            '
            Me.mnuItSalvarComo.Enabled = False
            VsNetMenuProvider.SetImageIndex(Me.mnuItSalvarComo, -1)
            Me.mnuItSalvarComo.Index = 4
            Me.mnuItSalvarComo.Text = vetTextosIdioma(4)
            '
            'mnuItDivisa2
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItDivisa2, -1)
            Me.mnuItDivisa2.Index = 5
            Me.mnuItDivisa2.Text = "-"
            '
            'mnuItFechar - INICIALIZACAO
            '
            Me.mnuItFechar.Enabled = False
            VsNetMenuProvider.SetImageIndex(Me.mnuItFechar, 12)
            Me.mnuItFechar.Index = 6
            Me.mnuItFechar.Text = vetTextosIdioma(5)
            '
            'mnuItSair
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItSair, 15)
            Me.mnuItSair.Index = 7
            Me.mnuItSair.Text = vetTextosIdioma(6)
            '
            'mnuItConfig
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItConfig, -1)
            Me.mnuItConfig.Index = 1
            Me.mnuItConfig.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuItCom, Me.mnuItIdioma, Me.mnuItUsuarios})
            Me.mnuItConfig.Text = vetTextosIdioma(7)
            '
            'mnuItCom
            '
            Me.mnuItCom.Enabled = False
            VsNetMenuProvider.SetImageIndex(Me.mnuItCom, 2)
            Me.mnuItCom.Index = 0
            Me.mnuItCom.Text = vetTextosIdioma(8)
            '
            'mnuItIdioma
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItIdioma, 3)
            Me.mnuItIdioma.Index = 1
            Me.mnuItIdioma.Text = vetTextosIdioma(9)
            '
            'mnuItUsuarios
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItUsuarios, 4)
            Me.mnuItUsuarios.Index = 2
            Me.mnuItUsuarios.Text = vetTextosIdioma(10)
            '
            'mnuItFerramentas
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItFerramentas, -1)
            Me.mnuItFerramentas.Index = 2
            Me.mnuItFerramentas.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuItFerramentasAdmin, Me.mnuItAjusteRelogio})
            Me.mnuItFerramentas.Text = vetTextosIdioma(11)
            '
            'mnuItFerramentasAdmin - INICIALIZACAO
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItFerramentasAdmin, 13)
            Me.mnuItFerramentasAdmin.Index = 0
            ' Nested one level deeper: tools, then the admin item, then the user-configuration
            ' item.
            Me.mnuItFerramentasAdmin.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuItConfigUsuarios})
            Me.mnuItFerramentasAdmin.Text = vetTextosIdioma(12)
            '
            'mnuItConfigUsuarios - INICIALIZACAO
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItConfigUsuarios, 14)
            Me.mnuItConfigUsuarios.Index = 0
            ' Reads slot 14 and skips 13, while its neighbours read 12 and 15.
            Me.mnuItConfigUsuarios.Text = vetTextosIdioma(14)
            '
            'mnuItAjusteRelogio
            '
            Me.mnuItAjusteRelogio.Enabled = False
            VsNetMenuProvider.SetImageIndex(Me.mnuItAjusteRelogio, 16)
            Me.mnuItAjusteRelogio.Index = 1
            ' Reads slot 210, far past the 0–17 range the other main-menu items use, so the
            ' language table must reach at least that slot.
            Me.mnuItAjusteRelogio.Text = vetTextosIdioma(210)
            '
            'mnuItAjuda - INICIALIZACAO
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItAjuda, -1)
            Me.mnuItAjuda.Index = 3
            Me.mnuItAjuda.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuItManual, Me.mnuItDivisa3, Me.mnuItSobre})
            Me.mnuItAjuda.Text = vetTextosIdioma(15)
            '
            'mnuItManual - INICIALIZACAO
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItManual, 5)
            Me.mnuItManual.Index = 0
            Me.mnuItManual.Text = vetTextosIdioma(16)
            '
            'mnuItDivisa3
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItDivisa3, -1)
            Me.mnuItDivisa3.Index = 1
            Me.mnuItDivisa3.OwnerDraw = True
            Me.mnuItDivisa3.Text = "-"
            '
            'mnuItSobre
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItSobre, 6)
            Me.mnuItSobre.Index = 2
            Me.mnuItSobre.Text = vetTextosIdioma(17)
            '
            'ctxMnuUpDownload - INICIALIZACAO
            '
            Me.ctxMnuUpDownload.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuItObterDados, Me.mnuItEnviarDados})
            '
            'MnuItObterDados
            '
            VsNetMenuProvider.SetImageIndex(Me.MnuItObterDados, 17)
            Me.MnuItObterDados.Index = 0
            Me.MnuItObterDados.Text = vetTextosIdioma(205)
            '
            'mnuItEnviarDados
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItEnviarDados, 18)
            Me.mnuItEnviarDados.Index = 1
            Me.mnuItEnviarDados.Text = vetTextosIdioma(206)
            '
            'ctxMnuSysTray
            '
            Me.ctxMnuSysTray.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuItSTNomeProg, Me.mnuItSTDivisa1, Me.mnuItSTOcultar, Me.mnuItSTRestaurar, Me.mnuItSTDivisa2, Me.mnuItSTFechar})
            '
            'mnuItSTNomeProg
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItSTNomeProg, -1)
            Me.mnuItSTNomeProg.OwnerDraw = False
            Me.mnuItSTNomeProg.Index = 0
            ' The first tray item shows strNomeSoftware as it stands rather than a translated
            ' text, so it stays the same in every language.
            Me.mnuItSTNomeProg.Text = strNomeSoftware
            '
            'mnuItSTDivisa1
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItSTDivisa1, -1)
            Me.mnuItSTDivisa1.OwnerDraw = False
            Me.mnuItSTDivisa1.Index = 1
            Me.mnuItSTDivisa1.Text = "-"
            '
            'mnuItSTOcultar
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItSTOcultar, -1)
            Me.mnuItSTOcultar.OwnerDraw = False
            Me.mnuItSTOcultar.Index = 2
            Me.mnuItSTOcultar.Text = vetTextosIdioma(20)
            '
            'mnuItSTRestaurar
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItSTRestaurar, -1)
            ' Restore starts disabled while Hide is enabled, matching a window that is visible at
            ' start-up.
            Me.mnuItSTRestaurar.Enabled = False
            Me.mnuItSTRestaurar.OwnerDraw = False
            Me.mnuItSTRestaurar.Index = 3
            Me.mnuItSTRestaurar.Text = vetTextosIdioma(21)
            '
            'mnuItSTDivisa2
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItSTDivisa2, -1)
            Me.mnuItSTDivisa2.OwnerDraw = False
            Me.mnuItSTDivisa2.Index = 4
            Me.mnuItSTDivisa2.Text = "-"
            '
            'mnuItSTFechar
            '
            VsNetMenuProvider.SetImageIndex(Me.mnuItSTFechar, -1)
            Me.mnuItSTFechar.OwnerDraw = False
            Me.mnuItSTFechar.Index = 5
            ' Reuses text slot 5, the same text as the Close item in the project menu.
            Me.mnuItSTFechar.Text = vetTextosIdioma(5)
            '
            'ntfIcSysTray - Inicializacao
            '
            ntfIcSysTray.ContextMenu = Me.ctxMnuSysTray
            '
            'TBBtUpDownload
            '
            TBBtUpDownload.DropDownMenu = ctxMnuUpDownload
            '
            'Menu Principal
            '
            Me.Menu = Me.MMnuPrinc

        Catch excp As Exception
            ' Every catch block in this file shows the message and then appends a line to
            ' error.log. That line holds the time, a dash and the full exception text, including
            ' its stack trace.
            MsgBox(excp.Message, MsgBoxStyle.Critical, strNomeSoftware)

            Dim salvarLog As System.IO.StreamWriter
            ' The True argument appends rather than overwrites, and UnicodeEncoding writes the log
            ' as UTF-16 text.
            salvarLog = New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, New System.Text.UnicodeEncoding)
            salvarLog.WriteLine(Now & "  -  " & excp.ToString)
            salvarLog.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets only the fields to Nothing and calls Dispose on nothing. The form's Menu property, the
    ''' tray icon and the toolbar button still hold their menus after this.
    ''' </summary>
    Private Sub fcEliminarMenuItem()
        Try
            MMnuPrinc = Nothing
            mnuItProjeto = Nothing
            mnuItNovo = Nothing
            mnuItAbrir = Nothing
            mnuItDivisa1 = Nothing
            mnuItSalvar = Nothing
            mnuItSalvarComo = Nothing
            mnuItDivisa2 = Nothing
            mnuItFechar = Nothing
            mnuItSair = Nothing
            mnuItConfig = Nothing
            mnuItCom = Nothing
            mnuItIdioma = Nothing
            mnuItUsuarios = Nothing
            mnuItFerramentas = Nothing
            mnuItFerramentasAdmin = Nothing
            mnuItConfigUsuarios = Nothing
            mnuItAjusteRelogio = Nothing
            mnuItAjuda = Nothing
            mnuItManual = Nothing
            mnuItDivisa3 = Nothing
            mnuItSobre = Nothing
            ctxMnuUpDownload = Nothing
            MnuItObterDados = Nothing
            mnuItEnviarDados = Nothing
            ctxMnuSysTray = Nothing
            mnuItSTNomeProg = Nothing
            mnuItSTDivisa1 = Nothing
            mnuItSTOcultar = Nothing
            mnuItSTRestaurar = Nothing
            mnuItSTDivisa2 = Nothing
            mnuItSTFechar = Nothing

        Catch excp As Exception
            MsgBox(excp.Message, MsgBoxStyle.Critical, strNomeSoftware)

            Dim salvarLog As System.IO.StreamWriter
            salvarLog = New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, New System.Text.UnicodeEncoding)
            salvarLog.WriteLine(Now & "  -  " & excp.ToString)
            salvarLog.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Element 0 of vetIdiomasDisponiveis holds the count, and names start at index 1; for example,
    ''' if element 0 is 3, elements 1 to 3 become three submenu items. Items are only added and
    ''' never cleared here, so a second call after fcInicializarMenuItem would list each language
    ''' twice.
    ''' </summary>
    Private Sub fcCarregarMenusIdioma()
        Try
            Dim mnuItAux As MenuItem
            Dim I As Integer

            ' When the count in element 0 is 0 or less, the loop body never runs and the language
            ' submenu stays empty.
            For I = 1 To vetIdiomasDisponiveis(0)
                mnuItAux = New MenuItem
                mnuItAux.Text = vetIdiomasDisponiveis(I)
                mnuItIdioma.MenuItems.Add(mnuItAux)
                mnuItAux.OwnerDraw = False
                VsNetMenuProvider.SetImageIndex(mnuItAux, -1)
                ' Every language item shares fcIdiomaSelecionado, so that handler must tell the
                ' languages apart from the clicked item itself.
                AddHandler mnuItAux.Click, AddressOf fcIdiomaSelecionado
                ' The icon is chosen by exact text match, overriding the -1 set just above; any
                ' other name keeps no icon.
                Select Case mnuItAux.Text
                    Case "Português"
                        VsNetMenuProvider.SetImageIndex(mnuItAux, 7)
                    Case "English"
                        VsNetMenuProvider.SetImageIndex(mnuItAux, 8)
                    Case "Español"
                        VsNetMenuProvider.SetImageIndex(mnuItAux, 9)
                    Case "Deutsch"
                        VsNetMenuProvider.SetImageIndex(mnuItAux, 10)

                    Case Else
                        VsNetMenuProvider.SetImageIndex(mnuItAux, -1)
                End Select
            Next I

        Catch excp As Exception
            MsgBox(excp.Message, MsgBoxStyle.Critical, strNomeSoftware)

            Dim salvarLog As System.IO.StreamWriter
            salvarLog = New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, New System.Text.UnicodeEncoding)
            salvarLog.WriteLine(Now & "  -  " & excp.ToString)
            salvarLog.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The status bar's second panel (index 1) shows a label, the user's name and a category text.
    ''' Category "1" selects text 98 and any other value selects text 99; for example, category "2"
    ''' for a user named Ana gives label + ": Ana - " + text 99.
    ''' </summary>
    Public Sub fcAtualizarUsuário()

        If UsuarioAtual.CategoriaUsuario = "1" Then

            Me.stBrPrincipal.Panels(1).Text = (vetTextosIdioma(19) + ": " + UsuarioAtual.NomeUsuario + " - " + vetTextosIdioma(98))
        Else

            Me.stBrPrincipal.Panels(1).Text = (vetTextosIdioma(19) + ": " + UsuarioAtual.NomeUsuario + " - " + vetTextosIdioma(99))
        End If

    End Sub

#End Region

#End Region


    ''' <summary>
    ''' Online, the method only opens frmEscolhaSalvar modally and saves nothing here. Offline, it
    ''' writes each annunciator and its points in turn and stops at the first write that fails.
    ''' Annunciators handled before that failure stay saved.
    ''' </summary>
    Public Sub fcSalvarProjeto()

        Try
            Dim numAnunciadorLocal As Integer = 0
            Dim numPontoLocal As Integer = 0

            Dim boolProjetoAberto As Boolean = False

            If isOnline Then

                Dim frmEscolha As New frmEscolhaSalvar
                frmEscolha.ShowDialog()

            Else

                ' A new Thread object is created on each offline save, replacing whatever the
                ' field held before.
                thrAguardando = New System.Threading.Thread(AddressOf Aguardando)

                ' Any exception from starting the thread is swallowed, so the save goes on even if
                ' the thread never ran.
                Try
                    If thrAguardando.IsAlive Then

                        thrAguardando.Abort()
                    End If

                    thrAguardando.Start()
                Catch

                End Try

                ' Pauses this thread for 300 ms so that the started thread gets to run before the
                ' save work fills this one.
                Thread.Sleep(300)

                ' Makes fcAtualizarAnunciadorTemp always run with boolPrimeiraLeitura set to True
                ' and then puts back its earlier value. If the flag was False it becomes True for
                ' the call and False again after; if it was True it is left alone.
                If Not frmProjetoEX.boolPrimeiraLeitura Then
                    boolProjetoAberto = True
                    frmProjetoEX.boolPrimeiraLeitura = True
                End If
                frmProjetoEX.fcAtualizarAnunciadorTemp()
                If boolProjetoAberto Then
                    frmProjetoEX.boolPrimeiraLeitura = False
                End If

                ' Annunciators are indexed from 0 to QtdeAnunciadores - 1, while their points
                ' below are indexed from 1.
                For numAnunciadorLocal = 0 To ProjetoAtual.QtdeAnunciadores - 1

                    ' The Formacao text is kept aside so that only the write below sees the
                    ' converted value; the line after the write puts the original back in memory.
                    Dim formacao As String = vetAnunciadoresAberto(numAnunciadorLocal).Formacao

                    ' Only these four model names get their formation converted by
                    ' GetFormationFromString; all other models are written with Formacao
                    ' unchanged.
                    If vetAnunciadoresAberto(numAnunciadorLocal).Modelo = "ME3011c" Or vetAnunciadoresAberto(numAnunciadorLocal).Modelo = "ME3011c+" Or vetAnunciadoresAberto(numAnunciadorLocal).Modelo = "ME3011cr" Or vetAnunciadoresAberto(numAnunciadorLocal).Modelo = "ME3011e" Then
                        vetAnunciadoresAberto(numAnunciadorLocal).Formacao = GetFormationFromString(vetAnunciadoresAberto(numAnunciadorLocal).Modelo, vetAnunciadoresAberto(numAnunciadorLocal).Formacao)
                    End If

                    ' On a failed write, the helper thread is stopped and the main form is
                    ' reactivated before returning, the same three steps used at every early exit
                    ' below.
                    If Not vetAnunciadoresAberto(numAnunciadorLocal).fcAtualizarAnunciador Then
                        thrAguardando.Abort()

                        frmPrincipalEX.Activate()
                        Exit Sub
                    End If

                    vetAnunciadoresAberto(numAnunciadorLocal).Formacao = formacao

                    'Se alterou a quantidade de pontos, é necessário atualizar o vetor de pontos
                    If vetAnunciadoresAberto(numAnunciadorLocal).QtdePontos <> vetAnunciadores(numAnunciadorLocal).QtdePontos Then
                        ' When the edited annunciator now has fewer points, the extra saved points
                        ' are deleted. For example, a saved count of 16 and an edited count of 8
                        ' deletes points 9 to 16 and clears their slots in Pontos.
                        If vetAnunciadoresAberto(numAnunciadorLocal).QtdePontos < vetAnunciadores(numAnunciadorLocal).QtdePontos Then
                            For numPontoLocal = vetAnunciadoresAberto(numAnunciadorLocal).QtdePontos + 1 To vetAnunciadores(numAnunciadorLocal).QtdePontos
                                If Not Pontos(numAnunciadorLocal, numPontoLocal).fcExcluirPonto Then
                                    thrAguardando.Abort()

                                    frmPrincipalEX.Activate()
                                    Exit Sub
                                End If
                                Pontos(numAnunciadorLocal, numPontoLocal) = Nothing
                            Next
                        Else
                            ' When it now has more points, the new ones are inserted. For example,
                            ' a saved count of 8 and an edited count of 16 inserts points 9 to 16
                            ' from PontosAberto.
                            For numPontoLocal = vetAnunciadores(numAnunciadorLocal).QtdePontos + 1 To vetAnunciadoresAberto(numAnunciadorLocal).QtdePontos
                                If Not PontosAberto(numAnunciadorLocal, numPontoLocal).fcInserirPonto Then
                                    thrAguardando.Abort()

                                    frmPrincipalEX.Activate()
                                    Exit Sub
                                End If
                                ' Fills Pontos for each inserted point so that it covers the new
                                ' count; the loop below replaces these objects again after each
                                ' point is updated.
                                Pontos(numAnunciadorLocal, numPontoLocal) = New Ponto(ProjetoAtual.NomeProjeto, vetAnunciadoresAberto(numAnunciadorLocal).IDAnunciador, PontosAberto(numAnunciadorLocal, numPontoLocal).NumPonto, PontosAberto(numAnunciadorLocal, numPontoLocal).ModoISA, PontosAberto(numAnunciadorLocal, numPontoLocal).Atividade, PontosAberto(numAnunciadorLocal, numPontoLocal).SireneInterna, PontosAberto(numAnunciadorLocal, numPontoLocal).Filtro, PontosAberto(numAnunciadorLocal, numPontoLocal).Prescaler, PontosAberto(numAnunciadorLocal, numPontoLocal).Ton, PontosAberto(numAnunciadorLocal, numPontoLocal).Toff, PontosAberto(numAnunciadorLocal, numPontoLocal).RCX4, PontosAberto(numAnunciadorLocal, numPontoLocal).RCX5, PontosAberto(numAnunciadorLocal, numPontoLocal).RCX6, PontosAberto(numAnunciadorLocal, numPontoLocal).E1, PontosAberto(numAnunciadorLocal, numPontoLocal).E2, PontosAberto(numAnunciadorLocal, numPontoLocal).E3, PontosAberto(numAnunciadorLocal, numPontoLocal).E4, PontosAberto(numAnunciadorLocal, numPontoLocal).E5, PontosAberto(numAnunciadorLocal, numPontoLocal).E6, PontosAberto(numAnunciadorLocal, numPontoLocal).E7, PontosAberto(numAnunciadorLocal, numPontoLocal).E8, PontosAberto(numAnunciadorLocal, numPontoLocal).E9, PontosAberto(numAnunciadorLocal, numPontoLocal).EntradaFisica, PontosAberto(numAnunciadorLocal, numPontoLocal).Tag, PontosAberto(numAnunciadorLocal, numPontoLocal).Descricao, PontosAberto(numAnunciadorLocal, numPontoLocal).Cor)
                            Next
                        End If
                    End If

                    'Se não alterou a quantidade de pontos, é necessário atualizar o vetor de pontos de qualquer jeito.
                    For numPontoLocal = 1 To vetAnunciadoresAberto(numAnunciadorLocal).QtdePontos
                        ' Runs over every point up to the edited count, including the points just
                        ' inserted, so these are also written by fcAtualizarPonto.
                        If Not PontosAberto(numAnunciadorLocal, numPontoLocal).fcAtualizarPonto Then
                            thrAguardando.Abort()

                            frmPrincipalEX.Activate()
                            Exit Sub
                        End If

                        Pontos(numAnunciadorLocal, numPontoLocal) = Nothing
                        ' A new Ponto is built from the edited values, so Pontos never holds the
                        ' same object as PontosAberto.
                        Pontos(numAnunciadorLocal, numPontoLocal) = New Ponto(ProjetoAtual.NomeProjeto, vetAnunciadoresAberto(numAnunciadorLocal).IDAnunciador, PontosAberto(numAnunciadorLocal, numPontoLocal).NumPonto, PontosAberto(numAnunciadorLocal, numPontoLocal).ModoISA, PontosAberto(numAnunciadorLocal, numPontoLocal).Atividade, PontosAberto(numAnunciadorLocal, numPontoLocal).SireneInterna, PontosAberto(numAnunciadorLocal, numPontoLocal).Filtro, PontosAberto(numAnunciadorLocal, numPontoLocal).Prescaler, PontosAberto(numAnunciadorLocal, numPontoLocal).Ton, PontosAberto(numAnunciadorLocal, numPontoLocal).Toff, PontosAberto(numAnunciadorLocal, numPontoLocal).RCX4, PontosAberto(numAnunciadorLocal, numPontoLocal).RCX5, PontosAberto(numAnunciadorLocal, numPontoLocal).RCX6, PontosAberto(numAnunciadorLocal, numPontoLocal).E1, PontosAberto(numAnunciadorLocal, numPontoLocal).E2, PontosAberto(numAnunciadorLocal, numPontoLocal).E3, PontosAberto(numAnunciadorLocal, numPontoLocal).E4, PontosAberto(numAnunciadorLocal, numPontoLocal).E5, PontosAberto(numAnunciadorLocal, numPontoLocal).E6, PontosAberto(numAnunciadorLocal, numPontoLocal).E7, PontosAberto(numAnunciadorLocal, numPontoLocal).E8, PontosAberto(numAnunciadorLocal, numPontoLocal).E9, PontosAberto(numAnunciadorLocal, numPontoLocal).EntradaFisica, PontosAberto(numAnunciadorLocal, numPontoLocal).Tag, PontosAberto(numAnunciadorLocal, numPontoLocal).Descricao, PontosAberto(numAnunciadorLocal, numPontoLocal).Cor)
                    Next

                    ' The saved array takes this annunciator only after it and all its points were
                    ' written, read back as a copy of its own so that the next save still sees a
                    ' change of QtdePontos. A failure earlier leaves the previous entry in vetAnunciadores.
                    vetAnunciadores(numAnunciadorLocal) = New Anunciador
                    vetAnunciadores(numAnunciadorLocal).NomeProjeto = vetAnunciadoresAberto(numAnunciadorLocal).NomeProjeto
                    vetAnunciadores(numAnunciadorLocal).IDAnunciador = vetAnunciadoresAberto(numAnunciadorLocal).IDAnunciador
                    vetAnunciadores(numAnunciadorLocal).fcObterAnunciador()
                Next

                ' Reached only after every annunciator and point was written without a failure.
                thrAguardando.Abort()

                frmPrincipalEX.Activate()
            End If

        Catch excp As Exception
            ' The thread may not exist yet if the exception came before it was created, hence the
            ' check.
            If thrAguardando IsNot Nothing Then
                thrAguardando.Abort()

                frmPrincipalEX.Activate()
            End If

            MsgBox(excp.Message, MsgBoxStyle.Critical, strNomeSoftware)

            Dim salvarLog As System.IO.StreamWriter
            salvarLog = New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, New System.Text.UnicodeEncoding)
            salvarLog.WriteLine(Now & "  -  " & excp.ToString)
            salvarLog.Close()
        End Try

    End Sub



End Class
