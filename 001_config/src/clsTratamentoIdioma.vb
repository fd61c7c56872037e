''' <summary>
''' Builds and loads the per-language screen texts. Each language is a file "&lt;name&gt;.txt" in
''' g_DataFilesFolder with one text per line. The language list is ListId.txt, whose first line is a
''' count followed by that many names. Every file written here uses Encoding.Unicode (UTF-16 with a
''' byte-order mark) and is overwritten whole. Each method catches its own exceptions, shows them in
''' a message box and appends them to error.log instead of rethrowing, so a caller cannot tell from
''' the call whether a step succeeded.
''' </summary>
Public Class clsTratamentoIdioma

    ''' <summary>
    ''' Loads the language named by the "Linguagem" config value into vetTextosIdioma. If the value
    ''' is empty, nothing is loaded and vetTextosIdioma keeps its earlier content. If the file
    ''' exists, it is loaded, the language list is loaded, and a file is created for each listed
    ''' language that lacks one. If the file is absent, the built-in files and a template are
    ''' created, and the loop runs again so the next pass finds and loads the new file.
    ''' </summary>
    Public Sub fcCapturaIdioma()

        ' The Try covers the whole retry loop, so an exception on any pass ends the method at
        ' once. No later pass runs, and control does not go back into the Do after the Catch.
        Try

            ' intCont has two jobs in turn. It is first the line counter of the read loop and then
            ' the variable of the For loop over the language list. The For statement assigns it a
            ' fresh start value, so the count left behind by the read loop is never used.
            Dim strIdioma As String, intCont As Integer
            ' Only the file-absent branch comes back to the top of this loop. The loaded-file path
            ' and the empty-name path both leave through Exit Do.
            Do
                ' The name is read again from config on every pass rather than kept from the first
                ' pass, so the retry after creating files looks for the same configured name.
                strIdioma = xml.obterConfig("Linguagem")

                ' VB compares a Nothing string as equal to "", so a Nothing for "Linguagem" takes
                ' the same Else branch as an empty value. Any other value is used as the file name
                ' exactly as it stands, including one made only of spaces.
                If strIdioma <> "" Then

                    ' The path is folder + "\" + name + ".txt" with the name used exactly as
                    ' stored. The config value, the list entry and the file name must therefore
                    ' match character for character, accents included, e.g. "Português" opens
                    ' "Português.txt".
                    If System.IO.File.Exists(g_DataFilesFolder + "\" + strIdioma + ".txt") = True Then

                        ' The reader is given UTF8, but the StreamReader constructor that takes a
                        ' path and an encoding also checks for a byte-order mark. The UTF-16 files
                        ' written by this class are therefore read as UTF-16. The UTF8 argument
                        ' only applies to a file saved with no mark at all.
                        Dim sr1 As New System.IO.StreamReader(g_DataFilesFolder + "\" + strIdioma + ".txt", System.Text.Encoding.UTF8)

                        Dim strtext As String
                        ' Starting at 0 makes line n of the file land in slot n of
                        ' vetTextosIdioma.
                        intCont = 0
                        ' The loop tests after storing, so the Nothing that ReadLine returns at
                        ' end of file is also stored, one slot past the last text. For the
                        ' 336-line files written below, slots 0 to 335 get texts and slot 336 gets
                        ' Nothing. An empty file puts Nothing in slot 0. Slots beyond the Nothing
                        ' are not cleared and keep whatever a longer file loaded earlier left
                        ' there.
                        Do
                            ' ReadLine ends a line at CR, LF or CR LF and drops the break, while
                            ' WriteLine ends each text with the platform newline. A text therefore
                            ' cannot hold a line break: one would split into two slots and shift
                            ' every later index by one. Leading, trailing and doubled spaces stay
                            ' in the stored text.
                            strtext = sr1.ReadLine
                            ' Texts are stored by position only, with no key. A text's line number
                            ' is its identity: inserting, removing or reordering a line in any
                            ' writer below shifts the index of every later text in that language.
                            vetTextosIdioma(intCont) = strtext
                            ' No bound is checked before the store above. A file with more lines
                            ' than vetTextosIdioma can hold raises IndexOutOfRangeException, which
                            ' the Catch at the end reports. The slots already filled then hold the
                            ' new language, while later slots keep the texts of the previous one.
                            intCont = intCont + 1
                        Loop While Not strtext Is Nothing
                        ' The reader is closed before the list work starts, so the language file
                        ' is not held open while fcListaIdiomas and the writers below run.
                        sr1.Close()

                        ' The list is loaded after the texts, on every successful load.
                        ' fcListaIdiomas also creates ListId.txt with the four built-in names when
                        ' that file is absent.
                        fcListaIdiomas()

                        ' The bound is taken from the list only after the texts are in memory,
                        ' because fcListaIdiomas on the line above is what fills slot 0. An empty
                        ' ListId.txt leaves Nothing in slot 0, which the conversion below turns
                        ' into 0, so the For loop runs no times and creates no file.
                        Dim intFinal As Integer

                        ' Slot 0 holds the count line from ListId.txt. Names sit in slots 1 to
                        ' count, and anything after the count is ignored. With the default list,
                        ' slot 0 is "4", so intFinal is 4 and the loop visits slots 1 to 4.
                        intFinal = vetIdiomasDisponiveis(0)
                        ' Every listed language is checked, not just the loaded one. A file that
                        ' already exists is never rewritten, so translations edited by hand
                        ' survive a restart.
                        For intCont = 1 To intFinal
                            ' Only exact matches on these four names get built-in texts. Any other
                            ' listed name goes to Case Else and gets the Portuguese template under
                            ' its own name.
                            Select Case vetIdiomasDisponiveis(intCont)

                                ' Each built-in Case checks its own file before writing, so a file
                                ' is created only on a pass where it is missing. Deleting a
                                ' built-in file is therefore the way to get its texts regenerated
                                ' from this code on the next successful load.
                                Case "Português"
                                    ' The path repeats the literal of the Case above instead of
                                    ' using the list entry. The Case text, this literal and the
                                    ' name inside fcCriaPortugues must change together, or the
                                    ' check and the writer would look at different files.
                                    If System.IO.File.Exists(g_DataFilesFolder + "\Português.txt") = False Then
                                        fcCriaPortugues()
                                    End If
                                ' fcCriaIngles opens "English.txt" by itself and takes no name. If
                                ' this list entry is renamed without changing that writer, the new
                                ' name reaches Case Else and gets the Portuguese texts instead.
                                Case "English"
                                    If System.IO.File.Exists(g_DataFilesFolder + "\English.txt") = False Then
                                        fcCriaIngles()
                                    End If
                                ' The ñ is part of both the Case text and the path. The list is
                                ' read as UTF-16, so a ListId.txt saved in another encoding
                                ' without a byte-order mark would not yield this exact name, and
                                ' the entry would fall to Case Else.
                                Case "Español"
                                    If System.IO.File.Exists(g_DataFilesFolder + "\Español.txt") = False Then
                                        fcCriaEspanhol()
                                    End If
                                ' The order of the Cases has no effect, since a name can equal at
                                ' most one of the four literals.
                                Case "Deutsch"
                                    If System.IO.File.Exists(g_DataFilesFolder + "\Deutsch.txt") = False Then
                                        fcCriaAlemao()
                                    End If
                                Case Else
                                    ' Here the file name comes from the list entry itself, so an
                                    ' entry added to ListId.txt gets its template file the next
                                    ' time a language loads successfully.
                                    If System.IO.File.Exists(g_DataFilesFolder + "\" + vetIdiomasDisponiveis(intCont) + ".txt") = False Then
                                        ' fcCriaPadrao receives the raw list entry. A name such as
                                        ' "Italiano" produces "Italiano.txt" holding the
                                        ' Portuguese texts at indices 0 to 335, ready to be
                                        ' translated line by line in place.
                                        fcCriaPadrao(vetIdiomasDisponiveis(intCont))
                                    End If
                            End Select
                        Next

                        ' One successful load ends the method. There is no second pass after the
                        ' list files are created.
                        Exit Do
                    Else
                        ' The configured file is absent. All four built-in files are created
                        ' regardless of which language was asked for, skipping any that already
                        ' exist.
                        If System.IO.File.Exists(g_DataFilesFolder + "\Português.txt") = False Then
                            ' These are the same writers used in the Select above. Each one is
                            ' skipped once its file exists, so a second visit to this branch
                            ' writes nothing new.
                            fcCriaPortugues()
                        End If
                        If System.IO.File.Exists(g_DataFilesFolder + "\English.txt") = False Then
                            fcCriaIngles()
                        End If
                        If System.IO.File.Exists(g_DataFilesFolder + "\Español.txt") = False Then
                            fcCriaEspanhol()
                        End If
                        If System.IO.File.Exists(g_DataFilesFolder + "\Deutsch.txt") = False Then
                            ' After this fourth check, each of the four names of the default list
                            ' written by fcCriaListID has a file, unless a writer failed and only
                            ' reported the failure.
                            fcCriaAlemao()
                        End If

                        ' A configured name outside the four built-in names gets the Portuguese
                        ' template written to "<name>.txt". The list is not consulted here, so a
                        ' configured name does not need to appear in ListId.txt to get its file.
                        ' The next loop pass then finds the file and loads it.
                        If (strIdioma <> "Português") And (strIdioma <> "English") And (strIdioma <> "Español") And (strIdioma <> "Deutsch") Then
                            ' Worked example: with "Linguagem" set to "Italiano", all four
                            ' comparisons are True. fcCriaPadrao("Italiano") then writes
                            ' Italiano.txt, the check below finds it, and the Loop goes back to
                            ' read it. With "English" the condition is False, because fcCriaIngles
                            ' above has already produced English.txt.
                            fcCriaPadrao(strIdioma)
                        End If
                        ' This check is what stops the loop when a writer failed. The writers
                        ' catch and report their own errors, so without it a file that could not
                        ' be written would send control back to the top, fail again and repeat
                        ' without end, with one message box per pass.
                        If System.IO.File.Exists(g_DataFilesFolder + "\" + strIdioma + ".txt") = False Then
                            ' Leaving here means nothing was loaded. vetTextosIdioma keeps its
                            ' earlier contents, and the caller receives no signal that the load
                            ' did not happen.
                            Exit Do
                        End If
                    End If

                Else
                    ' An empty "Linguagem" value loads nothing and creates nothing. Screens keep
                    ' whatever vetTextosIdioma already held.
                    Exit Do
                End If

            Loop

        Catch ex As Exception
            ' Reached by read or list failures in this method. The writer methods called above
            ' catch their own errors, so a failed file creation does not arrive here. The message
            ' box is titled with strNomeSoftware.
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            ' True opens error.log for appending, so earlier entries are kept. The log uses the
            ' same UTF-16 encoding as the text files.
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, System.Text.Encoding.Unicode)
            ' Each entry is Now in the current culture's format, then "  -  ", then ex.ToString.
            ' ToString includes the stack trace, so one entry can span several lines of the log.
            m_objWriter.WriteLine(Now & "  -  " & ex.ToString)
            ' If opening error.log throws, that new exception leaves fcCapturaIdioma, because an
            ' exception raised inside a Catch block is not handled by the same Try.
            m_objWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads ListId.txt into vetIdiomasDisponiveis, putting line n in slot n. Slot 0 is the count
    ''' and slots 1 onward are names. When the file is absent, the default list is written first and
    ''' then read on the next loop pass.
    ''' </summary>
    Public Sub fcListaIdiomas()

        ' The Do loop exists only so that Continue Do can go back and read the file just created.
        ' An Exit Do ends it after one read, after a caught exception, or when the list cannot be created.
        Do
            ' The Try sits inside the Do, so each pass has its own handler. The Exit Do after End
            ' Try runs after a handled error as well as after a normal read.
            Try
                ' The read branch never creates the file and the create branch never reads it.
                ' They meet only through Continue Do, so the list in memory always comes from what
                ' is on disk, even right after writing it.
                If System.IO.File.Exists(g_DataFilesFolder + "\ListId.txt") = True Then

                    ' Read as Unicode to match the encoding fcCriaListID writes.
                    Dim sr1 As New System.IO.StreamReader(g_DataFilesFolder + "\ListId.txt", System.Text.Encoding.Unicode)

                    ' The reader opened above is given Unicode for files without a byte-order
                    ' mark. The constructor still follows a mark when one is present, so a list
                    ' saved with a UTF-8 mark is read correctly as well.
                    Dim strtext As String, intCont As Integer
                    ' The explicit reset matters. A VB local declared inside a loop body without
                    ' an initializer keeps its value between passes of the enclosing Do, and this
                    ' block can run on a second pass after Continue Do.
                    intCont = 0
                    ' Same store-then-test pattern as the text loader: a Nothing follows the last
                    ' line. For the default list, slots 0 to 4 hold "4" and the four names, and
                    ' slot 5 holds Nothing.
                    Do
                        strtext = sr1.ReadLine
                        ' No bound is checked here. A list longer than vetIdiomasDisponiveis
                        ' raises IndexOutOfRangeException, which the Catch below reports. Slots
                        ' above the new last line are not cleared, but readers stop at the count
                        ' held in slot 0.
                        vetIdiomasDisponiveis(intCont) = strtext
                        intCont = intCont + 1
                    Loop While Not strtext Is Nothing
                    ' After this Close, control reaches the Exit Do after End Try, so the list is
                    ' read once per call.
                    sr1.Close()

                Else

                    ' Writes the default four-language list. Its own Catch reports any failure, so
                    ' nothing is thrown back here.
                    fcCriaListID()
                    ' The check repeats the outer condition on purpose. fcCriaListID reports its
                    ' own failures and returns normally, so this is the only way to learn that the
                    ' write did not happen. Without the Exit Do, Continue Do would call
                    ' fcCriaListID again on every pass and never stop.
                    If System.IO.File.Exists(g_DataFilesFolder + "\ListId.txt") = False Then
                        ' Leaving here does not touch vetIdiomasDisponiveis. A caller that reads
                        ' slot 0 afterwards, as fcCapturaIdioma does, gets whatever count it held
                        ' before.
                        Exit Do
                    End If

                    ' Skips the Exit Do below, so the next pass takes the File.Exists branch and
                    ' reads the file just written.
                    Continue Do

                End If

            Catch ex As Exception
                ' As in fcCapturaIdioma, the message box blocks until it is dismissed, and only
                ' then is the entry appended to error.log.
                MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
                ' An error opening error.log is raised from inside this Catch and leaves
                ' fcListaIdiomas. When fcCapturaIdioma made the call, that exception reaches the
                ' Try in fcCapturaIdioma and is reported there.
                Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, System.Text.Encoding.Unicode)
                m_objWriter.WriteLine(Now & "  -  " & ex.ToString)
                m_objWriter.Close()
            End Try
            ' Reached both after a successful read and after a caught exception, so a read error
            ' is reported once and not retried.
            Exit Do
        Loop

    End Sub

    ''' <summary>
    ''' Writes the default language list, overwriting any existing ListId.txt. The first line must
    ''' equal the number of name lines that follow, because readers take it as the upper bound of a
    ''' 1-to-count loop.
    ''' </summary>
    Public Sub fcCriaListID()

        ' Any failure between the open and Close is caught below, so a caller sees a normal return
        ' either way. This is why fcListaIdiomas checks File.Exists after calling this method.
        Try

            ' False truncates an existing ListId.txt, so a call outside the absent-file case would
            ' drop any names added to the file by hand. In the shown code it runs only when the
            ' file is absent.
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\ListId.txt", False, System.Text.Encoding.Unicode)
            ' The count matches the four names below. Adding a language means raising this number
            ' and adding its name line. The name also needs a Case in fcCapturaIdioma to get
            ' built-in texts; without one it gets the Portuguese template.
            m_objWriter.WriteLine("4")
            ' Each name doubles as a file name, so "Português" here is what makes the loader look
            ' for "Português.txt". The accent is part of the file name.
            m_objWriter.WriteLine("Português")
            ' Slot 2 of vetIdiomasDisponiveis. A name's slot only decides when fcCapturaIdioma
            ' checks that name's file during its For loop. No shown code depends on the slot
            ' number itself.
            m_objWriter.WriteLine("English")
            ' Slot 3. UTF-16 keeps the ñ, so the name read back equals the "Español" Case in
            ' fcCapturaIdioma and the Español.txt file name.
            m_objWriter.WriteLine("Español")
            ' Slot 4, the last name, which matches the count of 4 on the first line. A fifth name
            ' added after it would need the first line raised to 5, or the For loop in
            ' fcCapturaIdioma would stop before reaching it.
            m_objWriter.WriteLine("Deutsch")
            ' File.Exists returns True from the moment the writer opens the file. The content on
            ' disk is complete only once Close has flushed it.
            m_objWriter.Close()

        Catch ex As Exception
            ' Only ex.Message is shown to the user. The full ex.ToString, with the stack trace,
            ' goes to error.log on the next lines.
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, System.Text.Encoding.Unicode)
            m_objWriter.WriteLine(Now & "  -  " & ex.ToString)
            m_objWriter.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes a template for a language with no built-in texts. The file gets the Portuguese texts
    ''' in the same order and count as fcCriaPortugues, saved under "&lt;linguagem&gt;.txt" and
    ''' overwriting any file of that name. Translating the file line by line keeps every index
    ''' valid; adding or removing a line shifts all later texts.
    ''' </summary>
    Public Sub fcCriaPadrao(ByVal linguagem As String)

        ' The whole table is written inside one Try. The writes run in sequence until the first
        ' exception, and nothing is handled line by line.
        Try

            ' False overwrites rather than appends. In the shown callers this runs only when the
            ' file does not exist.
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\" + linguagem + ".txt", False, System.Text.Encoding.Unicode)

            ' This line is index 0. The index layout of this method is the same as
            ' fcCriaPortugues, ending at index 335.
            m_objWriter.WriteLine("Projeto")
            ' Indices 1 to 3. A template is meant to be translated in place, one text per line, so
            ' that each index keeps meaning the same screen text in every language.
            m_objWriter.WriteLine("Novo")
            m_objWriter.WriteLine("Abrir")
            m_objWriter.WriteLine("Salvar")
            ' Index 4. The same text appears again at index 86, and the two are separate slots
            ' that must both stay.
            m_objWriter.WriteLine("Salvar como...")
            ' Indices 5 and 6 close the first run of seven, 0 to 6. The blank line that follows
            ' only groups the source; in the file, index 7 comes directly after index 6.
            m_objWriter.WriteLine("Fechar")
            m_objWriter.WriteLine("Sair")

            ' Indices 7 to 9. The plural here at 7 and the singular at index 108 are different
            ' slots. A translator must keep both lines even where the target language uses one
            ' word for both, as the English writer does.
            m_objWriter.WriteLine("Configurações")
            m_objWriter.WriteLine("Comunicação")
            m_objWriter.WriteLine("Idioma")

            ' Index 10, a group of one. Groups in this method are only visual: moving a WriteLine
            ' across a blank line changes nothing, while moving it past another WriteLine swaps
            ' two indices.
            m_objWriter.WriteLine("Usuários")

            ' Indices 11 and 12. The second text begins with the first, yet each one is loaded
            ' into its own slot, so neither line may be merged into the other.
            m_objWriter.WriteLine("Ferramentas")
            m_objWriter.WriteLine("Ferramentas administrativas")

            ' Index 13. Full sentences with commas and periods are fine, because the loader splits
            ' only at line breaks and never at punctuation.
            m_objWriter.WriteLine("Já existe um projeto cadastrado com este nome.")

            m_objWriter.WriteLine("Configuração de usuários")

            ' Indices 15 to 17. "Manual" appears unchanged at index 16 in the Portuguese, English
            ' and Spanish tables. A word that is the same across languages still needs its own
            ' line in each file.
            m_objWriter.WriteLine("Ajuda")
            m_objWriter.WriteLine("Manual")
            m_objWriter.WriteLine("Sobre")

            ' Indices 18 to 21. The singular "Usuário" at 19 and the plural at 10 are unrelated
            ' slots as far as the loader is concerned.
            m_objWriter.WriteLine("Aviso")
            m_objWriter.WriteLine("Usuário")
            m_objWriter.WriteLine("Ocultar")
            m_objWriter.WriteLine("Restaurar")

            ' Index 22. Accented letters like the one in this text are stored as written, because
            ' the writer uses UTF-16, which can hold every character used in these tables.
            m_objWriter.WriteLine("Erro ao obter valores do banco de dados e colocá-lo na memória.")

            ' Indices 23 to 30. The text at index 30 mentions three attempts only as words;
            ' nothing in this class counts attempts.
            m_objWriter.WriteLine("Autenticação")
            m_objWriter.WriteLine("Login")
            m_objWriter.WriteLine("Senha")
            m_objWriter.WriteLine("Usuário ou senha inválido")
            m_objWriter.WriteLine("OK")
            m_objWriter.WriteLine("Cancelar")
            m_objWriter.WriteLine("É necessário que todos os campos sejam preenchidos.")
            m_objWriter.WriteLine("Erro ao efetuar o login. 3 tentativas sem sucesso. Um registro está sendo criado no banco de dados.")

            ' Indices 31 and 32, the two database error messages placed between the login group
            ' and the startup group.
            m_objWriter.WriteLine("Erro na inclusão de valores no banco de dados.")
            m_objWriter.WriteLine("Erro na consulta ao banco de dados.")

            ' Indices 33 to 39, the seven progress texts. The last of them, at 39, is the slot
            ' where the German table repeats the word it also uses at index 5.
            m_objWriter.WriteLine("Carregando módulos")
            m_objWriter.WriteLine("Inicializando comunicação...")
            m_objWriter.WriteLine("Carregando banco de Dados...")
            m_objWriter.WriteLine("Carregando idioma...")
            m_objWriter.WriteLine("Inicializando telas...")
            m_objWriter.WriteLine("Verificando parametros...")
            m_objWriter.WriteLine("Finalizando")

            ' Indices 40 to 55, sixteen lines. A translation that drops one of them shifts the
            ' user group that starts at 56 and every text after it.
            m_objWriter.WriteLine("Projetos cadastrados")
            m_objWriter.WriteLine("Nome do projeto")
            m_objWriter.WriteLine("Projeto padrão")
            m_objWriter.WriteLine("Excluir")
            m_objWriter.WriteLine("Editar")
            m_objWriter.WriteLine("Dados do projeto")
            m_objWriter.WriteLine("Descrição do projeto")
            m_objWriter.WriteLine("Data de criação")
            m_objWriter.WriteLine("Proprietário")
            m_objWriter.WriteLine("Apagar o registro de eventos")
            m_objWriter.WriteLine("Aplicar")
            m_objWriter.WriteLine("Tem certeza que deseja excluir o projeto?")
            m_objWriter.WriteLine("Projeto excluido.")
            m_objWriter.WriteLine("Projeto não excluido.")
            m_objWriter.WriteLine("Erro ao excluir valores do banco de dados.")
            m_objWriter.WriteLine("Erro ao atualizar o banco de dados.")

            ' Indices 56 to 74, nineteen user and password texts. Index 64 (password confirmation
            ' mismatch) and index 73 (current password mismatch) are different messages here,
            ' although the German table gives both slots the same text.
            m_objWriter.WriteLine("Usuários cadastrados")
            m_objWriter.WriteLine("Nome do usuário")
            m_objWriter.WriteLine("Dados do usuário")
            m_objWriter.WriteLine("Categoria")
            m_objWriter.WriteLine("Digite a senha")
            m_objWriter.WriteLine("Confirme a Senha")
            m_objWriter.WriteLine("Incluir")
            m_objWriter.WriteLine("Atualizar")
            m_objWriter.WriteLine("A confirmação de senha não confere.")
            m_objWriter.WriteLine("Tem certeza que deseja excluir o usuário?")
            m_objWriter.WriteLine("Usuário excluido.")
            m_objWriter.WriteLine("Usuário não excluido.")
            m_objWriter.WriteLine("Não existe valor a ser excluido.")
            m_objWriter.WriteLine("Não existe valor a ser alterado.")
            m_objWriter.WriteLine("Senha atual")
            m_objWriter.WriteLine("Nova senha")
            m_objWriter.WriteLine("Efetuar Logoff")
            m_objWriter.WriteLine("A senha atual não confere.")
            m_objWriter.WriteLine("Digite o usuário")

            ' Index 75, a single message between the user group and the serial settings group.
            m_objWriter.WriteLine("Nenhum projeto está aberto.")

            ' Indices 76 to 82. Every table keeps the parity choices in the order none, odd, even,
            ' at 80, 81 and 82.
            m_objWriter.WriteLine("Velocidade")
            m_objWriter.WriteLine("Bits de dados")
            m_objWriter.WriteLine("Paridade")
            m_objWriter.WriteLine("Bits de Parada")
            m_objWriter.WriteLine("Nenhum")
            m_objWriter.WriteLine("Impar")
            m_objWriter.WriteLine("Par")

            ' Index 83. This class only stores the text of the administrator rule and does not
            ' check the rule itself.
            m_objWriter.WriteLine("Deve existir pelo menos um usuário administrador no sistema.")

            ' Indices 84 and 85, the enter and leave texts for configuration mode, kept as a pair
            ' in all four tables.
            m_objWriter.WriteLine("Entrar em modo de configuração")
            m_objWriter.WriteLine("Sair do modo de configuração")

            ' Index 86, the second "Salvar como...". Removing either copy would shift every later
            ' index by one.
            m_objWriter.WriteLine("Salvar como...")
            ' Indices 87 to 94. Online and Offline at 93 and 94 are written unchanged in all four
            ' tables, but each table must still contain them to keep index 95 and later aligned.
            m_objWriter.WriteLine("Abrir de...")
            m_objWriter.WriteLine("Nome do anunciador")
            m_objWriter.WriteLine("Formação")
            m_objWriter.WriteLine("Quantidade de pontos")
            m_objWriter.WriteLine("Aguarde...")
            m_objWriter.WriteLine("Salvar como o projeto")
            m_objWriter.WriteLine("Online")
            m_objWriter.WriteLine("Offline")

            m_objWriter.WriteLine("É realizada uma busca nas portas de comunicação do computador com o objetivo de encontrar um anunciador conectado e abri-lo imediatamente.")
            ' Index 96. The text has two spaces after "projeto". ReadLine keeps both, so the
            ' loaded string has them too.
            m_objWriter.WriteLine("O sistema não abre nenhum projeto  (exceto caso exista um projeto padrão configurado).")
            m_objWriter.WriteLine("Adicionar anunciador")

            ' Index 98. Together with index 99 it forms a pair that every table keeps in the same
            ' order.
            m_objWriter.WriteLine("Administrador")
            ' ChrW(225) is U+00E1 (á), so this line reads "Usuário Restrito", the same as the
            ' Portuguese file at index 99.
            m_objWriter.WriteLine("Usu" & ChrW(225) & "rio Restrito")

            ' Indices 100 to 102. They are followed by the pairs 103 and 104 and then 105 and 106,
            ' each pair a separate group only in the source layout.
            m_objWriter.WriteLine("Avançar")
            m_objWriter.WriteLine("Aplicar alterações")
            m_objWriter.WriteLine("Voltar")

            m_objWriter.WriteLine("Cadastrar projeto")
            m_objWriter.WriteLine("Cadastrar projeto e abrir")

            m_objWriter.WriteLine("Excluir anunciador")
            m_objWriter.WriteLine("Anunciador padrão")

            ' Indices 107 to 111. Index 110 begins with a lower-case letter. Case is stored
            ' exactly as written, and each table chooses its own.
            m_objWriter.WriteLine("Visualização")
            m_objWriter.WriteLine("Configuração")
            m_objWriter.WriteLine("Expansões")
            m_objWriter.WriteLine("pontos")
            m_objWriter.WriteLine("O número máximo de pontos para esta formação foi superado")

            ' Indices 112 to 117. "Tag" at 114 is the same word in the Portuguese, English and
            ' Spanish tables, while German writes its own word in that slot.
            m_objWriter.WriteLine("Pontos cadastrados")
            m_objWriter.WriteLine("Ponto")
            m_objWriter.WriteLine("Tag")
            m_objWriter.WriteLine("Cor")
            m_objWriter.WriteLine("Ponto selecionado")
            m_objWriter.WriteLine("Descrição")

            ' Indices 118 to 122. Every table lists the five colours in the order yellow, blue,
            ' green, red, white.
            m_objWriter.WriteLine("Amarelo")
            m_objWriter.WriteLine("Azul")
            m_objWriter.WriteLine("Verde")
            m_objWriter.WriteLine("Vermelho")
            m_objWriter.WriteLine("Branco")

            ' Indices 123 to 127. The open and closed port messages at 126 and 127 form a pair;
            ' swapping them in a translation would report the opposite state.
            m_objWriter.WriteLine("Configuração geral")
            m_objWriter.WriteLine("Alarme de alimentação")
            m_objWriter.WriteLine("Porta de comunicação")
            m_objWriter.WriteLine("Porta de comunicação aberta.")
            m_objWriter.WriteLine("Porta de comunicação fechada.")

            ' Index 128 opens the 27-line block 128 to 154. The QS and QL abbreviations here and
            ' at 144 and 145 are not shared across languages: English writes HA and LA, and German
            ' writes HQ and MQ.
            m_objWriter.WriteLine("Configuração de ponto")
            m_objWriter.WriteLine("Tempo de QS automática (s)")
            m_objWriter.WriteLine("Tempo de QL automática (s)")
            m_objWriter.WriteLine("Quitação S/L automática")
            m_objWriter.WriteLine("Quitação S/L simultânea")
            m_objWriter.WriteLine("Teste luminoso")
            m_objWriter.WriteLine("Teste funcional")
            m_objWriter.WriteLine("Teste luminoso e sonoro")
            m_objWriter.WriteLine("Sleep Mode sonoro")
            m_objWriter.WriteLine("Sleep Mode luminoso")
            m_objWriter.WriteLine("Sleep Mode remoto")
            m_objWriter.WriteLine("Sirene interna")
            m_objWriter.WriteLine("Entrada lógica")
            ' Indices 141 to 143. After them come RCX4 (QS) at 144, QS/QL at 145, then RCX5 (QS)
            ' and RCX6 (QS) at 146 and 147. All four tables repeat this interleaved order.
            m_objWriter.WriteLine("RCX4 (Energizado)")
            m_objWriter.WriteLine("RCX5 (Energizado)")
            m_objWriter.WriteLine("RCX6 (Energizado)")
            m_objWriter.WriteLine("RCX4 (QS)")
            m_objWriter.WriteLine("QS/QL")
            m_objWriter.WriteLine("RCX5 (QS)")
            m_objWriter.WriteLine("RCX6 (QS)")
            m_objWriter.WriteLine("Alarme quitante")
            m_objWriter.WriteLine("Registro de eventos")
            m_objWriter.WriteLine("RTC")
            m_objWriter.WriteLine("RTC Sinc")
            m_objWriter.WriteLine("Vcc")
            m_objWriter.WriteLine("Vca")
            m_objWriter.WriteLine("Modo ISA")

            ' Indices 155 to 157. "Habilitado" at 157 and "Desabilitado" at 184 are unrelated
            ' slots 27 positions apart.
            m_objWriter.WriteLine("Atividade")
            m_objWriter.WriteLine("Filtro")
            m_objWriter.WriteLine("Habilitado")

            ' Indices 158 to 160, the relay names without a suffix. The suffixed forms sit at 141
            ' to 143 and at 144, 146 and 147.
            m_objWriter.WriteLine("RCX4")
            m_objWriter.WriteLine("RCX5")
            m_objWriter.WriteLine("RCX6")

            ' Indices 161 to 168: one label, then seven mode names that are identical in every
            ' table.
            m_objWriter.WriteLine("Janela/Teclado")
            m_objWriter.WriteLine("ISA-1")
            m_objWriter.WriteLine("ISA-1A")
            m_objWriter.WriteLine("ISA-1B")
            m_objWriter.WriteLine("ISA-2A")
            m_objWriter.WriteLine("ISA-2C")
            m_objWriter.WriteLine("ISA-4A")
            m_objWriter.WriteLine("ISA-4AR")

            ' Indices 169 to 176. Index 169 is written in capitals in all four tables.
            m_objWriter.WriteLine("ESTADO")
            m_objWriter.WriteLine("Normalmente aberto")
            m_objWriter.WriteLine("Normalmente fechado")
            m_objWriter.WriteLine("Desligada")
            m_objWriter.WriteLine("Contínua")
            m_objWriter.WriteLine("Intermitente 1")
            m_objWriter.WriteLine("Intermitente 2")
            m_objWriter.WriteLine("Entrada física")

            m_objWriter.WriteLine("Enviar para todos os pontos")
            m_objWriter.WriteLine("Enviar para pontos selecionados")

            ' Indices 179 to 181. The protocol name at 179 is the same in all four tables.
            m_objWriter.WriteLine("Modbus")
            m_objWriter.WriteLine("Endereço")
            m_objWriter.WriteLine("Protocolo Modbus")

            m_objWriter.WriteLine("Não foi possível obter todos os dados do anunciador. Verifique se a formação está correta.")
            m_objWriter.WriteLine("Deseja salvar as informações do projeto?")

            ' Indices 184 and 185. In this table they are followed by the export group, which
            ' starts at 186.
            m_objWriter.WriteLine("Desabilitado")
            m_objWriter.WriteLine("Arquivo")

            ' Indices 186 to 190. Some of these texts name other software; those names are copied
            ' unchanged into every table.
            m_objWriter.WriteLine("As informações do projeto selecionado são salvas em arquivo, podendo ser posteriormente importado pelo software e.Tool ME3011 view ou e.Tool ME3011 config.")
            m_objWriter.WriteLine("Banco de dados do e.Tool ME3011 view")
            m_objWriter.WriteLine("O projeto selecionado é salvo diretamente no banco de dados do software e.Tool ME3011 view.")
            m_objWriter.WriteLine("Selecione a pasta onde se encontra o banco de dados do e.Tool ME3011 view")
            m_objWriter.WriteLine("Exportação concluida.")

            m_objWriter.WriteLine("Modulo mestre")
            m_objWriter.WriteLine("Um novo projeto é criado a partir de informações obtidas através de um arquivo gerado pelo software e.Tool ME3011 config ou e.Tool ME3011 view.")
            m_objWriter.WriteLine("É gerado um novo projeto através de um projeto cadastrado no banco de dados do software e.Tool ME3011 view.")
            m_objWriter.WriteLine("Anunciadores cadastrados")
            m_objWriter.WriteLine("Não existe anunciador cadastrado.")
            m_objWriter.WriteLine("Importação concluida.")
            m_objWriter.WriteLine("Não existem projetos cadastrados no banco de dados do software e.Tool ME3011 view.")

            ' Indices 198 to 204, seven communication messages. The success text at 204 is the
            ' last of the group in every table.
            m_objWriter.WriteLine("É necessário que a porta de comunicação esteja aberta.")
            m_objWriter.WriteLine("Tem certeza que deseja continuar?")
            m_objWriter.WriteLine("Erro na abertura da porta de comunicação.")
            m_objWriter.WriteLine("Erro na comunicação com o anunciador.")
            m_objWriter.WriteLine("Não foi obtida resposta.")
            m_objWriter.WriteLine("Resposta incorreta.")
            m_objWriter.WriteLine("Comunicação com o anunciador OK.")

            m_objWriter.WriteLine("Obter todos os dados do anunciador")
            m_objWriter.WriteLine("Enviar todos os dados ao anunciador")

            ' Indices 207 and 208, the two outcomes of comparing data: first the "different"
            ' message, then the "equal" one, in every table.
            m_objWriter.WriteLine("Os dados obtidos do anunciador são diferentes dos dados existentes no projeto. Deseja substituir os dados do projeto?")
            m_objWriter.WriteLine("Os dados obtidos do anunciador são iguais aos dados existentes no projeto.")

            m_objWriter.WriteLine("Alteração da formação não permitida para o tipo de caixa configurada.")

            m_objWriter.WriteLine("Ajuste do relógio")
            m_objWriter.WriteLine("Horário do sistema")
            m_objWriter.WriteLine("Horário personalizado")
            m_objWriter.WriteLine("Data")
            m_objWriter.WriteLine("Horário")
            m_objWriter.WriteLine("Hora")
            m_objWriter.WriteLine("Minuto")
            m_objWriter.WriteLine("Segundo")
            m_objWriter.WriteLine("Horário atual do anunciador")
            m_objWriter.WriteLine("Função")

            m_objWriter.WriteLine("Configurações visuais dos pontos")

            m_objWriter.WriteLine("A formação atual não é equivalente ao tipo de caixa do anunciador. Selecione a formação correta na lista abaixo.")
            m_objWriter.WriteLine("A quantidade de pontos configurada no projeto é diferente da configuração existente no anunciador.")

            'Descrição genérica
            m_objWriter.WriteLine("Tempo de espera para a quitação sonora automática (apenas quando estiver habilitada a opção de quitação automática). Este tempo pode ser definido a partir de 2,5 segundos até 45 horas, em intervalos de 2,5 segundos.")
            ' Index 224. It carries the same 2.5 s to 45 h range as index 223, matching the
            ' figures worked out in fcCriaPortugues.
            m_objWriter.WriteLine("Tempo de espera para a quitação luminosa automática (apenas quando estiver habilitada a opção de quitação automática). Este tempo pode ser definido a partir de 2,5 segundos até 45 horas, em intervalos de 2,5 segundos.")
            ' Index 225 begins the 25 remaining generic descriptions, which run to 249.
            m_objWriter.WriteLine("Habilita a opção para a quitação sonora e luminosa automática. Com esta opção o anunciador automaticamente realizará a quitação sonora (após o tempo de quitação sonora definido) e depois aguardará o tempo de quitação luminosa definido para realizar a quitação luminosa.")
            m_objWriter.WriteLine("Esta opção realiza a quitação sonora e luminosa simultaneamente, após o término do tempo de quitação sonora definido em 'Tempo de QS automática'.")
            m_objWriter.WriteLine("Possibilita configurar o botão teste do anunciador para acender todos os pontos por um tempo determinado, verificando assim se existe algum problema de sinalização.")
            m_objWriter.WriteLine("Possibilita configurar o botão teste do anunciador para uma simulação de entradas físicas, disparando um alarme em todos os pontos.")
            m_objWriter.WriteLine("Esta opção, em conjunto com a opção de teste luminoso, simula não apenas os led’s do anunciador, mas também a sirene interna, verificando assim o funcionamento sonoro do anunciador.")
            m_objWriter.WriteLine("Esta opção ativa o modo de sleep mode sonoro e/ou luminoso.")
            m_objWriter.WriteLine("Esta opção inibe o alarme sonoro do anunciador até o momento em que o botão externo de sleep mode seja desativado.")
            m_objWriter.WriteLine("Esta opção inibe o alarme luminoso do anunciador até o momento em que o botão externo de sleep mode seja desativado.")
            m_objWriter.WriteLine("Esta opção habilita ou não o disparo da sirene interna do anunciador na ocorrência de algum alarme.")
            m_objWriter.WriteLine("Esta opção permite o envio de comandos de escrita de alarmes e/ou botões lógicos.")
            ' Index 235. The en dashes in this text are stored as they are in UTF-16. The English
            ' and Spanish tables write this same text again at index 250.
            m_objWriter.WriteLine("Seleção do modo de contato para o disparo. Desabilitado – Normalmente aberto (disparo com presença de tensão); habilitado – Normalmente fechado (disparo com ausência de tensão).")
            m_objWriter.WriteLine("Após surgir um alarme, o contato somente irá retornar para o estado padrão quando a quitação sonora for efetuada.")
            m_objWriter.WriteLine("Após surgir um alarme, o contato somente irá retornar para o estado padrão quando a quitação sonora e quitação luminosa forem efetuadas.")
            m_objWriter.WriteLine("Esta opção habilitada quita a sirene de modo instantâneo e automático. Esta função só se aplica ao modo ISA 1B.")
            m_objWriter.WriteLine("Esta opção habilita o registro de eventos no anunciador. A cada novo alarme detectado, o anunciador gravará automaticamente em que momento e a própia ocorrência em sua memória interna.")
            m_objWriter.WriteLine("Real Time Clock (Relógio de tempo real). Esta opção habilita um contador interno do anunciador que representa um horário (relógio) ajustável através da opção de ajuste do relógio, no menu Ferramentas.")
            m_objWriter.WriteLine("Sincronismo do RTC (Relógio de tempo real). Esta opção habilita o sincronismo de piscas ou de GPS em todos os anunciadores conectados entre si.")
            m_objWriter.WriteLine("Habilita o protocolo Modbus no anunciador. Desta forma é possível realizar a comunicação com o anunciador através de uma rede Modbus.")
            m_objWriter.WriteLine("Especifica o endereço do anunciador na rede Modbus. Este endereço é único na rede e necessário para identificar o anunciador no envio e recebimento de dados.")
            ' Index 244. The stated default of 9600 bits per second means each bit lasts about 104
            ' microseconds (1 / 9600 s). All four tables put that figure at this slot.
            m_objWriter.WriteLine("Velocidade da comunicação de dados através do protocolo Modbus. A medição é realizada em bits por segundo. O valor padrão é de 9600 bps.")
            m_objWriter.WriteLine("Informação sobre a existência ou não de um bit de paridade no meio de comunicação, e se este bit de paridade é par ou impar. O valor padrão é sem paridade.")
            m_objWriter.WriteLine("Quantidade de bits de parada (ou stop bits) que devem ser enviados para sinalizar o final da transmissão de dados no meio de comunicação. O valor padrão é 1 bit de parada.")
            m_objWriter.WriteLine("Habilita ou desabilita o alarme de Vcc (ausência de tensão contínua).")
            m_objWriter.WriteLine("Habilita ou desabilita o alarme de Vca(ausência de tensão alternada).")
            m_objWriter.WriteLine("Representação do estado visual e sonoro de cada alarme.")

            'Descrição dos alarmes
            m_objWriter.WriteLine("Seleção do contato para o disparo de um alarme. NA – Normalmente aberto (disparo do alarme na presença de tensão) e NF – Normalmente fechado (disparo do alarme na ausência de tensão).")
            ' Index 251. Index 250 above opened the seven alarm descriptions, which run from 250
            ' to 256.
            m_objWriter.WriteLine("Seleção do modelo de disparo da sirene interna, na ocorrência de alarme.")
            ' Index 252, the filter text with 2.5 ms steps. Compare index 299, where the step is 2
            ' ms and the top of the range is 510 ms.
            m_objWriter.WriteLine("Tempo necessário para identificar se existe ou não um alarme, eliminando possíveis ruídos na entrada física. O tempo pode variar de 2,5 milisegundos a 600 milisegundos, em intervalos de 2,5 milisegundos.")
            m_objWriter.WriteLine("Contato auxiliar que, uma vez selecionado, é acionado simultaneamente com o alarme.")
            ' Indices 254 and 255 hold one text for each supply alarm. The German table writes a
            ' single shared text into both slots.
            m_objWriter.WriteLine("Ao ser habilitada esta opção, a ocorrência de alarme Vcc passará a ser na janela, e não mais no painel de operação. Desta forma, a janela inferior ao lado do painel de operação será um ponto de alarme Vcc.")
            m_objWriter.WriteLine("Ao ser habilitada esta opção, a ocorrência de alarme Vca passará a ser na janela, e não mais no teclado. Desta forma, a janela superior ao lado do painel de operação será um ponto de alarme Vac.")
            m_objWriter.WriteLine("Habilita a entrada de um alarme.")

            ' Index 257, a duplicate-name message. It sits right after the alarm descriptions and
            ' is followed at 258 by a prompt that ends in a colon.
            m_objWriter.WriteLine("Já existe um anunciador cadastrado com este nome.")

            m_objWriter.WriteLine("O anunciador atual não possui um projeto. Selecione a opção desejada:")

            ' Indices 259 to 261. They are followed by single texts at 262 and 263.
            m_objWriter.WriteLine("Adicionar a um projeto existente")
            m_objWriter.WriteLine("Selecione o projeto desejado")
            m_objWriter.WriteLine("Concluir")

            m_objWriter.WriteLine("Preencha os dados necessários")

            m_objWriter.WriteLine("Não definido")

            ' Indices 264 to 266. The last of them refers to a different product database than
            ' index 197, so the two are separate slots even though the sentences read alike.
            m_objWriter.WriteLine("Não foi encontrado um anunciador.")
            m_objWriter.WriteLine("O anunciador aberto ainda não foi salvo.")
            m_objWriter.WriteLine("Não existem projetos cadastrados no banco de dados do software e.Tool ME3011 config.")

            m_objWriter.WriteLine("Configurar projeto com os valores padrão")

            ' Indices 268 and 269: a label and its description, kept side by side in every table.
            m_objWriter.WriteLine("Configuração via teclado")
            m_objWriter.WriteLine("Habilita ou desabilita a configuração do anunciador através do teclado frontal.")

            m_objWriter.WriteLine("Erro ao obter último endereço de memória do anunciador.")

            ' Index 271, the first model-mismatch message. The others are at 279, 291, 292 and 332
            ' to 334; each model has its own slot.
            m_objWriter.WriteLine("O modelo do anunciador é ME3011c. Altere o projeto para o modelo correto.")

            m_objWriter.WriteLine("Modelo")

            ' Indices 273 and 274, a label followed by its description.
            m_objWriter.WriteLine("Mestre no sincronismo de leds")
            m_objWriter.WriteLine("Informa se o anunciador será o mestre no sincronismo de leds com os demais anunciadores na rede.")

            ' Index 275. The unit, milliseconds, is part of the label text, written in parentheses
            ' in every table.
            m_objWriter.WriteLine("Tempo de espera do modbus (ms)")

            m_objWriter.WriteLine("Importar do Excel")
            m_objWriter.WriteLine("Arquivo não encontrado.")

            ' Index 278, followed by the model message at 279 and by the question and result texts
            ' at 280 and 281.
            m_objWriter.WriteLine("Nenhuma porta de comunicação foi detectada no sistema.")

            m_objWriter.WriteLine("O modelo do anunciador é ME3011d. Altere o projeto para o modelo correto.")

            m_objWriter.WriteLine("Deseja alterar a configuração do projeto?")
            m_objWriter.WriteLine("Operação finalizada com sucesso.")

            ' Index 282, a description of clock synchronization that names two standards. The
            ' wording differs across tables, but the slot is the same.
            m_objWriter.WriteLine("Quando habilitada, o relógio do anunciador é sincronizado através do protocolo IRIG-B. Quando desabilitada, o sincronismo do relógio é através de Pulsos Por Segundo (PPS).")

            ' Indices 283 to 285, then single texts at 286 to 290.
            m_objWriter.WriteLine("Led de falha")
            m_objWriter.WriteLine("Sinaliza a ocorrência de uma falha no anunciador através do relé selecionado.")
            m_objWriter.WriteLine("Habilitar controle de senha")

            m_objWriter.WriteLine("Modulo de expansão")

            m_objWriter.WriteLine("Exibir tag")
            m_objWriter.WriteLine("Exibir descrição")

            m_objWriter.WriteLine("Selecione o local de destino do arquivo:")

            m_objWriter.WriteLine("Imprimir etiquetas")

            m_objWriter.WriteLine("O modelo do anunciador é ME3011e. Altere o projeto para o modelo correto.")

            m_objWriter.WriteLine("O modelo do anunciador é ME3011c+. Altere o projeto para o modelo correto.")

            'Nova tela de configuração
            m_objWriter.WriteLine("Multiplicador")
            ' Index 294. The block starting at 293 sits after the model message at 292, not next
            ' to the older timer texts at 223 and 224 that it resembles.
            m_objWriter.WriteLine("Multiplicador para composição do tempo Ton Total e Toff Total.")
            m_objWriter.WriteLine("Temporizador para atraso após a entrada do sinal de alarme.")
            m_objWriter.WriteLine("Temporizador para atraso após a saída do sinal de alarme.")
            ' Index 297. This version gives 2 s steps with no upper bound, unlike the 2.5 s to 45
            ' h text at 223.
            m_objWriter.WriteLine("Tempo de espera para a quitação sonora automática (apenas quando estiver habilitada a opção de quitação automática). Este tempo pode ser definido a partir de 2 segundos, em intervalos de 2 segundos.")
            m_objWriter.WriteLine("Tempo de espera para a quitação luminosa automática (apenas quando estiver habilitada a opção de quitação automática). Este tempo pode ser definido a partir de 2 segundos, em intervalos de 2 segundos.")
            ' Index 299: (510 − 2) / 2 + 1 = 255 settings.
            m_objWriter.WriteLine("Tempo necessário para identificar se existe ou não um alarme, eliminando possíveis ruídos na entrada física. O tempo pode variar de 2 milisegundos a 510 milisegundos, em intervalos de 2 milisegundos.")

            ' Indices 300 to 304. The last two are short labels that English and Spanish keep as
            ' Ton and Toff and German replaces with words.
            m_objWriter.WriteLine("Configuração dos Reles")
            m_objWriter.WriteLine("Sobrescrever projeto existente")
            m_objWriter.WriteLine("Renomear novo projeto")
            m_objWriter.WriteLine("Ton")
            m_objWriter.WriteLine("Toff")

            ' Indices 305 to 313, nine "(Energizado)" labels for E1 to E9. Indices 314 to 322 and
            ' 323 to 331 follow with the same numbering.
            m_objWriter.WriteLine("E1 (Energizado)")
            m_objWriter.WriteLine("E2 (Energizado)")
            m_objWriter.WriteLine("E3 (Energizado)")
            m_objWriter.WriteLine("E4 (Energizado)")
            m_objWriter.WriteLine("E5 (Energizado)")
            m_objWriter.WriteLine("E6 (Energizado)")
            m_objWriter.WriteLine("E7 (Energizado)")
            m_objWriter.WriteLine("E8 (Energizado)")
            m_objWriter.WriteLine("E9 (Energizado)")
            m_objWriter.WriteLine("E1 (QS)")
            m_objWriter.WriteLine("E2 (QS)")
            m_objWriter.WriteLine("E3 (QS)")
            m_objWriter.WriteLine("E4 (QS)")
            m_objWriter.WriteLine("E5 (QS)")
            m_objWriter.WriteLine("E6 (QS)")
            m_objWriter.WriteLine("E7 (QS)")
            m_objWriter.WriteLine("E8 (QS)")
            m_objWriter.WriteLine("E9 (QS)")
            m_objWriter.WriteLine("E1")
            m_objWriter.WriteLine("E2")
            m_objWriter.WriteLine("E3")
            m_objWriter.WriteLine("E4")
            m_objWriter.WriteLine("E5")
            m_objWriter.WriteLine("E6")
            m_objWriter.WriteLine("E7")
            m_objWriter.WriteLine("E8")
            m_objWriter.WriteLine("E9")

            ' Indices 332 to 334, the last three model messages.
            m_objWriter.WriteLine("O modelo do anunciador é ME3011cr. Altere o projeto para o modelo correto.")
            m_objWriter.WriteLine("O modelo do anunciador é ME3011d+. Altere o projeto para o modelo correto.")
            m_objWriter.WriteLine("O modelo do anunciador é ME3011dr. Altere o projeto para o modelo correto.")

            ' Index 335. A new text can be appended after this line as index 336 without moving
            ' any other index. Language files already on disk are never rewritten, though, so for
            ' them that slot would hold the Nothing the loader stores after their last line.
            m_objWriter.WriteLine("Versão:")

            ' Closing flushes the buffered text. The file on disk is complete only after this call
            ' returns.
            m_objWriter.Close()


        Catch ex As Exception
            ' A failure while opening or writing ends the method here. The caller is not told and
            ' goes on as if the file had been written.
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            ' If error.log cannot be opened, that exception escapes this Catch and reaches the
            ' caller. It is the one way a failure in this method is not kept inside it.
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, System.Text.Encoding.Unicode)
            m_objWriter.WriteLine(Now & "  -  " & ex.ToString)
            m_objWriter.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Built-in Portuguese table, also the reference layout for the other writers. It writes 336
    ''' lines, indices 0 to 335, and the loader adds Nothing at 336. Every other language writer
    ''' must keep these texts at the same positions.
    ''' </summary>
    Public Sub fcCriaPortugues()

        ' Same layout as every writer in this class: open, 336 WriteLine calls, Close, and one
        ' Catch that reports the error without rethrowing.
        Try

            ' The file name must equal the list entry "Português" written by fcCriaListID and
            ' matched in fcCapturaIdioma.
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\Português.txt", False, System.Text.Encoding.Unicode)

            ' Index 0 is the first line after the byte-order mark that Encoding.Unicode writes at
            ' the start of the file. The mark is not a line and takes no index.
            m_objWriter.WriteLine("Projeto")
            m_objWriter.WriteLine("Novo")
            m_objWriter.WriteLine("Abrir")
            m_objWriter.WriteLine("Salvar")
            m_objWriter.WriteLine("Salvar como...")
            m_objWriter.WriteLine("Fechar")
            m_objWriter.WriteLine("Sair")

            ' Indices 7 to 9.
            m_objWriter.WriteLine("Configurações")
            m_objWriter.WriteLine("Comunicação")
            m_objWriter.WriteLine("Idioma")

            ' Index 10. English writes "Users" here. German writes "Benutzer", and it writes the
            ' same word again at index 19, where Portuguese has the singular.
            m_objWriter.WriteLine("Usuários")

            ' Indices 11 and 12. Every table puts the shorter text first and the longer, qualified
            ' one second.
            m_objWriter.WriteLine("Ferramentas")
            m_objWriter.WriteLine("Ferramentas administrativas")

            ' Index 13.
            m_objWriter.WriteLine("Já existe um projeto cadastrado com este nome.")

            m_objWriter.WriteLine("Configuração de usuários")

            ' Indices 15 to 17. At 17 the German table has "Kontakt" where the other tables have
            ' their word for "about".
            m_objWriter.WriteLine("Ajuda")
            m_objWriter.WriteLine("Manual")
            m_objWriter.WriteLine("Sobre")

            ' Indices 18 to 21. The English counterparts are Warning, User, Hide and Restore, in
            ' the same order.
            m_objWriter.WriteLine("Aviso")
            m_objWriter.WriteLine("Usuário")
            m_objWriter.WriteLine("Ocultar")
            m_objWriter.WriteLine("Restaurar")

            ' Index 22. The English text in this slot is shorter and leaves out the part about
            ' memory. That is allowed, because only the position has to match.
            m_objWriter.WriteLine("Erro ao obter valores do banco de dados e colocá-lo na memória.")

            ' Indices 23 to 30, the login screen texts. "OK" is 27 and "Cancelar" is 28.
            m_objWriter.WriteLine("Autenticação")
            m_objWriter.WriteLine("Login")
            m_objWriter.WriteLine("Senha")
            m_objWriter.WriteLine("Usuário ou senha inválido")
            m_objWriter.WriteLine("OK")
            m_objWriter.WriteLine("Cancelar")
            m_objWriter.WriteLine("É necessário que todos os campos sejam preenchidos.")
            m_objWriter.WriteLine("Erro ao efetuar o login. 3 tentativas sem sucesso. Um registro está sendo criado no banco de dados.")

            ' Indices 31 and 32. Each table keeps the insert error before the query error.
            m_objWriter.WriteLine("Erro na inclusão de valores no banco de dados.")
            m_objWriter.WriteLine("Erro na consulta ao banco de dados.")

            ' Indices 33 to 39, shown in order while the program starts.
            m_objWriter.WriteLine("Carregando módulos")
            m_objWriter.WriteLine("Inicializando comunicação...")
            m_objWriter.WriteLine("Carregando banco de Dados...")
            m_objWriter.WriteLine("Carregando idioma...")
            m_objWriter.WriteLine("Inicializando telas...")
            m_objWriter.WriteLine("Verificando parametros...")
            m_objWriter.WriteLine("Finalizando")

            ' Indices 40 to 55 cover the project list and project editing texts.
            m_objWriter.WriteLine("Projetos cadastrados")
            m_objWriter.WriteLine("Nome do projeto")
            m_objWriter.WriteLine("Projeto padrão")
            m_objWriter.WriteLine("Excluir")
            m_objWriter.WriteLine("Editar")
            m_objWriter.WriteLine("Dados do projeto")
            m_objWriter.WriteLine("Descrição do projeto")
            m_objWriter.WriteLine("Data de criação")
            m_objWriter.WriteLine("Proprietário")
            m_objWriter.WriteLine("Apagar o registro de eventos")
            m_objWriter.WriteLine("Aplicar")
            m_objWriter.WriteLine("Tem certeza que deseja excluir o projeto?")
            m_objWriter.WriteLine("Projeto excluido.")
            m_objWriter.WriteLine("Projeto não excluido.")
            m_objWriter.WriteLine("Erro ao excluir valores do banco de dados.")
            m_objWriter.WriteLine("Erro ao atualizar o banco de dados.")

            ' Indices 56 to 74 cover the user list and password texts.
            m_objWriter.WriteLine("Usuários cadastrados")
            m_objWriter.WriteLine("Nome do usuário")
            m_objWriter.WriteLine("Dados do usuário")
            m_objWriter.WriteLine("Categoria")
            m_objWriter.WriteLine("Digite a senha")
            m_objWriter.WriteLine("Confirme a Senha")
            m_objWriter.WriteLine("Incluir")
            m_objWriter.WriteLine("Atualizar")
            m_objWriter.WriteLine("A confirmação de senha não confere.")
            m_objWriter.WriteLine("Tem certeza que deseja excluir o usuário?")
            m_objWriter.WriteLine("Usuário excluido.")
            m_objWriter.WriteLine("Usuário não excluido.")
            m_objWriter.WriteLine("Não existe valor a ser excluido.")
            m_objWriter.WriteLine("Não existe valor a ser alterado.")
            m_objWriter.WriteLine("Senha atual")
            m_objWriter.WriteLine("Nova senha")
            m_objWriter.WriteLine("Efetuar Logoff")
            m_objWriter.WriteLine("A senha atual não confere.")
            m_objWriter.WriteLine("Digite o usuário")

            ' Index 75, alone between the user group ending at 74 and the serial group starting at
            ' 76.
            m_objWriter.WriteLine("Nenhum projeto está aberto.")

            ' Indices 76 to 82 are the serial settings labels and the three parity choices.
            m_objWriter.WriteLine("Velocidade")
            m_objWriter.WriteLine("Bits de dados")
            m_objWriter.WriteLine("Paridade")
            m_objWriter.WriteLine("Bits de Parada")
            m_objWriter.WriteLine("Nenhum")
            m_objWriter.WriteLine("Impar")
            m_objWriter.WriteLine("Par")

            ' Index 83. Both this table and the English one state the administrator rule as a full
            ' sentence.
            m_objWriter.WriteLine("Deve existir pelo menos um usuário administrador no sistema.")

            ' Indices 84 and 85. The enter text always comes before the leave text.
            m_objWriter.WriteLine("Entrar em modo de configuração")
            m_objWriter.WriteLine("Sair do modo de configuração")

            ' Indices 86 to 94. Index 86 repeats the text at index 4 and is its own slot.
            m_objWriter.WriteLine("Salvar como...")
            m_objWriter.WriteLine("Abrir de...")
            m_objWriter.WriteLine("Nome do anunciador")
            m_objWriter.WriteLine("Formação")
            m_objWriter.WriteLine("Quantidade de pontos")
            m_objWriter.WriteLine("Aguarde...")
            m_objWriter.WriteLine("Salvar como o projeto")
            m_objWriter.WriteLine("Online")
            m_objWriter.WriteLine("Offline")

            m_objWriter.WriteLine("É realizada uma busca nas portas de comunicação do computador com o objetivo de encontrar um anunciador conectado e abri-lo imediatamente.")
            m_objWriter.WriteLine("O sistema não abre nenhum projeto  (exceto caso exista um projeto padrão configurado).")
            m_objWriter.WriteLine("Adicionar anunciador")

            ' Index 98. With index 99 it forms a pair that appears as Administrator and Restrict
            ' User in the English table.
            m_objWriter.WriteLine("Administrador")
            ' Index 99. ChrW(225) is U+00E1 (á), so the line reads "Usuário Restrito".
            m_objWriter.WriteLine("Usu" & ChrW(225) & "rio Restrito")

            ' Indices 100 to 102. The English table uses Next, Apply changes and Back here.
            m_objWriter.WriteLine("Avançar")
            m_objWriter.WriteLine("Aplicar alterações")
            m_objWriter.WriteLine("Voltar")

            ' Indices 103 and 104, the create and create-and-open texts, in that order in every
            ' table.
            m_objWriter.WriteLine("Cadastrar projeto")
            m_objWriter.WriteLine("Cadastrar projeto e abrir")

            ' Indices 105 and 106. In every table the delete text comes before the default text.
            m_objWriter.WriteLine("Excluir anunciador")
            m_objWriter.WriteLine("Anunciador padrão")

            ' Indices 107 to 111. "Configuração" at 108 is separate from "Configurações" at 7 and
            ' from "Configuração geral" at 123.
            m_objWriter.WriteLine("Visualização")
            m_objWriter.WriteLine("Configuração")
            m_objWriter.WriteLine("Expansões")
            m_objWriter.WriteLine("pontos")
            m_objWriter.WriteLine("O número máximo de pontos para esta formação foi superado")

            ' Indices 112 to 117. Every table ends the group with its word for description at 117.
            m_objWriter.WriteLine("Pontos cadastrados")
            m_objWriter.WriteLine("Ponto")
            m_objWriter.WriteLine("Tag")
            m_objWriter.WriteLine("Cor")
            m_objWriter.WriteLine("Ponto selecionado")
            m_objWriter.WriteLine("Descrição")

            ' Indices 118 to 122, the five colours. Spanish and Portuguese share the words at 119
            ' and 120.
            m_objWriter.WriteLine("Amarelo")
            m_objWriter.WriteLine("Azul")
            m_objWriter.WriteLine("Verde")
            m_objWriter.WriteLine("Vermelho")
            m_objWriter.WriteLine("Branco")

            ' Indices 123 to 127. The port label at 125 is followed by its open and closed states
            ' at 126 and 127.
            m_objWriter.WriteLine("Configuração geral")
            m_objWriter.WriteLine("Alarme de alimentação")
            m_objWriter.WriteLine("Porta de comunicação")
            m_objWriter.WriteLine("Porta de comunicação aberta.")
            m_objWriter.WriteLine("Porta de comunicação fechada.")

            ' Indices 128 to 154, the 27 point-configuration labels.
            m_objWriter.WriteLine("Configuração de ponto")
            m_objWriter.WriteLine("Tempo de QS automática (s)")
            m_objWriter.WriteLine("Tempo de QL automática (s)")
            m_objWriter.WriteLine("Quitação S/L automática")
            m_objWriter.WriteLine("Quitação S/L simultânea")
            m_objWriter.WriteLine("Teste luminoso")
            m_objWriter.WriteLine("Teste funcional")
            m_objWriter.WriteLine("Teste luminoso e sonoro")
            m_objWriter.WriteLine("Sleep Mode sonoro")
            m_objWriter.WriteLine("Sleep Mode luminoso")
            m_objWriter.WriteLine("Sleep Mode remoto")
            m_objWriter.WriteLine("Sirene interna")
            m_objWriter.WriteLine("Entrada lógica")
            m_objWriter.WriteLine("RCX4 (Energizado)")
            m_objWriter.WriteLine("RCX5 (Energizado)")
            m_objWriter.WriteLine("RCX6 (Energizado)")
            m_objWriter.WriteLine("RCX4 (QS)")
            m_objWriter.WriteLine("QS/QL")
            m_objWriter.WriteLine("RCX5 (QS)")
            m_objWriter.WriteLine("RCX6 (QS)")
            m_objWriter.WriteLine("Alarme quitante")
            m_objWriter.WriteLine("Registro de eventos")
            m_objWriter.WriteLine("RTC")
            m_objWriter.WriteLine("RTC Sinc")
            m_objWriter.WriteLine("Vcc")
            m_objWriter.WriteLine("Vca")
            m_objWriter.WriteLine("Modo ISA")

            ' Indices 155 to 157. German writes "Aktivieren" at 157, an infinitive, where this
            ' table has a past participle. Only the slot matters.
            m_objWriter.WriteLine("Atividade")
            m_objWriter.WriteLine("Filtro")
            m_objWriter.WriteLine("Habilitado")

            ' Indices 158 to 160, the bare relay names. Portuguese, English and Spanish write them
            ' identically; German also has RCX7 to RCX15 later at 323 to 331.
            m_objWriter.WriteLine("RCX4")
            m_objWriter.WriteLine("RCX5")
            m_objWriter.WriteLine("RCX6")

            ' Indices 161 to 168, one label plus the seven ISA mode names.
            m_objWriter.WriteLine("Janela/Teclado")
            m_objWriter.WriteLine("ISA-1")
            m_objWriter.WriteLine("ISA-1A")
            m_objWriter.WriteLine("ISA-1B")
            m_objWriter.WriteLine("ISA-2A")
            m_objWriter.WriteLine("ISA-2C")
            m_objWriter.WriteLine("ISA-4A")
            m_objWriter.WriteLine("ISA-4AR")

            ' Indices 169 to 176.
            m_objWriter.WriteLine("ESTADO")
            m_objWriter.WriteLine("Normalmente aberto")
            m_objWriter.WriteLine("Normalmente fechado")
            m_objWriter.WriteLine("Desligada")
            m_objWriter.WriteLine("Contínua")
            m_objWriter.WriteLine("Intermitente 1")
            m_objWriter.WriteLine("Intermitente 2")
            m_objWriter.WriteLine("Entrada física")

            ' Indices 177 and 178, the send-to-all text before the send-to-selected text.
            m_objWriter.WriteLine("Enviar para todos os pontos")
            m_objWriter.WriteLine("Enviar para pontos selecionados")

            ' Indices 179 to 181. The address label at 180 is the slot whose description sits at
            ' index 243.
            m_objWriter.WriteLine("Modbus")
            m_objWriter.WriteLine("Endereço")
            m_objWriter.WriteLine("Protocolo Modbus")

            ' Indices 182 and 183, a failure message and then a question about saving.
            m_objWriter.WriteLine("Não foi possível obter todos os dados do anunciador. Verifique se a formação está correta.")
            m_objWriter.WriteLine("Deseja salvar as informações do projeto?")

            ' Indices 184 and 185. Index 184 is the negative counterpart of 157 in wording only.
            m_objWriter.WriteLine("Desabilitado")
            m_objWriter.WriteLine("Arquivo")

            ' Indices 186 to 190, the export texts, ending with the completion message at 190.
            m_objWriter.WriteLine("As informações do projeto selecionado são salvas em arquivo, podendo ser posteriormente importado pelo software e.Tool ME3011 view ou e.Tool ME3011 config.")
            m_objWriter.WriteLine("Banco de dados do e.Tool ME3011 view")
            m_objWriter.WriteLine("O projeto selecionado é salvo diretamente no banco de dados do software e.Tool ME3011 view.")
            m_objWriter.WriteLine("Selecione a pasta onde se encontra o banco de dados do e.Tool ME3011 view")
            m_objWriter.WriteLine("Exportação concluida.")

            ' Indices 191 to 197, the import texts, ending with the message at 197 about there
            ' being no projects.
            m_objWriter.WriteLine("Modulo mestre")
            m_objWriter.WriteLine("Um novo projeto é criado a partir de informações obtidas através de um arquivo gerado pelo software e.Tool ME3011 config ou e.Tool ME3011 view.")
            m_objWriter.WriteLine("É gerado um novo projeto através de um projeto cadastrado no banco de dados do software e.Tool ME3011 view.")
            m_objWriter.WriteLine("Anunciadores cadastrados")
            m_objWriter.WriteLine("Não existe anunciador cadastrado.")
            m_objWriter.WriteLine("Importação concluida.")
            m_objWriter.WriteLine("Não existem projetos cadastrados no banco de dados do software e.Tool ME3011 view.")

            ' Indices 198 to 204, the communication status and error messages.
            m_objWriter.WriteLine("É necessário que a porta de comunicação esteja aberta.")
            m_objWriter.WriteLine("Tem certeza que deseja continuar?")
            m_objWriter.WriteLine("Erro na abertura da porta de comunicação.")
            m_objWriter.WriteLine("Erro na comunicação com o anunciador.")
            m_objWriter.WriteLine("Não foi obtida resposta.")
            m_objWriter.WriteLine("Resposta incorreta.")
            m_objWriter.WriteLine("Comunicação com o anunciador OK.")

            ' Indices 205 and 206, the obtain-all text before the send-all text.
            m_objWriter.WriteLine("Obter todos os dados do anunciador")
            m_objWriter.WriteLine("Enviar todos os dados ao anunciador")

            ' Indices 207 and 208. The "different" outcome, which ends in a question, comes before
            ' the "equal" outcome.
            m_objWriter.WriteLine("Os dados obtidos do anunciador são diferentes dos dados existentes no projeto. Deseja substituir os dados do projeto?")
            m_objWriter.WriteLine("Os dados obtidos do anunciador são iguais aos dados existentes no projeto.")

            ' Index 209, a single message that ends the comparison texts.
            m_objWriter.WriteLine("Alteração da formação não permitida para o tipo de caixa configurada.")

            ' Indices 210 to 219, the clock adjustment screen.
            m_objWriter.WriteLine("Ajuste do relógio")
            m_objWriter.WriteLine("Horário do sistema")
            m_objWriter.WriteLine("Horário personalizado")
            m_objWriter.WriteLine("Data")
            m_objWriter.WriteLine("Horário")
            m_objWriter.WriteLine("Hora")
            m_objWriter.WriteLine("Minuto")
            m_objWriter.WriteLine("Segundo")
            m_objWriter.WriteLine("Horário atual do anunciador")
            m_objWriter.WriteLine("Função")

            ' Index 220, a single heading between the clock group and the two mismatch messages at
            ' 221 and 222.
            m_objWriter.WriteLine("Configurações visuais dos pontos")

            ' Indices 221 and 222. The generic descriptions under the next comment take indices
            ' 223 to 249.
            m_objWriter.WriteLine("A formação atual não é equivalente ao tipo de caixa do anunciador. Selecione a formação correta na lista abaixo.")
            m_objWriter.WriteLine("A quantidade de pontos configurada no projeto é diferente da configuração existente no anunciador.")

            'Descrição genérica
            m_objWriter.WriteLine("Tempo de espera para a quitação sonora automática (apenas quando estiver habilitada a opção de quitação automática). Este tempo pode ser definido a partir de 2,5 segundos até 45 horas, em intervalos de 2,5 segundos.")
            ' Index 224. A range of 2.5 s to 45 h in 2.5 s steps is 45 × 3600 = 162 000 s, which
            ' gives 64 800 settings. The same figures appear at index 223 and in every language at
            ' these two positions.
            m_objWriter.WriteLine("Tempo de espera para a quitação luminosa automática (apenas quando estiver habilitada a opção de quitação automática). Este tempo pode ser definido a partir de 2,5 segundos até 45 horas, em intervalos de 2,5 segundos.")
            ' Index 225. Every table keeps the same order of generic descriptions from here to
            ' 249, so a description found at 230 in one table is the counterpart of the one at 230
            ' in the others.
            m_objWriter.WriteLine("Habilita a opção para a quitação sonora e luminosa automática. Com esta opção o anunciador automaticamente realizará a quitação sonora (após o tempo de quitação sonora definido) e depois aguardará o tempo de quitação luminosa definido para realizar a quitação luminosa.")
            m_objWriter.WriteLine("Esta opção realiza a quitação sonora e luminosa simultaneamente, após o término do tempo de quitação sonora definido em 'Tempo de QS automática'.")
            m_objWriter.WriteLine("Possibilita configurar o botão teste do anunciador para acender todos os pontos por um tempo determinado, verificando assim se existe algum problema de sinalização.")
            m_objWriter.WriteLine("Possibilita configurar o botão teste do anunciador para uma simulação de entradas físicas, disparando um alarme em todos os pontos.")
            m_objWriter.WriteLine("Esta opção, em conjunto com a opção de teste luminoso, simula não apenas os led’s do anunciador, mas também a sirene interna, verificando assim o funcionamento sonoro do anunciador.")
            m_objWriter.WriteLine("Esta opção ativa o modo de sleep mode sonoro e/ou luminoso.")
            m_objWriter.WriteLine("Esta opção inibe o alarme sonoro do anunciador até o momento em que o botão externo de sleep mode seja desativado.")
            m_objWriter.WriteLine("Esta opção inibe o alarme luminoso do anunciador até o momento em que o botão externo de sleep mode seja desativado.")
            m_objWriter.WriteLine("Esta opção habilita ou não o disparo da sirene interna do anunciador na ocorrência de algum alarme.")
            m_objWriter.WriteLine("Esta opção permite o envio de comandos de escrita de alarmes e/ou botões lógicos.")
            m_objWriter.WriteLine("Seleção do modo de contato para o disparo. Desabilitado – Normalmente aberto (disparo com presença de tensão); habilitado – Normalmente fechado (disparo com ausência de tensão).")
            m_objWriter.WriteLine("Após surgir um alarme, o contato somente irá retornar para o estado padrão quando a quitação sonora for efetuada.")
            m_objWriter.WriteLine("Após surgir um alarme, o contato somente irá retornar para o estado padrão quando a quitação sonora e quitação luminosa forem efetuadas.")
            m_objWriter.WriteLine("Esta opção habilitada quita a sirene de modo instantâneo e automático. Esta função só se aplica ao modo ISA 1B.")
            m_objWriter.WriteLine("Esta opção habilita o registro de eventos no anunciador. A cada novo alarme detectado, o anunciador gravará automaticamente em que momento e a própia ocorrência em sua memória interna.")
            m_objWriter.WriteLine("Real Time Clock (Relógio de tempo real). Esta opção habilita um contador interno do anunciador que representa um horário (relógio) ajustável através da opção de ajuste do relógio, no menu Ferramentas.")
            m_objWriter.WriteLine("Sincronismo do RTC (Relógio de tempo real). Esta opção habilita o sincronismo de piscas ou de GPS em todos os anunciadores conectados entre si.")
            m_objWriter.WriteLine("Habilita o protocolo Modbus no anunciador. Desta forma é possível realizar a comunicação com o anunciador através de uma rede Modbus.")
            m_objWriter.WriteLine("Especifica o endereço do anunciador na rede Modbus. Este endereço é único na rede e necessário para identificar o anunciador no envio e recebimento de dados.")
            m_objWriter.WriteLine("Velocidade da comunicação de dados através do protocolo Modbus. A medição é realizada em bits por segundo. O valor padrão é de 9600 bps.")
            m_objWriter.WriteLine("Informação sobre a existência ou não de um bit de paridade no meio de comunicação, e se este bit de paridade é par ou impar. O valor padrão é sem paridade.")
            m_objWriter.WriteLine("Quantidade de bits de parada (ou stop bits) que devem ser enviados para sinalizar o final da transmissão de dados no meio de comunicação. O valor padrão é 1 bit de parada.")
            m_objWriter.WriteLine("Habilita ou desabilita o alarme de Vcc (ausência de tensão contínua).")
            m_objWriter.WriteLine("Habilita ou desabilita o alarme de Vca(ausência de tensão alternada).")
            m_objWriter.WriteLine("Representação do estado visual e sonoro de cada alarme.")

            'Descrição dos alarmes
            m_objWriter.WriteLine("Seleção do contato para o disparo de um alarme. NA – Normalmente aberto (disparo do alarme na presença de tensão) e NF – Normalmente fechado (disparo do alarme na ausência de tensão).")
            ' Index 251, between the contact description at 250 and the filter description at 252.
            m_objWriter.WriteLine("Seleção do modelo de disparo da sirene interna, na ocorrência de alarme.")
            ' Index 252. A range of 2.5 ms to 600 ms in 2.5 ms steps gives (600 − 2.5) / 2.5 + 1 =
            ' 240 settings.
            m_objWriter.WriteLine("Tempo necessário para identificar se existe ou não um alarme, eliminando possíveis ruídos na entrada física. O tempo pode variar de 2,5 milisegundos a 600 milisegundos, em intervalos de 2,5 milisegundos.")
            ' Index 253. It is followed by the two supply-alarm descriptions at 254 and 255 and by
            ' the alarm-input text at 256.
            m_objWriter.WriteLine("Contato auxiliar que, uma vez selecionado, é acionado simultaneamente com o alarme.")
            m_objWriter.WriteLine("Ao ser habilitada esta opção, a ocorrência de alarme Vcc passará a ser na janela, e não mais no painel de operação. Desta forma, a janela inferior ao lado do painel de operação será um ponto de alarme Vcc.")
            m_objWriter.WriteLine("Ao ser habilitada esta opção, a ocorrência de alarme Vca passará a ser na janela, e não mais no teclado. Desta forma, a janela superior ao lado do painel de operação será um ponto de alarme Vac.")
            ' Index 256, the last of the alarm descriptions. The duplicate-name message at 257
            ' follows.
            m_objWriter.WriteLine("Habilita a entrada de um alarme.")

            ' Index 257.
            m_objWriter.WriteLine("Já existe um anunciador cadastrado com este nome.")

            ' Index 258. This table ends it with a colon, while the Spanish and German tables end
            ' it with a period; punctuation is free per table.
            m_objWriter.WriteLine("O anunciador atual não possui um projeto. Selecione a opção desejada:")

            ' Indices 259 to 261. The one-word text at 261 closes this group.
            m_objWriter.WriteLine("Adicionar a um projeto existente")
            m_objWriter.WriteLine("Selecione o projeto desejado")
            m_objWriter.WriteLine("Concluir")

            ' Index 262, then "Não definido" at 263, each on its own.
            m_objWriter.WriteLine("Preencha os dados necessários")

            m_objWriter.WriteLine("Não definido")

            ' Indices 264 to 266. The last of them mentions a different database than index 197.
            m_objWriter.WriteLine("Não foi encontrado um anunciador.")
            m_objWriter.WriteLine("O anunciador aberto ainda não foi salvo.")
            m_objWriter.WriteLine("Não existem projetos cadastrados no banco de dados do software e.Tool ME3011 config.")

            ' Index 267, a single action text.
            m_objWriter.WriteLine("Configurar projeto com os valores padrão")

            m_objWriter.WriteLine("Configuração via teclado")
            m_objWriter.WriteLine("Habilita ou desabilita a configuração do anunciador através do teclado frontal.")

            ' Index 270, a single error message that comes right before the first model message at
            ' 271.
            m_objWriter.WriteLine("Erro ao obter último endereço de memória do anunciador.")

            m_objWriter.WriteLine("O modelo do anunciador é ME3011c. Altere o projeto para o modelo correto.")

            ' Index 272, a one-word label. English writes "Type" here and German writes
            ' "Gerätetype".
            m_objWriter.WriteLine("Modelo")

            m_objWriter.WriteLine("Mestre no sincronismo de leds")
            m_objWriter.WriteLine("Informa se o anunciador será o mestre no sincronismo de leds com os demais anunciadores na rede.")

            ' Index 275. The millisecond unit is inside the label text itself.
            m_objWriter.WriteLine("Tempo de espera do modbus (ms)")

            m_objWriter.WriteLine("Importar do Excel")
            m_objWriter.WriteLine("Arquivo não encontrado.")

            ' Index 278. The model message at 279 follows.
            m_objWriter.WriteLine("Nenhuma porta de comunicação foi detectada no sistema.")

            m_objWriter.WriteLine("O modelo do anunciador é ME3011d. Altere o projeto para o modelo correto.")

            m_objWriter.WriteLine("Deseja alterar a configuração do projeto?")
            m_objWriter.WriteLine("Operação finalizada com sucesso.")

            ' Index 282, one description mentioning two synchronization methods.
            m_objWriter.WriteLine("Quando habilitada, o relógio do anunciador é sincronizado através do protocolo IRIG-B. Quando desabilitada, o sincronismo do relógio é através de Pulsos Por Segundo (PPS).")

            ' Indices 283 to 285: a label, its description, and a password option.
            m_objWriter.WriteLine("Led de falha")
            m_objWriter.WriteLine("Sinaliza a ocorrência de uma falha no anunciador através do relé selecionado.")
            m_objWriter.WriteLine("Habilitar controle de senha")

            ' Index 286, then the show-tag and show-description pair at 287 and 288.
            m_objWriter.WriteLine("Modulo de expansão")

            m_objWriter.WriteLine("Exibir tag")
            m_objWriter.WriteLine("Exibir descrição")

            ' Index 289 ends with a colon. The print text at 290 follows.
            m_objWriter.WriteLine("Selecione o local de destino do arquivo:")

            m_objWriter.WriteLine("Imprimir etiquetas")

            m_objWriter.WriteLine("O modelo do anunciador é ME3011e. Altere o projeto para o modelo correto.")

            m_objWriter.WriteLine("O modelo do anunciador é ME3011c+. Altere o projeto para o modelo correto.")

            'Nova tela de configuração
            m_objWriter.WriteLine("Multiplicador")
            ' Index 294. The block under the comment above starts at index 293 and ends at 299.
            m_objWriter.WriteLine("Multiplicador para composição do tempo Ton Total e Toff Total.")
            ' Indices 295 and 296, the entry-delay and exit-delay descriptions, in that order in
            ' every table.
            m_objWriter.WriteLine("Temporizador para atraso após a entrada do sinal de alarme.")
            m_objWriter.WriteLine("Temporizador para atraso após a saída do sinal de alarme.")
            m_objWriter.WriteLine("Tempo de espera para a quitação sonora automática (apenas quando estiver habilitada a opção de quitação automática). Este tempo pode ser definido a partir de 2 segundos, em intervalos de 2 segundos.")
            m_objWriter.WriteLine("Tempo de espera para a quitação luminosa automática (apenas quando estiver habilitada a opção de quitação automática). Este tempo pode ser definido a partir de 2 segundos, em intervalos de 2 segundos.")
            ' Index 299. A range of 2 ms to 510 ms in 2 ms steps gives 255 settings. This differs
            ' from the 240-setting text at index 252, and both texts are kept as separate entries.
            m_objWriter.WriteLine("Tempo necessário para identificar se existe ou não um alarme, eliminando possíveis ruídos na entrada física. O tempo pode variar de 2 milisegundos a 510 milisegundos, em intervalos de 2 milisegundos.")

            ' Indices 300 to 304. Ton and Toff at 303 and 304 are written the same in Portuguese,
            ' English and Spanish.
            m_objWriter.WriteLine("Configuração dos Reles")
            m_objWriter.WriteLine("Sobrescrever projeto existente")
            m_objWriter.WriteLine("Renomear novo projeto")
            m_objWriter.WriteLine("Ton")
            m_objWriter.WriteLine("Toff")

            ' Indices 305 to 331: nine "(Energizado)" labels, then nine "(QS)" labels, then the
            ' nine bare names.
            m_objWriter.WriteLine("E1 (Energizado)")
            m_objWriter.WriteLine("E2 (Energizado)")
            m_objWriter.WriteLine("E3 (Energizado)")
            m_objWriter.WriteLine("E4 (Energizado)")
            m_objWriter.WriteLine("E5 (Energizado)")
            m_objWriter.WriteLine("E6 (Energizado)")
            m_objWriter.WriteLine("E7 (Energizado)")
            m_objWriter.WriteLine("E8 (Energizado)")
            m_objWriter.WriteLine("E9 (Energizado)")
            m_objWriter.WriteLine("E1 (QS)")
            m_objWriter.WriteLine("E2 (QS)")
            m_objWriter.WriteLine("E3 (QS)")
            m_objWriter.WriteLine("E4 (QS)")
            m_objWriter.WriteLine("E5 (QS)")
            m_objWriter.WriteLine("E6 (QS)")
            m_objWriter.WriteLine("E7 (QS)")
            m_objWriter.WriteLine("E8 (QS)")
            m_objWriter.WriteLine("E9 (QS)")
            m_objWriter.WriteLine("E1")
            m_objWriter.WriteLine("E2")
            m_objWriter.WriteLine("E3")
            m_objWriter.WriteLine("E4")
            m_objWriter.WriteLine("E5")
            m_objWriter.WriteLine("E6")
            m_objWriter.WriteLine("E7")
            m_objWriter.WriteLine("E8")
            m_objWriter.WriteLine("E9")

            ' Indices 332 to 334.
            m_objWriter.WriteLine("O modelo do anunciador é ME3011cr. Altere o projeto para o modelo correto.")
            m_objWriter.WriteLine("O modelo do anunciador é ME3011d+. Altere o projeto para o modelo correto.")
            m_objWriter.WriteLine("O modelo do anunciador é ME3011dr. Altere o projeto para o modelo correto.")

            ' Index 335, the last text. The loader stores Nothing at 336 after reading it.
            m_objWriter.WriteLine("Versão:")

            ' Only after this Close does the file hold all 336 lines. Until then, File.Exists
            ' already reports it as present.
            m_objWriter.Close()


        Catch ex As Exception
            ' The message box is titled with strNomeSoftware, like every other report in this
            ' class.
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, System.Text.Encoding.Unicode)
            m_objWriter.WriteLine(Now & "  -  " & ex.ToString)
            m_objWriter.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Built-in English table. It must match fcCriaPortugues line for line: the same 336 positions,
    ''' with each English text at the index of its Portuguese counterpart.
    ''' </summary>
    Public Sub fcCriaIngles()

        ' The English writer has no name parameter. Its file name and its list entry are both the
        ' fixed string "English".
        Try

            ' The file name must equal the list entry "English".
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\English.txt", False, System.Text.Encoding.Unicode)

            ' Index 0, the counterpart of "Projeto".
            m_objWriter.WriteLine("Project")
            ' Indices 1 to 6 complete the first group, so "Exit" at 6 matches "Sair" at index 6 in
            ' the Portuguese table.
            m_objWriter.WriteLine("New")
            m_objWriter.WriteLine("Open")
            m_objWriter.WriteLine("Save")
            m_objWriter.WriteLine("Save as...")
            m_objWriter.WriteLine("Close")
            m_objWriter.WriteLine("Exit")

            ' Index 7. The same word appears again at index 108, in a separate slot, because
            ' Portuguese has two different texts there.
            m_objWriter.WriteLine("Configuration")
            m_objWriter.WriteLine("Communication")
            m_objWriter.WriteLine("Language")

            ' Index 10 holds the plural "Users", and index 19 holds the singular "User".
            m_objWriter.WriteLine("Users")

            m_objWriter.WriteLine("Tools")
            m_objWriter.WriteLine("Administrative Tools")

            ' Index 13, the duplicate-project message. The duplicate-annunciator message has its
            ' own slot at 257.
            m_objWriter.WriteLine("There is already a project saved with this name.")

            m_objWriter.WriteLine("User's Configuration")

            m_objWriter.WriteLine("Help")
            m_objWriter.WriteLine("Manual")
            m_objWriter.WriteLine("About")

            m_objWriter.WriteLine("Warning")
            m_objWriter.WriteLine("User")
            m_objWriter.WriteLine("Hide")
            m_objWriter.WriteLine("Restore")

            ' Index 22. This text is shorter than the Portuguese one; only its position has to
            ' match.
            m_objWriter.WriteLine("Error while retrieving database values.")

            m_objWriter.WriteLine("Authentication")
            m_objWriter.WriteLine("Login")
            m_objWriter.WriteLine("Password")
            m_objWriter.WriteLine("Invalid Username or Password")
            ' Index 27. "OK" is the same in all four tables but still takes its slot in each.
            m_objWriter.WriteLine("OK")
            m_objWriter.WriteLine("Cancel")
            m_objWriter.WriteLine("All fields must be filled.")
            m_objWriter.WriteLine("Error while trying to Login. Three attempts with no success. A log is being created on database.")

            m_objWriter.WriteLine("Error while inserting values on database.")
            m_objWriter.WriteLine("Error while seeking database.")

            m_objWriter.WriteLine("Loading Modules")
            m_objWriter.WriteLine("Starting Communication...")
            m_objWriter.WriteLine("Loading Database...")
            m_objWriter.WriteLine("Loading Languages...")
            m_objWriter.WriteLine("Starting Screens...")
            m_objWriter.WriteLine("Checking Parameters...")
            ' Index 39. English writes "Closing" here and "Close" at 5, while German writes the
            ' same word in both slots.
            m_objWriter.WriteLine("Closing")

            m_objWriter.WriteLine("Registered Projects")
            m_objWriter.WriteLine("Project Name")
            m_objWriter.WriteLine("Standard Project")
            m_objWriter.WriteLine("Delete")
            m_objWriter.WriteLine("Edit")
            m_objWriter.WriteLine("Project Data")
            m_objWriter.WriteLine("Project Description")
            m_objWriter.WriteLine("Creation Date")
            m_objWriter.WriteLine("Owner")
            m_objWriter.WriteLine("Delete event registers")
            m_objWriter.WriteLine("Apply")
            m_objWriter.WriteLine("Do you really want to delete the Project?")
            m_objWriter.WriteLine("Project deleted.")
            m_objWriter.WriteLine("Project was not deleted.")
            m_objWriter.WriteLine("Error while deleting value on database.")
            m_objWriter.WriteLine("Error while updating database.")

            m_objWriter.WriteLine("Registered Users")
            m_objWriter.WriteLine("User Name")
            m_objWriter.WriteLine("User Data")
            m_objWriter.WriteLine("Category")
            m_objWriter.WriteLine("Type the Password")
            m_objWriter.WriteLine("Confirm the Password")
            m_objWriter.WriteLine("Insert")
            m_objWriter.WriteLine("Update")
            ' Index 64, the confirmation mismatch. The current-password mismatch is at 73, two
            ' lines below "Logoff" at 72.
            m_objWriter.WriteLine("Password confirmation doesn't match.")
            m_objWriter.WriteLine("Do you really want to delete the User?")
            m_objWriter.WriteLine("User deleted.")
            m_objWriter.WriteLine("User was not deleted.")
            m_objWriter.WriteLine("There is no data.")
            m_objWriter.WriteLine("There is no value to be changed.")
            m_objWriter.WriteLine("Current Password")
            m_objWriter.WriteLine("New Password")
            ' Index 72. German writes "Abmelden" in this slot and Spanish writes "Log Off".
            m_objWriter.WriteLine("Logoff")
            ' Index 73. German writes the same text here as at index 64.
            m_objWriter.WriteLine("The current Password doesn't match.")
            m_objWriter.WriteLine("Insert the Username")

            m_objWriter.WriteLine("There is no opened Project.")

            ' Indices 76 to 82, the serial labels and then None, Odd and Even.
            m_objWriter.WriteLine("Baud Rate")
            m_objWriter.WriteLine("Data bits")
            m_objWriter.WriteLine("Parity")
            m_objWriter.WriteLine("Stop Bit")
            m_objWriter.WriteLine("None")
            m_objWriter.WriteLine("Odd")
            m_objWriter.WriteLine("Even")

            m_objWriter.WriteLine("At least one system administrator user must exist.")

            m_objWriter.WriteLine("Enter configuration mode")
            m_objWriter.WriteLine("Exit configuration mode")

            ' Index 86, the second "Save as...". Like index 4, it stays as its own slot.
            m_objWriter.WriteLine("Save as...")
            m_objWriter.WriteLine("Open from...")
            m_objWriter.WriteLine("Annunciator's Name")
            m_objWriter.WriteLine("Format")
            m_objWriter.WriteLine("Points quantity")
            m_objWriter.WriteLine("Wait...")
            m_objWriter.WriteLine("Save Project as")
            m_objWriter.WriteLine("Online")
            m_objWriter.WriteLine("Offline")

            m_objWriter.WriteLine("A search is performed on all communication ports in order to find a connected annunciator and open it imediately.")
            ' Index 96. This table has a single space where the Portuguese text has two; spacing
            ' is chosen per table and loaded as written.
            m_objWriter.WriteLine("The system doesn't open any project (except if there's a default project selected)")
            m_objWriter.WriteLine("Add annunciator")

            m_objWriter.WriteLine("Administrator")
            ' Index 99, the counterpart of "Usuário Restrito". This writer uses a plain literal
            ' because the text has no accent.
            m_objWriter.WriteLine("Restrict User")

            m_objWriter.WriteLine("Next")
            m_objWriter.WriteLine("Apply changes")
            m_objWriter.WriteLine("Back")

            m_objWriter.WriteLine("Create project")
            m_objWriter.WriteLine("Create project and open")

            m_objWriter.WriteLine("Delete annunciator")
            m_objWriter.WriteLine("Default Annunciator")

            m_objWriter.WriteLine("Visualization")
            ' Index 108. This is the same word as index 7 but a separate slot.
            m_objWriter.WriteLine("Configuration")
            m_objWriter.WriteLine("Expansions")
            m_objWriter.WriteLine("points")
            m_objWriter.WriteLine("The maximum point quantity to this formation was reached.")

            m_objWriter.WriteLine("Registered Points")
            m_objWriter.WriteLine("Point")
            m_objWriter.WriteLine("Tag")
            m_objWriter.WriteLine("Color")
            m_objWriter.WriteLine("Selected Point")
            m_objWriter.WriteLine("Description")

            m_objWriter.WriteLine("Yellow")
            m_objWriter.WriteLine("Blue")
            m_objWriter.WriteLine("Green")
            m_objWriter.WriteLine("Red")
            m_objWriter.WriteLine("White")

            m_objWriter.WriteLine("General configuration")
            m_objWriter.WriteLine("Power supply alarm")
            m_objWriter.WriteLine("Communication Port")
            ' Indices 126 and 127, the open and closed states, in the same order as every other
            ' table.
            m_objWriter.WriteLine("Comm Port Open.")
            m_objWriter.WriteLine("Comm Port Closed.")

            m_objWriter.WriteLine("Point configuration")
            ' Index 129. The point-configuration block 128 to 154 keeps the same 27-line order as
            ' the Portuguese labels.
            m_objWriter.WriteLine("Automatic HA time(s)")
            m_objWriter.WriteLine("Automatic LA time(s)")
            m_objWriter.WriteLine("Automatic HA/LA")
            m_objWriter.WriteLine("Simultaneous HA/LA")
            m_objWriter.WriteLine("Lamp test")
            m_objWriter.WriteLine("Functional test")
            m_objWriter.WriteLine("Lamp and horn test")
            m_objWriter.WriteLine("Horn sleep mode")
            m_objWriter.WriteLine("Lamp sleep mode")
            m_objWriter.WriteLine("Remote sleep mode")
            m_objWriter.WriteLine("Internal horn")
            m_objWriter.WriteLine("Logical input")
            ' Indices 141 to 143. English uses "(Energized)" where Portuguese and Spanish use
            ' "(Energizado)" and German uses "(Ruhestrom)".
            m_objWriter.WriteLine("RCX4 (Energized)")
            m_objWriter.WriteLine("RCX5 (Energized)")
            m_objWriter.WriteLine("RCX6 (Energized)")
            ' Index 144. HA replaces QS, and the combined label at 145 reads HA/LA.
            m_objWriter.WriteLine("RCX4 (HA)")
            m_objWriter.WriteLine("HA/LA")
            m_objWriter.WriteLine("RCX5 (HA)")
            m_objWriter.WriteLine("RCX6 (HA)")
            m_objWriter.WriteLine("Acknowledge alarm")
            m_objWriter.WriteLine("Event registering")
            m_objWriter.WriteLine("RTC")
            m_objWriter.WriteLine("RTC sync")
            ' Indices 152 and 153 read Vdc and Vac here, where Portuguese and Spanish use Vcc and
            ' Vca.
            m_objWriter.WriteLine("Vdc")
            m_objWriter.WriteLine("Vac")
            m_objWriter.WriteLine("ISA mode")

            m_objWriter.WriteLine("Activity")
            m_objWriter.WriteLine("Filter")
            m_objWriter.WriteLine("Enabled")

            m_objWriter.WriteLine("RCX4")
            m_objWriter.WriteLine("RCX5")
            m_objWriter.WriteLine("RCX6")

            m_objWriter.WriteLine("Window/Keyboard")
            m_objWriter.WriteLine("ISA-1")
            m_objWriter.WriteLine("ISA-1A")
            m_objWriter.WriteLine("ISA-1B")
            m_objWriter.WriteLine("ISA-2A")
            m_objWriter.WriteLine("ISA-2C")
            m_objWriter.WriteLine("ISA-4A")
            m_objWriter.WriteLine("ISA-4AR")

            m_objWriter.WriteLine("STATE")
            m_objWriter.WriteLine("Normally open")
            m_objWriter.WriteLine("Normally closed")
            m_objWriter.WriteLine("Off")
            m_objWriter.WriteLine("Continous")
            m_objWriter.WriteLine("Intermittent 1")
            m_objWriter.WriteLine("Intermittent 2")
            m_objWriter.WriteLine("Physical input")

            m_objWriter.WriteLine("Send data to all points")
            m_objWriter.WriteLine("Send data to selected points")

            ' Indices 179 to 181. The protocol name at 179 is unchanged across all tables.
            m_objWriter.WriteLine("Modbus")
            m_objWriter.WriteLine("Address")
            m_objWriter.WriteLine("Modbus protocol")

            m_objWriter.WriteLine("Unable to retrieve the annunciator data. Check if the formation is correct.")
            m_objWriter.WriteLine("Do you wish to save the project data?")

            m_objWriter.WriteLine("Disabled")
            m_objWriter.WriteLine("File")

            m_objWriter.WriteLine("The data of the selected project are saved in a file and can be imported later via e.Tool ME3011 view or e.Tool ME3011 config software tools.")
            m_objWriter.WriteLine("e.Tool ME3011 view data base")
            m_objWriter.WriteLine("The selected project will be save directly into the e.Tool ME3011 view data base.")
            m_objWriter.WriteLine("Select the folder containing the e.Tool ME3011 view data base")
            m_objWriter.WriteLine("Export concluded.")

            m_objWriter.WriteLine("Master module")
            m_objWriter.WriteLine("A new project is created from the file information generated by the software tools e.Tool ME3011 config or e.Tool ME3011 view.")
            m_objWriter.WriteLine("A new project is generated starting from another existing project on the e.Tool ME3011 view data base.")
            m_objWriter.WriteLine("Registered Annunciators")
            m_objWriter.WriteLine("There's no registered annunciator")
            m_objWriter.WriteLine("Import concluded.")
            m_objWriter.WriteLine("There are no registered projects in the e.Tool ME3011 config data base.")

            m_objWriter.WriteLine("It is necessary that  the communication port is open.")
            m_objWriter.WriteLine("Do you really want to proceed?")
            m_objWriter.WriteLine("Error in communication port opening.")
            m_objWriter.WriteLine("Communication error with annunciator.")
            m_objWriter.WriteLine("No answer obtained.")
            m_objWriter.WriteLine("Wrong answer.")
            m_objWriter.WriteLine("Communication with Annunciator OK.")

            m_objWriter.WriteLine("Obtain all annunciator data")
            m_objWriter.WriteLine("Send all data to annunciator")

            m_objWriter.WriteLine("The obtained annunciator data are different from the existing project data. Do you wish to replace the project data?")
            m_objWriter.WriteLine("The obtained annunciator data are equal to the existent project data.")

            m_objWriter.WriteLine("Formation change not allowed for the configured case type.")

            m_objWriter.WriteLine("Clock adjustment")
            m_objWriter.WriteLine("System Time")
            m_objWriter.WriteLine("Alternative Time")
            m_objWriter.WriteLine("Date")
            m_objWriter.WriteLine("Time")
            m_objWriter.WriteLine("Hour")
            m_objWriter.WriteLine("Minute")
            m_objWriter.WriteLine("Second")
            m_objWriter.WriteLine("Current annunciator time")
            m_objWriter.WriteLine("Function")

            m_objWriter.WriteLine("Visual point configuration")

            m_objWriter.WriteLine("The defined formation is not compatible with the annunciator's case type. Select a correct formation from the list bellow.")
            m_objWriter.WriteLine("The configured amount of points in the project differs from the existing annunciator configuration.")

            'Descrição genérica
            m_objWriter.WriteLine("Waiting time for automatic horn acknowledge (only if automatic acknowledge option is enabled). This time can be defined from 2.5 seconds up to 45 hours in 2.5 seconds steps.")
            ' Index 224. The 2.5 s to 45 h range and step must stay the same as at this index in
            ' the other languages.
            m_objWriter.WriteLine("Waiting time for automatic light acknowledge (only if automatic acknowledge option is enabled). This time can be defined from 2.5 seconds up to 45 hours in 2.5 seconds steps.")
            m_objWriter.WriteLine("Enables the automatic light and horn acknowledge option. With this option the annunciator will carry out the automatic horn acknowledge (after the defined horn acknowledge time) followed by the automatic light acknowledge after the correspondent programmed time.")
            m_objWriter.WriteLine("This option allows the simultaneous horn and light acknowledge, after the horn acknowledge time defined in 'Automatic HA time'.")
            m_objWriter.WriteLine("Allows test button configuration to switch all points on during a defined time, checking possible signalling problems.")
            m_objWriter.WriteLine("Allows test button configuartion for physical input simulation in the annunciator, starting an alarm at all points.")
            m_objWriter.WriteLine("This option simulates, in conjucntion with the lamp test option, not only the annunciator's led's, but also the internal horn, checking the annunciator's acustical function.")
            m_objWriter.WriteLine("This option enables the acustical and/or optical sleep mode.")
            m_objWriter.WriteLine("This option disables the annunciator's acoustic alarms up to the moment in which the external sleep mode button has been switched off.")
            m_objWriter.WriteLine("This option disables the annunciator's optical alarms up to the moment in which the external sleep mode button has been switched off.")
            m_objWriter.WriteLine("This option enables and disables the use of the internal horn in the event of alarms.")
            m_objWriter.WriteLine("This option allows sending of writing commands to logical inputs and/or buttons.")
            ' Index 235. The same text is written again at index 250 in this table; both lines are
            ' needed.
            m_objWriter.WriteLine("Selection of contact mode for alarming. Disabled – Normally open (alarming with voltage presence); disabled – Normally closed (alarming with voltage absence).")
            m_objWriter.WriteLine("After an alarm this contact will only return to standard status after horn acknowledgement.")
            m_objWriter.WriteLine("After an alarm this contact will only return to standard status after horn and light acknowledgement.")
            m_objWriter.WriteLine("This option acknowledges the horn automaticaly and instantenously. This function is only valid for ISA 1B mode.")
            m_objWriter.WriteLine("This option enables event recording. On each new alarm the annunciator records the alarm with time stamp in its internal memory.")
            m_objWriter.WriteLine("Real Time Clock. This option enables an internal counter in the annunciator which contains the time (clock); it is ajustable via 'clock adjustment' in the tool menu.")
            m_objWriter.WriteLine("RTC synchronization. This option enables flashing or GPS synchronization in all networked annunciators.")
            m_objWriter.WriteLine("Enables the Modbus protocol in the annunciator. This allows communication with the annunciator via Modbus based local area networks.")
            m_objWriter.WriteLine("Specifies the annunciator address in the Modbus network. This address is unique in the network and necessary to identify the annunciator when sending or receiving data.")
            m_objWriter.WriteLine("Data communication speed via Modbus protocol. It is measured in bits per second. The standard value is 9600 bps.")
            m_objWriter.WriteLine("Information on existence or not of a parity bit within the communication, and if this bit is odd or even. The standard value is without parity.")
            m_objWriter.WriteLine("Quantity of stop bits to be sent to signalize the end of data transmission in the communication media. The standard value is 1 stop bit.")
            m_objWriter.WriteLine("Enables or disables the Vdc alarm (continuous voltage fault).")
            m_objWriter.WriteLine("Enables or disables the Vac alarm (alternate voltage fault).")
            m_objWriter.WriteLine("Display of visual and acoustic status of each alarm.")

            'Descrição dos alarmes
            m_objWriter.WriteLine("Selection of contact mode for alarming. Disabled – Normally open (alarming with voltage presence); disabled – Normally closed (alarming with voltage absence).")
            ' Index 251, between the repeated contact text at 250 and the filter text at 252.
            m_objWriter.WriteLine("Selection of internal sirene function mode in the event of alarms.")
            ' Index 252, 2.5 ms to 600 ms in 2.5 ms steps, 240 settings.
            m_objWriter.WriteLine("Time to verification of real existence of alarms, avoiding possible noise at the physical input. The time can vary from 2.5 miliseconds to 600 miliseconds, in intervals of 2.5 miliseconds.")
            m_objWriter.WriteLine("Auxiliary contact which, when selected, will be activated simultanously with the related alarm.")
            m_objWriter.WriteLine("When enabled the Vdc alarm fault will be displayed in a window, and no more on the control panel. In this way the lower window on the left of the control panel will be dedicated for Vdc alarming.")
            ' Index 255. Unlike German, English writes separate texts at 254 and 255.
            m_objWriter.WriteLine("When enabled the Vac alarm fault will be displayed in a window, and no more on the control panel. In this way the upper window on the left of the control panel will be dedicated for Vac alarming.")
            m_objWriter.WriteLine("Enables alarm inputs.")

            m_objWriter.WriteLine("This annunciator name already exists.")

            m_objWriter.WriteLine("The annunciator doesn't belong to a project. Select the desired option:")

            m_objWriter.WriteLine("Add to an existing project")
            m_objWriter.WriteLine("Select the desired projet")
            m_objWriter.WriteLine("Done")

            m_objWriter.WriteLine("Enter with the needed information")

            m_objWriter.WriteLine("Not defined")

            m_objWriter.WriteLine("No annunciator was found.")
            m_objWriter.WriteLine("The annunciator wasn't saved yet.")
            m_objWriter.WriteLine("There are no registered projects in the e.Tool ME3011 config data base.")

            m_objWriter.WriteLine("Set project with default values")

            m_objWriter.WriteLine("Configuration through keyboard")
            m_objWriter.WriteLine("Enables or disables the annunciator configuration through the frontal keyboard.")

            m_objWriter.WriteLine("Error when getting last address of memory of the annunciator.")

            m_objWriter.WriteLine("The annunciator type is ME3011c. Change the project to the correct type.")

            ' Index 272. English writes "Type" where Portuguese and Spanish write "Modelo".
            m_objWriter.WriteLine("Type")

            m_objWriter.WriteLine("Synchronism of leds - Master")
            m_objWriter.WriteLine("Set this annunciator as master in synchronism of leds with others annunciators in lan.")

            ' Index 275, with the millisecond unit inside the label.
            m_objWriter.WriteLine("Modbus delay (ms)")

            m_objWriter.WriteLine("Import from Excel")
            m_objWriter.WriteLine("File not found.")

            m_objWriter.WriteLine("No communication port was detected.")

            m_objWriter.WriteLine("The annunciator type is ME3011d. Change the project to the correct type.")

            m_objWriter.WriteLine("Do you wish to change the project configuration?")
            m_objWriter.WriteLine("Operation successfully finished.")

            ' Index 282. It uses checked and unchecked where Portuguese uses enabled and disabled;
            ' only the position must match.
            m_objWriter.WriteLine("When checked, the annunciator clock is synchronized with the IRIG-B protocol. When unchecked, the clock is synchronized with Pulses Per Second (PPS).")

            m_objWriter.WriteLine("Fault Led")
            m_objWriter.WriteLine("Signalize an annunciator fault occurrence through the selected relay.")
            m_objWriter.WriteLine("Enable password control")

            m_objWriter.WriteLine("Expansion module")

            m_objWriter.WriteLine("Show tag")
            m_objWriter.WriteLine("Show description")

            m_objWriter.WriteLine("Select the file destination path:")

            m_objWriter.WriteLine("Print labels")

            m_objWriter.WriteLine("The annunciator type is ME3011e. Change the project to the correct type.")

            m_objWriter.WriteLine("The annunciator type is ME3011c+. Change the project to the correct type.")

            'Nova tela de configuração
            m_objWriter.WriteLine("Multiplier")
            ' Index 294, the multiplier description. "Multiplier" at 293 is just above it.
            m_objWriter.WriteLine("Multiplier for Total Ton and Total Toff composition.")
            m_objWriter.WriteLine("Timer delay after the alarm signal entry.")
            m_objWriter.WriteLine("Timer delay after the alarm signal exit.")
            ' Indices 297 and 298 give 2 s steps with no upper bound.
            m_objWriter.WriteLine("Waiting time for automatic horn acknowledge (only if automatic acknowledge option is enabled). This time can be defined from 2 seconds in 2 seconds steps.")
            m_objWriter.WriteLine("Waiting time for automatic light acknowledge (only if automatic acknowledge option is enabled). This time can be defined from 2 seconds in 2 seconds steps.")
            ' Index 299, 2 ms to 510 ms in 2 ms steps, 255 settings.
            m_objWriter.WriteLine("Time to verification of real existence of alarms, avoiding possible noise at the physical input. The time can vary from 2 miliseconds to 510 miliseconds, in intervals of 2 miliseconds.")

            ' Indices 300 to 304.
            m_objWriter.WriteLine("Relay configuration")
            m_objWriter.WriteLine("Overwrite existing project")
            m_objWriter.WriteLine("Rename new project")
            m_objWriter.WriteLine("Ton")
            m_objWriter.WriteLine("Toff")

            ' Indices 305 to 331 hold the 27 relay labels in the same three groups of nine as the
            ' Portuguese file.
            m_objWriter.WriteLine("E1 (Energized)")
            m_objWriter.WriteLine("E2 (Energized)")
            m_objWriter.WriteLine("E3 (Energized)")
            m_objWriter.WriteLine("E4 (Energized)")
            m_objWriter.WriteLine("E5 (Energized)")
            m_objWriter.WriteLine("E6 (Energized)")
            m_objWriter.WriteLine("E7 (Energized)")
            m_objWriter.WriteLine("E8 (Energized)")
            m_objWriter.WriteLine("E9 (Energized)")
            m_objWriter.WriteLine("E1 (HA)")
            m_objWriter.WriteLine("E2 (HA)")
            m_objWriter.WriteLine("E3 (HA)")
            m_objWriter.WriteLine("E4 (HA)")
            m_objWriter.WriteLine("E5 (HA)")
            m_objWriter.WriteLine("E6 (HA)")
            m_objWriter.WriteLine("E7 (HA)")
            m_objWriter.WriteLine("E8 (HA)")
            m_objWriter.WriteLine("E9 (HA)")
            ' Indices 323 to 331, the bare names E1 to E9.
            m_objWriter.WriteLine("E1")
            m_objWriter.WriteLine("E2")
            m_objWriter.WriteLine("E3")
            m_objWriter.WriteLine("E4")
            m_objWriter.WriteLine("E5")
            m_objWriter.WriteLine("E6")
            m_objWriter.WriteLine("E7")
            m_objWriter.WriteLine("E8")
            m_objWriter.WriteLine("E9")

            ' Indices 332 to 334, the model messages, in the same model order as the other tables.
            m_objWriter.WriteLine("The annunciator type is ME3011cr. Change the project to the correct type.")
            m_objWriter.WriteLine("The annunciator type is ME3011d+. Change the project to the correct type.")
            m_objWriter.WriteLine("The annunciator type is ME3011dr. Change the project to the correct type.")

            ' Index 335, the last text.
            m_objWriter.WriteLine("Version:")

            ' Closing flushes the last buffered lines, so the file holds all 336 texts only after
            ' this call.
            m_objWriter.Close()


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, System.Text.Encoding.Unicode)
            m_objWriter.WriteLine(Now & "  -  " & ex.ToString)
            m_objWriter.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Built-in Spanish table, laid out to the same 336 indices as fcCriaPortugues. The blank lines
    ''' fall in different places in this method, but only WriteLine calls count toward the index.
    ''' </summary>
    Public Sub fcCriaEspanhol()

        ' Same structure as the other writers: one Try, one writer, 336 WriteLine calls, and a
        ' Catch that reports without rethrowing.
        Try

            ' The file name must equal the list entry "Español", including the ñ.
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\Español.txt", False, System.Text.Encoding.Unicode)

            ' Index 0.
            m_objWriter.WriteLine("Proyecto")
            m_objWriter.WriteLine("Nuevo")
            m_objWriter.WriteLine("Abrir")
            m_objWriter.WriteLine("Guardar")
            m_objWriter.WriteLine("Guardar como...")
            m_objWriter.WriteLine("Cerrar")
            m_objWriter.WriteLine("Salir")

            ' Indices 7 to 9. "Idioma" at 9 is the same word in Portuguese and Spanish.
            m_objWriter.WriteLine("Configuraciones")
            m_objWriter.WriteLine("Comunicación")
            m_objWriter.WriteLine("Idioma")

            m_objWriter.WriteLine("Usuarios")

            m_objWriter.WriteLine("Herramientas")
            m_objWriter.WriteLine("Herramientas Administrativas")

            ' Index 13, which completes the first 14 lines, 0 to 13.
            m_objWriter.WriteLine("Ya existe um proyecto guardado con este nombre.")

            m_objWriter.WriteLine("Configuración de usuarios")

            m_objWriter.WriteLine("Ayuda")
            m_objWriter.WriteLine("Manual")
            m_objWriter.WriteLine("Acerca de")

            m_objWriter.WriteLine("Advertencia")
            m_objWriter.WriteLine("Usuario")
            m_objWriter.WriteLine("Ocultar")
            m_objWriter.WriteLine("Restaurar")

            m_objWriter.WriteLine("Error al obtener valores de la base de datos y colocarlos en la memoria.")

            m_objWriter.WriteLine("Autenticación")
            ' Index 24. Spanish writes "Log In" with a space, and index 72 "Log Off" follows the
            ' same pattern.
            m_objWriter.WriteLine("Log In")
            m_objWriter.WriteLine("Contraseña")
            m_objWriter.WriteLine("Usuario o contraseña inválidos")
            m_objWriter.WriteLine("OK")
            m_objWriter.WriteLine("Cancelar")
            m_objWriter.WriteLine("Es necesario que se completen todos los campos.")
            m_objWriter.WriteLine("Error de Acceso. 3 intentos sin éxito. Se está creando un registro en la base de datos.")

            m_objWriter.WriteLine("Error al incluir valores en la base de datos.")
            m_objWriter.WriteLine("Error al consultar la base de datos.")

            ' Indices 33 to 39, the progress texts. "Finalizando" at 39 is the same word as in the
            ' Portuguese table.
            m_objWriter.WriteLine("Cargando módulos")
            m_objWriter.WriteLine("Iniciando comunicación...")
            m_objWriter.WriteLine("Cargando base de datos...")
            m_objWriter.WriteLine("Cargando idioma...")
            m_objWriter.WriteLine("Iniciando pantallas...")
            m_objWriter.WriteLine("Verificando parámetros...")
            m_objWriter.WriteLine("Finalizando")

            m_objWriter.WriteLine("Proyectos registrados")
            m_objWriter.WriteLine("Nombre del proyecto")
            m_objWriter.WriteLine("Proyecto estándar")
            m_objWriter.WriteLine("Borrar")
            m_objWriter.WriteLine("Editar")
            m_objWriter.WriteLine("Datos del proyecto")
            m_objWriter.WriteLine("Descripción del proyecto")
            m_objWriter.WriteLine("Fecha de creación")
            m_objWriter.WriteLine("Propietario")
            m_objWriter.WriteLine("Borrar registros de eventos")
            ' Index 50. Spanish writes "Aceptar" where Portuguese writes "Aplicar"; the slot, not
            ' the wording, is what lines them up.
            m_objWriter.WriteLine("Aceptar")
            m_objWriter.WriteLine("Desea eliminar el proyecto?")
            m_objWriter.WriteLine("Proyecto eliminado.")
            m_objWriter.WriteLine("Proyecto no eliminado.")
            m_objWriter.WriteLine("Error al eliminar valores de la base de datos.")
            m_objWriter.WriteLine("Error al actualizar la base de datos.")

            m_objWriter.WriteLine("Usuarios registrados")
            m_objWriter.WriteLine("Nombre del usuario")
            m_objWriter.WriteLine("Datos del usuario")
            m_objWriter.WriteLine("Categoría")
            m_objWriter.WriteLine("Ingrese la contraseña")
            m_objWriter.WriteLine("Confirme la contraseña")
            m_objWriter.WriteLine("Incluir")
            m_objWriter.WriteLine("Actualizar")
            m_objWriter.WriteLine("Confirmación de contraseña no coincide.")
            m_objWriter.WriteLine("Desea eliminar al usuario?")
            m_objWriter.WriteLine("Usuario eliminado.")
            m_objWriter.WriteLine("Usuario no eliminado.")
            m_objWriter.WriteLine("No hay datos.")
            m_objWriter.WriteLine("No hay valores para modificar.")
            m_objWriter.WriteLine("Contraseña actual")
            m_objWriter.WriteLine("Contraseña nueva")
            m_objWriter.WriteLine("Log Off")
            m_objWriter.WriteLine("La contraseña actual no coincide.")
            m_objWriter.WriteLine("Ingrese el nombre de usuario")

            m_objWriter.WriteLine("Ningún proyecto está abierto.")

            m_objWriter.WriteLine("Velocidad")
            m_objWriter.WriteLine("Bits de datos")
            m_objWriter.WriteLine("Paridad")
            m_objWriter.WriteLine("Bits de parada")
            ' Indices 80 to 82. The order none, odd, even is kept.
            m_objWriter.WriteLine("Ninguna")
            m_objWriter.WriteLine("Inpar")
            m_objWriter.WriteLine("Par")

            ' Index 83.
            m_objWriter.WriteLine("Debe existir por lo minos un usuario administrador en el sistema.")

            m_objWriter.WriteLine("Entrar en el modo de configuración")
            m_objWriter.WriteLine("Salir del modo de configuración")

            ' Index 86, the repeated "Guardar como...".
            m_objWriter.WriteLine("Guardar como...")
            m_objWriter.WriteLine("Abrir de...")
            m_objWriter.WriteLine("Nombre del anunciador")
            m_objWriter.WriteLine("Formación")
            m_objWriter.WriteLine("Cantidad de puntos")
            m_objWriter.WriteLine("Aguarde...")
            m_objWriter.WriteLine("Guardar proyecto cómo...")
            m_objWriter.WriteLine("Online")
            m_objWriter.WriteLine("Offline")

            ' Index 95, the search description, then 96 and 97.
            m_objWriter.WriteLine("Una búsqueda es ejecutada em todas las puertas de comunicación a fin de encuentrar um anunciador conectado y abrilo inmediatamente.")
            m_objWriter.WriteLine("El sistema no abre ningún proyecto (excepto si existir um proyecto estándar seleccionado)")
            m_objWriter.WriteLine("Adicionar anunciador")

            m_objWriter.WriteLine("Administrador")
            ' Index 99.
            m_objWriter.WriteLine("Usuario restringido")

            m_objWriter.WriteLine("Avanzar")
            m_objWriter.WriteLine("Aplicar alteraciones")
            m_objWriter.WriteLine("Volver")

            m_objWriter.WriteLine("Registrar proyecto")
            m_objWriter.WriteLine("Registrar proyecto y abrir")

            m_objWriter.WriteLine("Excluir anunciador")
            m_objWriter.WriteLine("Anunciador estándar")

            m_objWriter.WriteLine("Visualización")
            m_objWriter.WriteLine("Configuración")
            ' Index 109. Spanish uses the singular where Portuguese uses the plural.
            m_objWriter.WriteLine("Expansión")
            m_objWriter.WriteLine("puntos")
            m_objWriter.WriteLine("El numero maximo de puntos para esta formación fue superado.")

            m_objWriter.WriteLine("Puntos registrados")
            m_objWriter.WriteLine("Punto")
            m_objWriter.WriteLine("Tag")
            m_objWriter.WriteLine("Color")
            m_objWriter.WriteLine("Punto seleccionado")
            m_objWriter.WriteLine("Descripción")

            ' Indices 118 to 122, the five colours in the shared order.
            m_objWriter.WriteLine("Amarillo")
            m_objWriter.WriteLine("Azul")
            m_objWriter.WriteLine("Verde")
            m_objWriter.WriteLine("Rojo")
            m_objWriter.WriteLine("Blanco")

            m_objWriter.WriteLine("Configuración general")
            m_objWriter.WriteLine("Alarma de alimentación")
            m_objWriter.WriteLine("Puerta de comunicación")
            m_objWriter.WriteLine("Puerta de comunicación abierto.")
            m_objWriter.WriteLine("Puerta de comunicación cerrado.")

            ' Index 128 opens the 27-line block 128 to 154, which ends with "Modo ISA".
            m_objWriter.WriteLine("Configuración de punto")
            m_objWriter.WriteLine("Tiempo de QS automática (s)")
            m_objWriter.WriteLine("Tiempo de QL automática (s)")
            m_objWriter.WriteLine("QS/QL automática")
            m_objWriter.WriteLine("QS/QL simultáneas")
            m_objWriter.WriteLine("Teste luminoso")
            m_objWriter.WriteLine("Teste funcional")
            m_objWriter.WriteLine("Teste luminoso e sonoro")
            m_objWriter.WriteLine("Sleep Mode sonoro")
            m_objWriter.WriteLine("Sleep Mode luminoso")
            m_objWriter.WriteLine("Sleep Mode remoto")
            m_objWriter.WriteLine("Sirene interna")
            m_objWriter.WriteLine("Entrada lógica")
            m_objWriter.WriteLine("RCX4 (Energizado)")
            m_objWriter.WriteLine("RCX5 (Energizado)")
            m_objWriter.WriteLine("RCX6 (Energizado)")
            m_objWriter.WriteLine("RCX4 (QS)")
            m_objWriter.WriteLine("QS/QL")
            m_objWriter.WriteLine("RCX5 (QS)")
            m_objWriter.WriteLine("RCX6 (QS)")
            ' Index 148, the last label before the event-register label at 149.
            m_objWriter.WriteLine("Alarma quitante")
            m_objWriter.WriteLine("Registro de eventos")
            m_objWriter.WriteLine("RTC")
            m_objWriter.WriteLine("RTC Sinc")
            m_objWriter.WriteLine("Vcc")
            m_objWriter.WriteLine("Vca")
            m_objWriter.WriteLine("Modo ISA")

            m_objWriter.WriteLine("Actividade")
            m_objWriter.WriteLine("Filtro")
            m_objWriter.WriteLine("Habilitado")

            m_objWriter.WriteLine("RCX4")
            m_objWriter.WriteLine("RCX5")
            m_objWriter.WriteLine("RCX6")

            ' Indices 161 to 168, one label plus the seven mode names.
            m_objWriter.WriteLine("Ventana/Teclado")
            m_objWriter.WriteLine("ISA-1")
            m_objWriter.WriteLine("ISA-1A")
            m_objWriter.WriteLine("ISA-1B")
            m_objWriter.WriteLine("ISA-2A")
            m_objWriter.WriteLine("ISA-2C")
            m_objWriter.WriteLine("ISA-4A")
            m_objWriter.WriteLine("ISA-4AR")

            m_objWriter.WriteLine("ESTADO")
            m_objWriter.WriteLine("Normalmente abierto")
            m_objWriter.WriteLine("Normalmente cerrado")
            m_objWriter.WriteLine("Desconectado")
            m_objWriter.WriteLine("Contínua")
            m_objWriter.WriteLine("Intermitente 1")
            m_objWriter.WriteLine("Intermitente 2")
            m_objWriter.WriteLine("Entrada física")

            m_objWriter.WriteLine("Enviar datos para todos los puntos")
            m_objWriter.WriteLine("Enviar datos a los puntos seleccionados")

            m_objWriter.WriteLine("Modbus")
            m_objWriter.WriteLine("Dirección")
            m_objWriter.WriteLine("Protocolo Modbus")

            ' Indices 182 and 183, a failure message followed by a question.
            m_objWriter.WriteLine("No fuiste posible obtener todos los datos del anunciador. Certifique si la formación estás correcta.")
            m_objWriter.WriteLine("Desea enviar las informaciones de proyecto?")

            m_objWriter.WriteLine("Deshabilitado")
            m_objWriter.WriteLine("Archivo")

            ' Indices 186 to 190, the export texts.
            m_objWriter.WriteLine("Las informaciones del proyecto seleccionado son guardadas en un archivo, y pueden ser importadas posteriormente por el software e.Tool ME3011 view o e.Tool ME3011 config.")
            m_objWriter.WriteLine("Banco de datos del e.Tool ME3011 view")
            m_objWriter.WriteLine("El proyecto seleccionado será guardado directamente en el banco de datos del software e.Tool ME3011 view.")
            m_objWriter.WriteLine("Seleccione la cartera dónde se encuentra el banco de datos del e.Tool ME3011 view")
            m_objWriter.WriteLine("Exportación concluída.")

            ' Index 191 begins the import group.
            m_objWriter.WriteLine("Modulo maestro")
            m_objWriter.WriteLine("Un nuevo proyecto es creado a partir de informaciones obtenidas el través de un archivo generado por el software e.Tool ME3011 config o e.Tool ME3011 view.")
            m_objWriter.WriteLine("Un nuevo proyecto es generado el través de un proyecto existente en el banco de datos del software e.Tool ME3011 view.")

            ' The group that starts two lines above continues here. Indices 191 to 197 span both
            ' sides of the blank line.
            m_objWriter.WriteLine("Anunciadores registrados")
            m_objWriter.WriteLine("No existe anunciador catastrado.")
            m_objWriter.WriteLine("Importación concluida.")
            m_objWriter.WriteLine("No existen proyectos registrados en el banco de datos del software e.Tool ME3011 config.")

            ' Indices 198 to 204, the communication messages.
            m_objWriter.WriteLine("Es necesário que la puerta de comunicación estea abierta.")
            m_objWriter.WriteLine("Tiene certeza que quieres proceder?")
            m_objWriter.WriteLine("Error em la abertura de la puerta de comunicación.")
            m_objWriter.WriteLine("Error en la comunicación con el anunciador.")
            m_objWriter.WriteLine("No fue obtenida respuesta.")
            m_objWriter.WriteLine("Respuesta incorrecta.")
            m_objWriter.WriteLine("Comunicación con el anunciador OK.")

            m_objWriter.WriteLine("Obtener todos los datos del anunciador")
            m_objWriter.WriteLine("Enviar todos los datos al anunciador")

            m_objWriter.WriteLine("Los datos obtenidos del anunciador son distintos de los datos existentes en el proyecto. Desea sustituir los datos del proyecto?")
            m_objWriter.WriteLine("Los datos obtenidos del anunciador son iguales a los datos existentes en el proyecto.")

            m_objWriter.WriteLine("Alteración de formación no permitida para el tipo de caja configurada.")

            ' Indices 210 to 219, the clock adjustment screen.
            m_objWriter.WriteLine("Ajuste del reloj")
            m_objWriter.WriteLine("Hora del sistema")
            m_objWriter.WriteLine("Hora alternativa")
            m_objWriter.WriteLine("Fecha")
            m_objWriter.WriteLine("Horario")
            m_objWriter.WriteLine("Hora")
            m_objWriter.WriteLine("Minuto")
            m_objWriter.WriteLine("Segundo")
            m_objWriter.WriteLine("Horário actual en el anunciador")
            m_objWriter.WriteLine("Función")

            m_objWriter.WriteLine("Configuración visual de los puntos")

            m_objWriter.WriteLine("La formación actual no es equivalente al tipo de caja del anunciador. Seleccione la formación correcta en la lista abajo.")
            m_objWriter.WriteLine("La cantidad de puntos configurados en el proyecto es distinta de la configuración existente en el anunciador.")

            'Descrição genérica
            m_objWriter.WriteLine("Tiempo de retardo para la quitación sonora automática (apenas cuando estuvier habilitada la opción de quitación automática). Este tiempo puede ser definido a partir de 2,5 segundos hasta 45 horas, en intervalos de 2,5 segundos.")
            ' Index 224. Keep the 2.5 s to 45 h range and step aligned with the other languages.
            m_objWriter.WriteLine("Tiempo de retardo para la quitación luminosa automática (apenas cuando estea habilitada la opción de quitación automática). Este tiempo puede ser definido a partir de 2,5 segundos hasta 45 horas, en intervalos de 2,5 segundos.")
            ' Index 225 begins the remaining generic descriptions, which run to 249.
            m_objWriter.WriteLine("Habilita la opción para la quitación sonora y luminosa automática. Con esta opción el anunciador automaticamente realizará la quitación sonora (depués del tiempo de quitación sonora definido) para en seguida realizar la quitación luminosa en el tiempo programado correspondiente.")
            m_objWriter.WriteLine("Esta opción realiza la quitación sonora y luminosa simultaneamente, al final del tiempo de quitación sonora definido en 'Tiempo de QS automática'.")
            m_objWriter.WriteLine("Permite configurar el butón de teste del anunciador para ligar todos los puntos por un tiempo determinado, verificando así se existe algun problema de sinalización.")
            m_objWriter.WriteLine("Permite configurar el butón teste del anunciador para una simulación de entradas físicas, disparando un alarme en todos los puntos.")
            m_objWriter.WriteLine("Esta opción, en conjunto con la opción de teste luminoso, simula no apenas los leds del anunciador, pero también la sirene interna, verificando así el funcionamento sonoro del anunciador.")
            m_objWriter.WriteLine("Esta opción activa el modo sleep mode sonoro e/o luminoso.")
            m_objWriter.WriteLine("Esta opción ihnibe el alarme sonoro del anunciador hasta el momento en que el botón externo de sleep mode sea desactivado.")
            m_objWriter.WriteLine("Esta opción inhibe el alarme luminoso del anunciador hasta el momento en que el botón externo de sleep mode sea desactivado.")
            m_objWriter.WriteLine("Esta opción habilita o no el disparo de la sirena interna del anunciador en el evento de alarmes.")
            m_objWriter.WriteLine("Esta opción permite el envío de comandos de escrita para alarmes e/o botones lógicos.")
            ' Index 235. Its text is written again at index 250 below.
            m_objWriter.WriteLine("Selección del modo de contacto para el disparo. Deshabilitado – Normalmente abierto (disparo con presencia de tensión); habilitado – Normalmente cerrado (disparo con ausencia de tensión).")
            m_objWriter.WriteLine("Depués de un alarme, este contacto solamente retornará al estado padrón quando se efectue la quitación sonora.")
            m_objWriter.WriteLine("Depués de un alarme, este contacto solamente retornará al estado padrón quando se efectue la quitación sonora y luminosa.")
            m_objWriter.WriteLine("Esta opción habilitada quita la sirene de modo instantáneo y automático. Esta función solamente es válida para el modo ISA 1B.")
            m_objWriter.WriteLine("Esta opción habilita el registro de eventos del anunciador. A cada nuevo alarme detectado, el anunciador grabará automaticamente en que momento y el próprio alarme en su memória interna.")
            m_objWriter.WriteLine("Real Time Clock (relój de tiempo real). Esta opción habilita un contador interno del anunciador que representa un horário (relój), ajustável a través de la opción de ajuste de relój, en el menu Hierramentas.")
            m_objWriter.WriteLine("Sincronización del RTC (Relój de tiempo real). Esta opción habilita el sincronismo de señalización o de GPS en todos los anunciadores conectados a la red.")
            m_objWriter.WriteLine("Habilita el protocolo Modbus en el anunciador. Desta forma es posible realizar la comunicación con el anunciador a través de una red local Modbus.")
            m_objWriter.WriteLine("Especifica la dirección del anunciador en la red Modbus. Esta dirección es el único en la red y eres necesária para identificar el anunciador en el envio y recebimiento de datos.")
            m_objWriter.WriteLine("Velocidad da comunicación de datos a través del protocolo Modbus. La medición es realizada en bits por segundo. El valor padrón es de 9600 bps.")
            m_objWriter.WriteLine("Información sobre la existencia o no de un bit de paridad en la comunicación, y se este bit de paridad es par o impar. El valor padrón es sin paridad.")
            m_objWriter.WriteLine("Cantidad de bits de parada (o stop bits) que deben ser enviados para sinalizar el final de transmisión de datos en el medio de comunicación. El valor padrón es 1 bit de parada.")
            m_objWriter.WriteLine("Habilita o deshabilita el alarme de Vcc (ausencia de tensión contínua).")
            m_objWriter.WriteLine("Habilita o deshabilita el alarme de Vca (ausencia de tensión alternada).")
            m_objWriter.WriteLine("Representación del estado visual y sonoro de cada alarme.")

            'Descrição dos alarmes
            m_objWriter.WriteLine("Selección del modo de contacto para el disparo. Deshabilitado – Normalmente abierto (disparo con presencia de tensión); habilitado – Normalmente cerrado (disparo con ausencia de tensión).")
            m_objWriter.WriteLine("Selección del modelo de disparo de la sirene interna, en el surgimiento de alarmes.")
            ' Index 252, with 2.5 ms steps up to 600 ms, which gives 240 settings as in the other
            ' tables.
            m_objWriter.WriteLine("Tiempo necesário para identificar se existe o no un alarme, eliminando posibles ruídos en la entrada física. El tiempo puede variar de 2,5 milisegundos a 600 milisegundos, en intervalos de 2,5 milisegundos.")
            m_objWriter.WriteLine("Contacto auxiliar que, una vez seleccionado, es accionado simultaneamente con el alarme.")
            m_objWriter.WriteLine("Cuando habilitada esta opción la señalización de alarme Vcc pasará a ser en la ventana, e no más en el panel de operación. En esta forma, a ventana inferior a la izquierda del panel de operaciones será dedicada a alarmes Vcc.")
            m_objWriter.WriteLine("Cuando habilitada esta opción la señalización de alarme Vca pasará a ser en la ventana, e no más en el panel de operación. En esta forma, la ventana superior a la izquierda del panel de operaciones será dedicada a los alarmes Vca.")
            m_objWriter.WriteLine("Habilita la entrada de un alarme.")

            ' Indices 257 and 258 are written on consecutive lines here.
            m_objWriter.WriteLine("Ya existe un anunciador catastrado con este nombre.")
            m_objWriter.WriteLine("El anunciador actual no posee um proyecto. Seleccione la opción deseada.")

            ' Indices 259 to 261.
            m_objWriter.WriteLine("Adicionar a un proyecto existente")
            m_objWriter.WriteLine("Seleccione el proyecto deseado.")
            m_objWriter.WriteLine("Concluir")

            m_objWriter.WriteLine("Llene los datos necesarios")

            m_objWriter.WriteLine("No definido")

            m_objWriter.WriteLine("No fuiste encuentrado ningún anunciador.")
            m_objWriter.WriteLine("El anunciador abierto ainda no fuiste guardado.")
            m_objWriter.WriteLine("No existen proyectos registrados en el banco de datos del software e.Tool ME3011 config.")

            m_objWriter.WriteLine("Configurar proyecto con valores patrón")

            m_objWriter.WriteLine("Configuración vía teclado")
            m_objWriter.WriteLine("Habilita o deshabilita la configuración del anunciador a través del teclado frontal.")

            m_objWriter.WriteLine("Error al obtener última dirección de memoria del anunciador.")

            m_objWriter.WriteLine("El modelo del anunciador es ME3011c. Cambie el proyecto para el modelo correcto.")

            m_objWriter.WriteLine("Modelo")

            m_objWriter.WriteLine("Mandante en el sincronismo de led's")
            m_objWriter.WriteLine("Informa se este anunciador será el maestre en el sincronismo de led’s con los además anunciadores en la red.")

            m_objWriter.WriteLine("Tiempo de espera del modbus (ms)")

            m_objWriter.WriteLine("Importar de Excel")
            m_objWriter.WriteLine("Carpeta no localizada.")

            m_objWriter.WriteLine("Ninguna puerta de comunicación fue detectada em el sistema.")

            m_objWriter.WriteLine("El modelo del anunciador es ME3011d. Cambie el proyecto para el modelo correcto.")

            ' Index 280 starts with an inverted question mark. UTF-16 stores it unchanged, and
            ' ReadLine returns it as the first character.
            m_objWriter.WriteLine("¿Desea alterar la configuración de proyecto?")
            m_objWriter.WriteLine("Operación finalizada con suceso.")

            m_objWriter.WriteLine("Cuando habilitada, el reloj del anunciador es sincronizado a través del protocolo IRIG-B. Cuando deshabilitada el sincronismo del reloj ocurre a través de Pulsos Por Segundo (PPS).")

            m_objWriter.WriteLine("Led de falla")
            m_objWriter.WriteLine("Señala que ocurre una falla en el anunciador a traves de un rele seleccionado.")
            m_objWriter.WriteLine("Habilitar control de contraseña")

            m_objWriter.WriteLine("Modulo de expansión")

            m_objWriter.WriteLine("Exhibir tag")
            m_objWriter.WriteLine("Exhibir descripción")

            m_objWriter.WriteLine("Seleccione la localidad de destino del archivo:")

            m_objWriter.WriteLine("Imprimir etiquetas")

            m_objWriter.WriteLine("El modelo del anunciador es ME3011e. Cambie el proyecto para el modelo correcto.")

            m_objWriter.WriteLine("El modelo del anunciador es ME3011c+. Cambie el proyecto para el modelo correcto.")

            'Nova tela de configuração
            m_objWriter.WriteLine("Multiplicador")
            ' Indices 294 to 299 follow the one-word label at 293. The last of them, at 299, is
            ' the 2 ms filter text.
            m_objWriter.WriteLine("Multiplicador para composición del tiempo Ton Total y Toff Total.")
            m_objWriter.WriteLine("Temporizador para atraso después de la entrada del señal de alarma.")
            m_objWriter.WriteLine("Temporizador para atraso después de la salida del señal de alarma.")
            m_objWriter.WriteLine("Tiempo de retardo para la quitación sonora automática (apenas cuando estuvier habilitada la opción de quitación automática). Este tiempo puede ser definido a partir de 2 segundos, en intervalos de 2 segundos.")
            m_objWriter.WriteLine("Tiempo de retardo para la quitación luminosa automática (apenas cuando estuvier habilitada la opción de quitación automática). Este tiempo puede ser definido a partir de 2 segundos, en intervalos de 2 segundos.")
            ' Index 299: 2 ms to 510 ms in 2 ms steps, 255 settings.
            m_objWriter.WriteLine("Tiempo necesário para identificar se existe o no un alarme, eliminando posibles ruídos en la entrada física. El tiempo puede variar de 2 milisegundos a 510 milisegundos, en intervalos de 2 milisegundos.")

            ' Indices 300 to 304.
            m_objWriter.WriteLine("Configuración del relé")
            m_objWriter.WriteLine("Sobrescribir proyecto existente")
            m_objWriter.WriteLine("Renombrar nuevo proyecto")
            m_objWriter.WriteLine("Ton")
            m_objWriter.WriteLine("Toff")

            ' Indices 305 to 331, the 27 relay labels.
            m_objWriter.WriteLine("E1 (Energizado)")
            m_objWriter.WriteLine("E2 (Energizado)")
            m_objWriter.WriteLine("E3 (Energizado)")
            m_objWriter.WriteLine("E4 (Energizado)")
            m_objWriter.WriteLine("E5 (Energizado)")
            m_objWriter.WriteLine("E6 (Energizado)")
            m_objWriter.WriteLine("E7 (Energizado)")
            m_objWriter.WriteLine("E8 (Energizado)")
            m_objWriter.WriteLine("E9 (Energizado)")
            m_objWriter.WriteLine("E1 (QS)")
            m_objWriter.WriteLine("E2 (QS)")
            m_objWriter.WriteLine("E3 (QS)")
            m_objWriter.WriteLine("E4 (QS)")
            m_objWriter.WriteLine("E5 (QS)")
            m_objWriter.WriteLine("E6 (QS)")
            m_objWriter.WriteLine("E7 (QS)")
            m_objWriter.WriteLine("E8 (QS)")
            m_objWriter.WriteLine("E9 (QS)")
            ' Indices 323 to 331, the bare names E1 to E9.
            m_objWriter.WriteLine("E1")
            m_objWriter.WriteLine("E2")
            m_objWriter.WriteLine("E3")
            m_objWriter.WriteLine("E4")
            m_objWriter.WriteLine("E5")
            m_objWriter.WriteLine("E6")
            m_objWriter.WriteLine("E7")
            m_objWriter.WriteLine("E8")
            m_objWriter.WriteLine("E9")

            ' Indices 332 to 334, the last model messages before the final text at 335.
            m_objWriter.WriteLine("El modelo del anunciador es ME3011cr. Cambie el proyecto para el modelo correcto.")
            m_objWriter.WriteLine("El modelo del anunciador es ME3011d+. Cambie el proyecto para el modelo correcto.")
            m_objWriter.WriteLine("El modelo del anunciador es ME3011dr. Cambie el proyecto para el modelo correcto.")

            ' Index 335, the last text.
            m_objWriter.WriteLine("Versión:")

            ' Only after this Close does the Spanish file hold its 336 lines.
            m_objWriter.Close()


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, System.Text.Encoding.Unicode)
            m_objWriter.WriteLine(Now & "  -  " & ex.ToString)
            m_objWriter.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Built-in German table, laid out to the same 336 indices as fcCriaPortugues. Several texts
    ''' repeat inside this file, and each repeat is its own slot.
    ''' </summary>
    Public Sub fcCriaAlemao()

        ' Same pattern as the other writers: one Try around the whole table, with any failure
        ' reported and not rethrown.
        Try

            ' The file name must equal the list entry "Deutsch".
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\Deutsch.txt", False, System.Text.Encoding.Unicode)

            ' Indices 0 to 4. "Speichern als..." at 4 appears again at 86, just as in the other
            ' tables.
            m_objWriter.WriteLine("Projekt")
            m_objWriter.WriteLine("Neu")
            m_objWriter.WriteLine("Öffnen")
            m_objWriter.WriteLine("Speichern")
            m_objWriter.WriteLine("Speichern als...")
            ' Index 5. The same text appears again at index 39, and both stay.
            m_objWriter.WriteLine("Schliessen")
            m_objWriter.WriteLine("Beenden")

            m_objWriter.WriteLine("Konfiguration")
            m_objWriter.WriteLine("Kommunikation")
            m_objWriter.WriteLine("Sprache")

            ' Index 10. The same word appears at 19, where the other tables have a singular form.
            m_objWriter.WriteLine("Benutzer")

            m_objWriter.WriteLine("Werkzeuge")
            m_objWriter.WriteLine("Verwaltungswerkzeuge")

            m_objWriter.WriteLine("Projektname bereits vorhanden.")

            m_objWriter.WriteLine("Benutzerkonfiguration")

            m_objWriter.WriteLine("Hilfe")
            m_objWriter.WriteLine("Handbuch")
            ' Index 17. German writes "Kontakt" here, and it still counts as the counterpart of
            ' index 17 in the other tables.
            m_objWriter.WriteLine("Kontakt")

            m_objWriter.WriteLine("Hinweis")
            m_objWriter.WriteLine("Benutzer")
            m_objWriter.WriteLine("Verbergen")
            m_objWriter.WriteLine("Wiederherstellen")

            m_objWriter.WriteLine("Lesefehler Datenbank.")

            m_objWriter.WriteLine("Authentifizierung")
            m_objWriter.WriteLine("Login")
            m_objWriter.WriteLine("Passwort")
            m_objWriter.WriteLine("Ungültiger Benutzer oder Passwort")
            m_objWriter.WriteLine("OK")
            ' Index 28, the cancel text that follows "OK" at 27.
            m_objWriter.WriteLine("Abbrechen")
            m_objWriter.WriteLine("Alle Felder müssen ausgefüllt werden.")
            m_objWriter.WriteLine("Fehler beim Login. Nach drei erfolglosen Versuchen wird ein Eintrag in der Datenbank erzeugt.")

            m_objWriter.WriteLine("Fehler bei Datenbankeingabe.")
            m_objWriter.WriteLine("Fehlerhafte Suche in der Datenbank.")

            ' Indices 33 to 38. The seventh progress slot, 39, is written separately after them.
            m_objWriter.WriteLine("Module werden geladen")
            m_objWriter.WriteLine("Kommunikation wird gestartet...")
            m_objWriter.WriteLine("Datenbank wird geladen...")
            m_objWriter.WriteLine("Sprachen werden geladen...")
            m_objWriter.WriteLine("Screens werden erzeugt...")
            m_objWriter.WriteLine("Parameter werden geprüft...")
            ' Index 39, in the startup progress group 33 to 39.
            m_objWriter.WriteLine("Schliessen")

            m_objWriter.WriteLine("Registrierte Projekte")
            m_objWriter.WriteLine("Projektname")
            ' Index 42. The spelling is written as it stands; the loader does no checking of
            ' content.
            m_objWriter.WriteLine("Standart Projekt")
            m_objWriter.WriteLine("Löschen")
            m_objWriter.WriteLine("Editieren")
            m_objWriter.WriteLine("Projektdaten")
            m_objWriter.WriteLine("Projektbeschreibung")
            m_objWriter.WriteLine("Erstellungsdatum")
            m_objWriter.WriteLine("Author")
            m_objWriter.WriteLine("Eventliste löschen")
            m_objWriter.WriteLine("Anwenden")
            m_objWriter.WriteLine("Wollen Sie wirklich das Projekt löschen?")
            m_objWriter.WriteLine("Projekt gelöscht.")
            m_objWriter.WriteLine("Projekt wurde nicht gelöscht.")
            m_objWriter.WriteLine("Fehler bei Datenlöschung in der Datenbank.")
            m_objWriter.WriteLine("Fehler bei Datenbankaktualisierung.")

            ' Indices 56 to 63 lead into the repeated password message at 64.
            m_objWriter.WriteLine("Regristrierte Benutzer")
            m_objWriter.WriteLine("Benutzername")
            m_objWriter.WriteLine("Benutzerdaten")
            m_objWriter.WriteLine("Kategorie")
            m_objWriter.WriteLine("Passwort eingeben")
            m_objWriter.WriteLine("Passwort bestätigen")
            m_objWriter.WriteLine("Einfügen")
            m_objWriter.WriteLine("Aktualisieren")
            ' Index 64. The same text is repeated at index 73, and the two are separate slots.
            m_objWriter.WriteLine("Falsches Passwort.")
            m_objWriter.WriteLine("Wollen Sie diesen Benutzer löschen?")
            m_objWriter.WriteLine("Benutzer gelöscht.")
            m_objWriter.WriteLine("Benutzer wurde nicht gelöscht.")
            m_objWriter.WriteLine("Keine Daten vorhanden.")
            m_objWriter.WriteLine("Kein Wert zu ändern.")
            m_objWriter.WriteLine("Aktuelles Passwort")
            ' Index 71 has two spaces between its words. ReadLine keeps both in the loaded text.
            m_objWriter.WriteLine("Neues  Passwort")
            m_objWriter.WriteLine("Abmelden")
            ' Index 73.
            m_objWriter.WriteLine("Falsches Passwort.")
            m_objWriter.WriteLine("Benutzername eingeben")

            m_objWriter.WriteLine("Es gibt kein geöffnetes Projekt.")

            ' Indices 76 to 82. The three parity words at 80 to 82 keep the order none, odd, even.
            m_objWriter.WriteLine("Geschwindigkeit")
            m_objWriter.WriteLine("Datenbits")
            m_objWriter.WriteLine("Parität")
            m_objWriter.WriteLine("Stopp-Bit")
            m_objWriter.WriteLine("Keine")
            m_objWriter.WriteLine("Ungerade")
            m_objWriter.WriteLine("Gerade")

            m_objWriter.WriteLine("Mindestens ein User und Systemadministrator muss existieren.")

            m_objWriter.WriteLine("In den Konfigurationsmodus wechseln")
            m_objWriter.WriteLine("Konfigurationsmodus verlassen")

            ' Index 86, the repeated "Speichern als...".
            m_objWriter.WriteLine("Speichern als...")
            m_objWriter.WriteLine("Öffnen von...")
            m_objWriter.WriteLine("Meldegerätname")
            m_objWriter.WriteLine("Aufbau")
            m_objWriter.WriteLine("Anzahl von Meldungen")
            m_objWriter.WriteLine("Warten...")
            m_objWriter.WriteLine("Projekt speichern als...")
            m_objWriter.WriteLine("Online")
            m_objWriter.WriteLine("Offline")

            ' Index 95. German phrases it differently from the other tables, but the slot is the
            ' same.
            m_objWriter.WriteLine("Alle Kommunikationsschnittstellen werden nach angeschlossenen Meldegeräten abgefragt und geöffnet.")
            m_objWriter.WriteLine("Für eine automatische Projekteröffnung nach dem Programmstart, wählen Sie bitte ein Standard Projekt vor.")
            m_objWriter.WriteLine("Meldegerät hinzufügen")

            m_objWriter.WriteLine("Administrator")
            ' Index 99.
            m_objWriter.WriteLine("Eingeschränkter Benutzer")

            m_objWriter.WriteLine("Weiter")
            m_objWriter.WriteLine("Änderungen durchführen")
            m_objWriter.WriteLine("Zurück")

            m_objWriter.WriteLine("Projekt erstellen")
            m_objWriter.WriteLine("Projekt erstellen und öffnen")

            m_objWriter.WriteLine("Medegerät löschen")
            m_objWriter.WriteLine("Standart Meldegërät)")

            m_objWriter.WriteLine("Visualisierung")
            m_objWriter.WriteLine("Konfiguration")
            m_objWriter.WriteLine("Erweitern")
            m_objWriter.WriteLine("Meldepunkte")
            m_objWriter.WriteLine("Die maximale Menge der Meldpunkte für diese Format ist erreicht.")

            m_objWriter.WriteLine("Registrierte Meldepunkte")
            m_objWriter.WriteLine("Meldepunkt")
            ' Index 114. German writes "Kurztext" where the other tables write "Tag".
            m_objWriter.WriteLine("Kurztext")
            m_objWriter.WriteLine("Farbe")
            m_objWriter.WriteLine("Angewälter Meldepunkt")
            m_objWriter.WriteLine("Meldetext")

            m_objWriter.WriteLine("Gelb")
            m_objWriter.WriteLine("Blau")
            m_objWriter.WriteLine("Grün")
            m_objWriter.WriteLine("Rot")
            m_objWriter.WriteLine("Weiss")

            m_objWriter.WriteLine("Allgemeine Konfiguration")
            ' Index 124, a description of supply monitoring, then the port texts at 125 to 127.
            m_objWriter.WriteLine("Überwachung Versorgungsspannung")
            m_objWriter.WriteLine("Kommunikationsport")
            m_objWriter.WriteLine("Kommunikations Port geöffnet.")
            m_objWriter.WriteLine("Kommunikations Port geschlossen.")

            ' Index 128 opens the 27-line block 128 to 154.
            m_objWriter.WriteLine("Meldepunkt Konfiguration")
            m_objWriter.WriteLine("Automatische HQ-Zeit(sec)")
            m_objWriter.WriteLine("Automatische MQ-Zeit(sec)")
            m_objWriter.WriteLine("Automatische HQ/MQ")
            m_objWriter.WriteLine("Gleichzeitige HQ/MQ")
            m_objWriter.WriteLine("Lampentest")
            m_objWriter.WriteLine("Funktionstest")
            m_objWriter.WriteLine("Lampen- und Hupentest")
            m_objWriter.WriteLine("Sleep-Mode Hupe")
            m_objWriter.WriteLine("Sleep-Mode Meldung")
            m_objWriter.WriteLine("Sleep-Mode")
            m_objWriter.WriteLine("Interne Hupe")
            m_objWriter.WriteLine("Logischer Eingang")
            ' Indices 141 to 143 use "(Ruhestrom)", a word that also stands alone at index 171.
            m_objWriter.WriteLine("RCX4 (Ruhestrom)")
            m_objWriter.WriteLine("RCX5 (Ruhestrom)")
            m_objWriter.WriteLine("RCX6 (Ruhestrom)")
            ' Index 144 uses HQ where Portuguese uses QS. The combined label at 145 reads HQ/MQ.
            m_objWriter.WriteLine("RCX4 (HQ)")
            m_objWriter.WriteLine("HQ/MQ")
            m_objWriter.WriteLine("RCX5 (HQ)")
            m_objWriter.WriteLine("RCX6 (HQ)")
            ' Index 148 carries its mode qualifier inside the label text itself.
            m_objWriter.WriteLine("Quit. Alarm (nur ISA 1B)")
            m_objWriter.WriteLine("Eventregistrierung")
            m_objWriter.WriteLine("RTC")
            m_objWriter.WriteLine("RTC Sync")
            ' Indices 152 and 153 read Vdc and Vac, as in the English table.
            m_objWriter.WriteLine("Vdc")
            m_objWriter.WriteLine("Vac")
            m_objWriter.WriteLine("ISA-Mode")

            m_objWriter.WriteLine("Arbeitsweise")
            m_objWriter.WriteLine("Filter")
            m_objWriter.WriteLine("Aktivieren")

            m_objWriter.WriteLine("RCX4")
            m_objWriter.WriteLine("RCX5")
            m_objWriter.WriteLine("RCX6")

            m_objWriter.WriteLine("Fenster/Tastatur")
            m_objWriter.WriteLine("ISA-1")
            m_objWriter.WriteLine("ISA-1A")
            m_objWriter.WriteLine("ISA-1B")
            m_objWriter.WriteLine("ISA-2A")
            m_objWriter.WriteLine("ISA-2C")
            m_objWriter.WriteLine("ISA-4A")
            m_objWriter.WriteLine("ISA-4AR")

            m_objWriter.WriteLine("STATUS")
            ' Indices 170 and 171 hold German words where the Portuguese table has the normally
            ' open and normally closed labels.
            m_objWriter.WriteLine("Arbeitsstrom")
            m_objWriter.WriteLine("Ruhestrom")
            m_objWriter.WriteLine("Aus")
            m_objWriter.WriteLine("Kontinuierlich")
            m_objWriter.WriteLine("Getacktet 1")
            m_objWriter.WriteLine("Getacktet 2")
            m_objWriter.WriteLine("Physikalischer Eingang")

            m_objWriter.WriteLine("An alle Meldepunkte senden")
            m_objWriter.WriteLine("An ausgewählte Meldepunkte senden")

            m_objWriter.WriteLine("Modbus")
            m_objWriter.WriteLine("Adresse")
            m_objWriter.WriteLine("Modbus-Protokoll")

            m_objWriter.WriteLine("Es war nicht möglich die Projektdaten abzurufen. Prüfen Sie bitte die Gerätekonfiguration.")
            m_objWriter.WriteLine("Projektdaten speichern?")

            m_objWriter.WriteLine("Deaktivieren")
            m_objWriter.WriteLine("Datei")

            m_objWriter.WriteLine("Die Informationen des angewählten Projektes sind in einer Datei abgespeichert und können später in die Softwaretools e.Tool ME3011 view oder e.Tool ME3011 config importiert werden.")
            m_objWriter.WriteLine("e.Tool ME3011 view Datenbank")
            m_objWriter.WriteLine("Das angewählte Projekt wird direkt in die e.Tool ME3011 view Datenbank gespeichert.")
            m_objWriter.WriteLine("Wählen Sie den Ordner in dem sich die e.Tool ME3011 view Datenbank befindet")
            m_objWriter.WriteLine("Export abgeschlossen.")

            ' Index 191 is written with the same words as the English table.
            m_objWriter.WriteLine("Master module")
            m_objWriter.WriteLine("Ein neues Projekt wird erzeugt mit den Datei-Informationen die über e.Tool ME3011 config oder e.Tool ME3011 view generiert wurden.")
            m_objWriter.WriteLine("Ein neues Projekt wird auf Basis eines bereits in der e.Tool ME3011 view Datenbank existierenden Projektes erzeugt.")
            m_objWriter.WriteLine("Registrierte Meldegeräte")
            m_objWriter.WriteLine("Kein registriertes Meldegerät vorhanden.")
            m_objWriter.WriteLine("Import abgeschlossen.")
            m_objWriter.WriteLine("Es sind keine eingetragenen Projekte in der e.Tool ME3011 view Datenbank vorhanden.")

            m_objWriter.WriteLine("Es ist notwendig dass der Kommunikationsport geöffnet ist.")
            m_objWriter.WriteLine("Wollen Sie wirklich fortführen?")
            m_objWriter.WriteLine("Fehler bei Kommunikationsportöffnung.")
            m_objWriter.WriteLine("Fehler in der Meldegerätkommunikation.")
            m_objWriter.WriteLine("Keine Antwort erhalten.")
            m_objWriter.WriteLine("Falsche Antwort.")
            m_objWriter.WriteLine("Kommunikation mit Meldegerät in Ordnung.")

            m_objWriter.WriteLine("Daten vom Meldegerät abrufen")
            m_objWriter.WriteLine("Daten an Meldegerät senden")

            m_objWriter.WriteLine("Die erhaltenen Meldegerätedaten sind nicht identisch mit den vorhandenen Projektdaten. Sollen die Projektdaten ersetzt werden?")
            m_objWriter.WriteLine("Die erhaltenen Meldegerätedaten sind identisch mit den vorhandenen Projektdaten.")

            m_objWriter.WriteLine("Aufbauänderung für den konfigurierten Gehäusetyp nicht erlaubt.")

            m_objWriter.WriteLine("Uhrzeiteinstellung")
            m_objWriter.WriteLine("System-Uhrzeit")
            m_objWriter.WriteLine("Alternative Uhrzeit")
            m_objWriter.WriteLine("Datum")
            m_objWriter.WriteLine("Uhrzeit")
            m_objWriter.WriteLine("Stunde")
            m_objWriter.WriteLine("Minuten")
            m_objWriter.WriteLine("Sekunden")
            m_objWriter.WriteLine("Uhrzeit im Meldegerät")
            m_objWriter.WriteLine("Funktion")

            m_objWriter.WriteLine("Visuelle Meldepunkt Konfiguration")

            m_objWriter.WriteLine("Der aktuelle Aufbau entspricht nicht mit dem Gehäusetyp des Meldegerätes. Bitte wählen Sie den korrekten Aufbau aus folgender Liste.")
            m_objWriter.WriteLine("Die Anzahl der konfigurierten Projektpunkte entspricht nicht der Meldegerätkonfiguration.")

            'Descrição genérica
            m_objWriter.WriteLine("Zeiteinstellung für die automatische Hupen Quittierung Diese Zeit kann zwischen 2,5 Sekunden und 45 Stunden, in Schritten von 2,5 Sekunden, definiert werden.")
            ' Index 224. Keep the 2.5 s to 45 h range and step aligned with the other languages.
            m_objWriter.WriteLine("Zeiteinstellung für die automatische Meldungs Quittierung Diese Zeit kann zwischen 2,5 Sekunden und 45 Stunden, in Schritten von 2,5 Sekunden, definiert werden.")
            ' Index 225 begins the remaining generic descriptions, up to 249.
            m_objWriter.WriteLine("Aktiviert die Option der automatischen akustischen und optischen Quittierung. Mit dieser Option führt das Meldegerät die automatische akustische Quittierung durch (nach der definierten Quittierungszeit) um in der Folge die optische Quittierung nach dem Verlauf der entsprechend programmierten Zeit durchzuführen.")
            m_objWriter.WriteLine("Diese Option aktiviert die gleichzeitige automatische Quittierung der Hupe und der Meldung. Maßgeblich für die Zeit ist der eingegebene Wert der automatischen Hupen Quittierung.")
            ' Index 227 is much shorter than its Portuguese counterpart; text length is free per
            ' slot.
            m_objWriter.WriteLine("Diese Option aktiviert den LED Test.")
            m_objWriter.WriteLine("Erlaubt die Testtastenkonfiguration zur Simulation von physikalischen Eingängen am Meldegerät, bei der ein Alarm an allen Meldepunkten ausgelöst wird.")
            m_objWriter.WriteLine("Diese Option aktiviert zusätzlich zum LED Test auch die interne Hupe.")
            m_objWriter.WriteLine("Diese Option aktiviert den akustischen und/oder optischen Sleep Mode.")
            m_objWriter.WriteLine("Diese Option unterdrückt die akustische Alarmierung des Meldegerätes bis der externe Sleep-Mode-Schalter ausgeschaltet wird.")
            m_objWriter.WriteLine("Diese Option unterdrückt die optische Alarmierung des Meldegerätes bis der externe Sleep-Mode-Schalter ausgeschaltet wird.")
            m_objWriter.WriteLine("Diese Option ermöglicht das Ein- und Ausschalten der internen Hupe.")
            m_objWriter.WriteLine("Diese Option ermöglicht die Alarm- oder Befehlseingabe über Modbus.")
            ' Index 235. German writes a shorter text here, and index 250 below has a different
            ' one.
            m_objWriter.WriteLine("Umschalten der Weitergabekontakte von Arbeits- auf Ruhestrom.")
            m_objWriter.WriteLine("Rücksetzen des Weitergabekontaktes nach einem Alarm durch Quittierung der Hupe.")
            m_objWriter.WriteLine("Rücksetzen des Weitergabekontaktes nach einem Alarm durch Quittierung der Hupe und der Meldung.")
            m_objWriter.WriteLine("Diese Option Quittiert automatisch und sofort die Hupe. Diese Funktion gilt nur im Zusammenhang mit dem Meldeprotokoll ISA 1B.")
            m_objWriter.WriteLine("Diese Option aktiviert das Event Recording im Meldegerät. Bei jedem neuen Alarm speichert das Meldegerät die enprechende Alarmkennung und Uhrzeit.")
            m_objWriter.WriteLine("Real Time Clock (Echtzeituhr). Diese Option aktiviert einen internen Zähler der die Uhrzeit darstellt; die Zeit ist über die Option Uhrzeiteinstellung im Menü Werkzeuge einstellbar.")
            m_objWriter.WriteLine("RTC-Synchronisierung (Echtzeituhr). Diese Option aktiviert die Blink- oder die GPS-Synchronisation in allen vernetzten Meldegeräten.")
            m_objWriter.WriteLine("Aktiviert das Modbus-Protokoll im Meldegerät. Es erlaubt Kommunikation mit dem Meldegerät über Modbus-basierte lokale Netzwerke.")
            m_objWriter.WriteLine("Spezifiziert die Meldegeräteadresse im Modbus-Netzwerk. Die Adresse ist einzig im Netzwerk und ist notwendig für die Identifizierung des Meldegerätes beim Senden und beim Empfangen von Daten.")
            m_objWriter.WriteLine("Datenübertragungsrate im Modbus-Protokoll. Sie wird in Bits pro Sekunde angegeben. Der Standartwert beträgt 9600 bps.")
            m_objWriter.WriteLine("Information über ein Paritätsbits in der Kommunikation, und ob die Parität gerade oder ungerade ist. Der Standardwert ist ohne Parität.")
            m_objWriter.WriteLine("Anzahl der Stoppbits für die Signalisierung von Ende der Datenübertragung im Kommunikationsmedium. Der Standartwert ist 1 Stoppbit.")
            m_objWriter.WriteLine("Aktiviert den Gleichspannungsalarm (Gleichspannungsabfall).")
            m_objWriter.WriteLine("Aktiviert den Wechselspannungsalarm (Wechselspannungsabfall).")
            ' Index 249, the last generic description before the alarm descriptions start at 250.
            m_objWriter.WriteLine("Auswahl des Meldeprotokolls.")

            'Descrição dos alarmes
            m_objWriter.WriteLine("Auswahl der Arbeitsweise: Ruhe- oder Arbeitsstrom.")
            ' Index 251, between the working-mode text at 250 and the filter text at 252.
            m_objWriter.WriteLine("Betriebsartenanwahl der internen Sirene, bei Alarmauslösung.")
            ' Index 252. The range of 2.5 ms to 600 ms in 2.5 ms steps gives 240 settings, as in
            ' the other languages.
            m_objWriter.WriteLine("Filterzeit für physikalischen Meldeeingange. Die Zeit kann zwischen 2,5 und 600 ms, in Stufen von 2,5 ms, eingestellt werden.")
            m_objWriter.WriteLine("Hilfskontakt zur Weitergabe der Alarmmeldung.")
            ' Indices 254 and 255 carry identical texts in this file. Each still occupies its own
            ' slot.
            m_objWriter.WriteLine("Bei aktivierter Spannungsüberwachung erfolgt die Alarm-Signalisierung in einem Meldefenster, und nicht mehr im Tastaturfeld.")
            m_objWriter.WriteLine("Bei aktivierter Spannungsüberwachung erfolgt die Alarm-Signalisierung in einem Meldefenster, und nicht mehr im Tastaturfeld.")
            ' Index 256, the last alarm description.
            m_objWriter.WriteLine("Alarmeingänge aktivieren.")

            ' Indices 257 and 258 are written on consecutive lines here.
            m_objWriter.WriteLine("Meldegerät bereits vorhanden.")
            m_objWriter.WriteLine("Das aktuelle Meldegerät wurde noch keinem Projekt zugefügt. Wählen Sie unter folgenden Optionen.")

            m_objWriter.WriteLine("Zu einem vorhandenen Projekt hinzufügen")
            m_objWriter.WriteLine("Wählen Sie ein Projekt.")
            m_objWriter.WriteLine("Fertig")

            m_objWriter.WriteLine("Bitte geben Sie die notwendigen Informationen ein")

            m_objWriter.WriteLine("Nicht definiert")

            m_objWriter.WriteLine("Kein Meldegerät gefunden.")
            m_objWriter.WriteLine("Die aktuelle Gerätekonfiguration wurde noch nicht gespeichert.")
            m_objWriter.WriteLine("Es bestehen keine eingetragenen Projekte in der e.Tool ME3011 config Datenbank.")

            m_objWriter.WriteLine("Projekt mit standart Werte Konfigurieren")

            m_objWriter.WriteLine("Konfiguration durch Tastatur")
            m_objWriter.WriteLine("Aktiviert oder Deaktiviert die Konfiguration des Mesgerät durch die Tastatur.")

            m_objWriter.WriteLine("Störung, wenn letzte Speicher Adresse des Meldegerät erhalten wird.")

            m_objWriter.WriteLine("Der Meldesystem Typ ist ME3011c. Ändern Sie das Projekt in den richtigen Typ.")

            ' Index 272. German writes "Gerätetype" where Portuguese writes "Modelo".
            m_objWriter.WriteLine("Gerätetype")

            m_objWriter.WriteLine("LED-Master (Synchronisierung)")
            m_objWriter.WriteLine("Es informiert, ob dieser Meldegerät der Meister im Synchronismus von Led mit übermässig Meldegeräten im Netz ist.")

            m_objWriter.WriteLine("Modbus Erwartung Zeit (ms)")

            m_objWriter.WriteLine("Import aus Excel-Datei.")
            m_objWriter.WriteLine("Datei wurde nicht gefunden.")

            m_objWriter.WriteLine("Es wurde kein Kommunikations-Port erkannt.")

            m_objWriter.WriteLine("Der Meldesystem Typ ist ME3011d. Ändern Sie das Projekt in den richtigen Typ.")

            m_objWriter.WriteLine("Möchten Sie die Projekt-Konfiguration ändern?")
            m_objWriter.WriteLine("Vorgang mit Erfolg abgeschlossen.")

            ' Index 282. The text ends with a space before the closing quote, and ReadLine keeps
            ' that trailing space in slot 282.
            m_objWriter.WriteLine("Wenn aktiviert wird die Meldegeräteuhr über IRIG-B-Protokoll synchronisiert. Wenn nicht aktiviert erfolgt die Synchronisierung über Pulse Pro Sekunde (PPS). ")

            ' Indices 283 to 285: a label, its description, and the password option.
            m_objWriter.WriteLine("FA-SM.über")
            m_objWriter.WriteLine("Es signalisiert dem Auftreten einer Fehler im Meldegerät durch das vorgewählte Relais.")
            m_objWriter.WriteLine("Passwort Kontrolle aktivieren")

            m_objWriter.WriteLine("Erweiterungsmodul")

            m_objWriter.WriteLine("Anzeige Kurztext")
            m_objWriter.WriteLine("Anzeige Meldetext")

            m_objWriter.WriteLine("Dateiablage wählen:")

            m_objWriter.WriteLine("Schriftstreifen drucken")

            m_objWriter.WriteLine("Der Meldesystem Typ ist ME3011e. Ändern Sie das Projekt in den richtigen Typ.")

            m_objWriter.WriteLine("Der Meldesystem Typ ist ME3011c+. Ändern Sie das Projekt in den richtigen Typ.")

            'Nova tela de configuração
            m_objWriter.WriteLine("Multiplikator")
            ' Indices 294 to 299, after the label at 293. The 2 ms filter text is at 299.
            m_objWriter.WriteLine("Multiplikator für die berechnung der totalen Ton und Toff Zeiten.")
            m_objWriter.WriteLine("Meldung eingangs verzögerungs Timer.")
            m_objWriter.WriteLine("Meldung ausgangs verzögerungs Timer.")
            m_objWriter.WriteLine("Zeiteinstellung für die automatische Hupen Quittierung Diese Zeit kann zwischen 2 Sekunden, in Schritten von 2 Sekunden, definiert werden.")
            m_objWriter.WriteLine("Zeiteinstellung für die automatische Meldungs Quittierung Diese Zeit kann zwischen 2 Sekunden, in Schritten von 2 Sekunden, definiert werden.")
            ' Index 299. The range of 2 ms to 510 ms in 2 ms steps gives 255 settings.
            m_objWriter.WriteLine("Filterzeit für physikalischen Meldeeingange. Die Zeit kann zwischen 2 und 510 ms, in Stufen von 2 ms, eingestellt werden.")

            ' Indices 300 to 304.
            m_objWriter.WriteLine("Relaiskonfiguration")
            m_objWriter.WriteLine("Überschreiben bestehendes Projekt")
            m_objWriter.WriteLine("Umbenennen neues Projekt")
            ' Indices 303 and 304. German writes words here where the other tables write Ton and
            ' Toff.
            m_objWriter.WriteLine("Ein-Verzögerung")
            m_objWriter.WriteLine("Aus-Verzögerung")

            ' Indices 305 to 331. In this file the relay labels read RCX7 to RCX15 in three groups
            ' of nine, at the positions where the other writers put E1 to E9.
            m_objWriter.WriteLine("RCX7 (Ruhestrom)")
            m_objWriter.WriteLine("RCX8 (Ruhestrom)")
            m_objWriter.WriteLine("RCX9 (Ruhestrom)")
            m_objWriter.WriteLine("RCX10 (Ruhestrom)")
            m_objWriter.WriteLine("RCX11 (Ruhestrom)")
            m_objWriter.WriteLine("RCX12 (Ruhestrom)")
            m_objWriter.WriteLine("RCX13 (Ruhestrom)")
            m_objWriter.WriteLine("RCX14 (Ruhestrom)")
            m_objWriter.WriteLine("RCX15 (Ruhestrom)")
            ' Indices 314 to 322, the nine "(HQ)" labels.
            m_objWriter.WriteLine("RCX7 (HQ)")
            m_objWriter.WriteLine("RCX8 (HQ)")
            m_objWriter.WriteLine("RCX9 (HQ)")
            m_objWriter.WriteLine("RCX10 (HQ)")
            m_objWriter.WriteLine("RCX11 (HQ)")
            m_objWriter.WriteLine("RCX12 (HQ)")
            m_objWriter.WriteLine("RCX13 (HQ)")
            m_objWriter.WriteLine("RCX14 (HQ)")
            m_objWriter.WriteLine("RCX15 (HQ)")
            ' Indices 323 to 331, the bare names RCX7 to RCX15.
            m_objWriter.WriteLine("RCX7")
            m_objWriter.WriteLine("RCX8")
            m_objWriter.WriteLine("RCX9")
            m_objWriter.WriteLine("RCX10")
            m_objWriter.WriteLine("RCX11")
            m_objWriter.WriteLine("RCX12")
            m_objWriter.WriteLine("RCX13")
            m_objWriter.WriteLine("RCX14")
            m_objWriter.WriteLine("RCX15")

            ' Indices 332 to 334, the last model messages.
            m_objWriter.WriteLine("Der Meldesystem Typ ist ME3011cr. Ändern Sie das Projekt in den richtigen Typ.")
            m_objWriter.WriteLine("Der Meldesystem Typ ist ME3011d+. Ändern Sie das Projekt in den richtigen Typ.")
            m_objWriter.WriteLine("Der Meldesystem Typ ist ME3011dr. Ändern Sie das Projekt in den richtigen Typ.")

            ' Index 335, the last text.
            m_objWriter.WriteLine("Version:")

            ' Closing flushes the file. Only after this call does it hold all 336 lines.
            m_objWriter.Close()


        Catch ex As Exception
            ' As in every writer, the message box is shown first and the error.log entry is
            ' written only after the box is dismissed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim m_objWriter As New System.IO.StreamWriter(g_DataFilesFolder + "\error.log", True, System.Text.Encoding.Unicode)
            m_objWriter.WriteLine(Now & "  -  " & ex.ToString)
            m_objWriter.Close()
        End Try

    End Sub

End Class
