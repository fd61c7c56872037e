Imports System.Collections.Generic
Imports System.Reflection
Imports config

''' <summary>
''' Users, password control, language, help and tray. Each test gets its own data
''' folder (under the scratch XDG_DATA_HOME) holding a fresh copy of the database.
''' </summary>
Public Class UsuariosTests
    Implements IDisposable

    Private frm As frmPrincipal
    Private dlg As Dialogos

    Public Sub New()
        ' A fresh folder per test, named with "h11-" and a hyphen-free GUID, holds its own copy of
        ' the database, so users inserted or deleted by one test never reach another.
        [Global].g_DataFilesFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "h11-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory([Global].g_DataFilesFolder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DBHMBMEC.mdb"), Path.Combine([Global].g_DataFilesFolder, "DBHMBMEC.mdb"))
        [Global].xml = New Config
        ' Each test starts with password control off; only the first test turns it on, through the
        ' checkbox of the users form.
        Usuario.fcSetControleSenha(False)
        ' Category "1" is the category the last-administrator test treats as administrator, and d
        ' = 1 passes the same value for every right argument after the password.
        [Global].UsuarioAtual = UsuarioCom("padrao", "1", "padrao", 1)
        [Global].ProjetoAtual = New Projeto
        [Global].frmProjetoCarregado = False
        frm = New frmPrincipal
        ' The main window is built but never shown; it is registered as frmPrincipalEX before the
        ' language call below.
        [Global].frmPrincipalEX = frm
        ' Started before any program call, so message boxes shown from here on get closed: a
        ' WinForms timer also ticks inside a modal box's own message loop.
        dlg = New Dialogos
        ' Simulates a click on the "English" language item, whose text names the language; later
        ' asserts compare against English strings such as "Project" and "Version: ".
        frm.fcIdiomaSelecionado(New MenuItem("English"), EventArgs.Empty)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The dialog timer is stopped first, so no tick runs against a disposed main window.
        dlg.Dispose()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The login also serves as the display name; d fills every remaining argument. For lookups the
    ''' tests pass an empty category and d = 0, then read back what the database holds.
    ''' </summary>
    Private Shared Function UsuarioCom(ByVal login As String, ByVal categoria As String, ByVal senha As String, ByVal d As Integer) As Usuario
        Return New Usuario(login, login, categoria, senha, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d, d)
    End Function

    ''' <summary>A Friend control or menu item of a form of the program.</summary>
    Private Shared Function Campo(ByVal obj As Object, ByVal nome As String) As Object
        ' VB exposes WithEvents controls and menu items as properties, so they are read through
        ' GetProperty, including non-public ones.
        Return obj.GetType().GetProperty(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(obj, Nothing)
    End Function

    Private Function Menu(ByVal nome As String) As MenuItem
        Return CType(Campo(frm, nome), MenuItem)
    End Function

    ''' <summary>
    ''' Each entry of direitos is an item index of chkLstBxDireitos; an item is checked exactly when
    ''' its index is listed, so "oper", 0, 16 checks items 0 and 16 only. The password is typed
    ''' twice so the confirmation matches.
    ''' </summary>
    Private Shared Sub Preencher(ByVal f As frmConfigUsuarios, ByVal login As String, ByVal categoria As Integer, ByVal senha As String, ByVal ParamArray direitos() As Integer)
        Dim lista As CheckedListBox = CType(Campo(f, "chkLstBxDireitos"), CheckedListBox)
        CType(Campo(f, "txtBxLogin"), TextBox).Text = login
        CType(Campo(f, "txtBxNome"), TextBox).Text = login
        CType(Campo(f, "cmbBxCategoria"), ComboBox).SelectedIndex = categoria
        CType(Campo(f, "txtBxSenha"), TextBox).Text = senha
        CType(Campo(f, "txtBxConfirmaSenha"), TextBox).Text = senha
        For i As Integer = 0 To lista.Items.Count - 1
            lista.SetItemChecked(i, Array.IndexOf(direitos, i) >= 0)
        Next
    End Sub

    Private Shared Sub Selecionar(ByVal f As frmConfigUsuarios, ByVal login As String)
        Dim lista As ListBox = CType(Campo(f, "lstBxUsuarios"), ListBox)
        ' A login not in the list gives IndexOf -1, which clears the selection.
        lista.SelectedIndex = lista.Items.IndexOf(login)
    End Sub

    <Fact>
    Public Sub AdministradorCriaUsuarioRestritoQueEntraSoComSeusDireitos()
        Dim f As New frmConfigUsuarios
        ' Shown so that the form's Load handler runs before its controls are used.
        f.Show()
        ' An administrator first, then "oper" with only NovoProjeto (0) and ObterDados (16).
        Preencher(f, "adm", 0, "a1", 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23)
        CType(Campo(f, "btInserir"), Button).PerformClick()
        Preencher(f, "oper", 1, "op1", 0, 16)
        CType(Campo(f, "btInserir"), Button).PerformClick()
        CType(Campo(f, "chkBxControleSenha"), CheckBox).Checked = True
        Assert.True(CType(Campo(f, "lstBxUsuarios"), ListBox).Items.Contains("oper"))
        f.Close()
        ' The checkbox setting reads back as on once the form is closed.
        Assert.True(Usuario.fcGetControleSenha())

        ' The lookup matches on login and password; fcObterUsuario fills CategoriaUsuario, and
        ' combo index 1 comes back stored as "2".
        Dim oper As Usuario = UsuarioCom("oper", "", "op1", 0)
        Assert.True(oper.fcObterUsuario())
        Assert.Equal("2", oper.CategoriaUsuario)
        [Global].UsuarioAtual = oper
        ' Reapplies the current user's rights to the menus: right 0 enables mnuItNovo and right 16
        ' enables MnuItObterDados, while mnuItUsuarios stays enabled without any right.
        frm.fcReaplicarEstado()
        Assert.True(Menu("mnuItNovo").Enabled)
        Assert.True(Menu("MnuItObterDados").Enabled)
        Assert.False(Menu("mnuItEnviarDados").Enabled)
        Assert.False(Menu("mnuItCom").Enabled)
        Assert.False(Menu("mnuItFerramentasAdmin").Enabled)
        Assert.True(Menu("mnuItUsuarios").Enabled)
        ' No message box appears anywhere along the flow.
        Assert.Empty(dlg.Textos)
    End Sub

    <Fact>
    Public Sub TrocaDeSenhaPedeASenhaAtualEAConfirmacao()
        Dim u As Usuario = UsuarioCom("ana", "2", "certa", 0)
        Assert.True(u.fcInserirUsuario())
        [Global].UsuarioAtual = u

        ' The three cases run in order, each on its own form, disposed so that the next case
        ' starts with empty fields.
        For Each caso As String() In {New String() {"errada", "nova", "nova"}, New String() {"certa", "nova", "outra"}, New String() {"certa", "nova", "nova"}}
            Dim f As New frmUsuarios
            f.Show()
            CType(Campo(f, "txtBxSenhaAtual"), TextBox).Text = caso(0)
            CType(Campo(f, "txtBxNovaSenha"), TextBox).Text = caso(1)
            CType(Campo(f, "txtBxConfirmaSenha"), TextBox).Text = caso(2)
            CType(Campo(f, "btAtualizar"), Button).PerformClick()
            f.Dispose()
        Next
        ' Wrong current password, then a confirmation that differs: both refused; then accepted.
        Assert.Equal(New String() {[Global].vetTextosIdioma(73), [Global].vetTextosIdioma(64)}, dlg.Textos.ToArray())
        ' Only the third case stored a new password, so "certa" no longer matches.
        Assert.False(UsuarioCom("ana", "", "certa", 0).fcObterUsuario())
        Assert.True(UsuarioCom("ana", "", "nova", 0).fcObterUsuario())
    End Sub

    <Fact>
    Public Sub UltimoAdministradorNaoEExcluidoNemRebaixado()
        Dim linha As DataRow
        ' Every user is deleted first, so that "chefe" below is the only administrator.
        For Each linha In Usuario.fcObterUsuarios().Tables("Usuario").Rows
            UsuarioCom(CStr(linha.Item("Login")), "", "", 0).fcExcluirUsuario()
        Next
        Assert.True(UsuarioCom("chefe", "1", "c1", 1).fcInserirUsuario())
        Assert.True(UsuarioCom("ze", "2", "z1", 0).fcInserirUsuario())

        Dim f As New frmConfigUsuarios
        f.Show()
        Selecionar(f, "chefe")
        ' Both the delete and the demotion to combo index 1 target the selected "chefe"; each one
        ' is refused with text 83.
        CType(Campo(f, "btExcluir"), Button).PerformClick()
        CType(Campo(f, "cmbBxCategoria"), ComboBox).SelectedIndex = 1
        CType(Campo(f, "btAtualizar"), Button).PerformClick()
        f.Close()

        Assert.Equal(New String() {[Global].vetTextosIdioma(83), [Global].vetTextosIdioma(83)}, dlg.Textos.ToArray())
        Dim chefe As Usuario = UsuarioCom("chefe", "", "c1", 0)
        Assert.True(chefe.fcObterUsuario())
        Assert.Equal("1", chefe.CategoriaUsuario)
    End Sub

    <Fact>
    Public Sub OutroIdiomaMudaOsMenusEMantemOsDireitos()
        [Global].UsuarioAtual = UsuarioCom("oper", "2", "op1", 0)
        frm.fcReaplicarEstado()
        Assert.Equal("Project", frm.Menu.MenuItems(0).Text)

        ' Switching to German saves "Deutsch" as "Linguagem" and rebuilds the menus from
        ' vetTextosIdioma.
        frm.fcIdiomaSelecionado(New MenuItem("Deutsch"), EventArgs.Empty)

        Assert.Equal("Deutsch", [Global].xml.obterConfig("Linguagem"))
        Assert.NotEqual("Project", frm.Menu.MenuItems(0).Text)
        Assert.Equal([Global].vetTextosIdioma(0), frm.Menu.MenuItems(0).Text)
        ' The rebuilt items start enabled; the user's rights disable them again.
        Assert.False(Menu("mnuItNovo").Enabled)
        Assert.False(Menu("mnuItFerramentasAdmin").Enabled)
        Assert.False(Menu("mnuItUsuarios").Enabled)
    End Sub

    <Fact>
    Public Sub AjudaMostraAVersaoEInformaManualAusente()
        Dim versao As String = Nothing
        ' Tratador runs once, for the modal About window; closing the window ends its modal loop
        ' so that PerformClick returns.
        dlg.Tratador = Sub(f As Form)
                           versao = CType(Campo(f, "lblVersao"), Label).Text
                           f.Close()
                       End Sub
        Menu("mnuItSobre").PerformClick()
        Assert.Equal("Version: " & [Global].strVersaoSoftware, versao)

        ' The test runner's folder holds no Manual.pdf: the error is reported, not thrown.
        Menu("mnuItManual").PerformClick()
        Assert.Equal(New String() {[Global].vetTextosIdioma(277)}, dlg.Textos.ToArray())
    End Sub

    <Fact>
    Public Sub BandejaAlternaOcultarERestaurarELogoSegueABorda()
        Dim icone As NotifyIcon = CType(Campo(frm, "ntfIcSysTray"), NotifyIcon)
        ' The protected OnDoubleClick raises DoubleClick as a double click on the tray icon would.
        Dim duploClique As MethodInfo = GetType(NotifyIcon).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' From Maximized, the first double click minimizes and enables Restore; the second gives
        ' Normal, not the earlier Maximized state.
        frm.WindowState = FormWindowState.Maximized
        duploClique.Invoke(icone, New Object() {EventArgs.Empty})
        Assert.Equal(FormWindowState.Minimized, frm.WindowState)
        Assert.True(Menu("mnuItSTRestaurar").Enabled)
        duploClique.Invoke(icone, New Object() {EventArgs.Empty})
        Assert.Equal(FormWindowState.Normal, frm.WindowState)
        Assert.False(Menu("mnuItSTRestaurar").Enabled)

        frm.Size = New Drawing.Size(900, 600)
        ' The logo tracks the right edge at width minus 272: 900 - 272 = 628.
        Assert.Equal(900 - 272, CType(Campo(frm, "pctBxLogoSelbevio"), PictureBox).Left)
    End Sub

End Class

''' <summary>
''' Closes the program's message boxes (keeping their texts) and hands any other modal window to
''' Tratador, so that the modal loops do not wait for a user.
''' </summary>
Friend Class Dialogos
    Implements IDisposable

    ''' <summary>
    ''' Message box texts, in the order they were shown.
    ''' </summary>
    Public Textos As New List(Of String)
    ''' <summary>
    ''' A one-shot handler for the next modal window that is not a message box.
    ''' </summary>
    Public Tratador As Action(Of Form)
    Private WithEvents tmr As New Timer With {.Interval = 50}

    Public Sub New()
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
        Dim abertos As New List(Of Form)
        ' OpenForms is copied first, because closing a form while iterating would change the
        ' collection.
        For Each f As Form In Application.OpenForms
            abertos.Add(f)
        Next
        For Each f As Form In abertos
            ' Mono's internal message box type and its private text field. Unlike
            ' RespostasProjeto, every box is closed without pressing a button.
            If f.GetType().Name = "MessageBoxForm" Then
                Textos.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                f.Close()
            ElseIf f.Modal AndAlso Tratador IsNot Nothing Then
                Dim t As Action(Of Form) = Tratador
                ' Cleared before the call, so a later tick does not hand the same or a following
                ' window to the handler again.
                Tratador = Nothing
                ' Runs inside the tick itself, unlike RespostasProjeto, which defers with
                ' BeginInvoke.
                t(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub

End Class
