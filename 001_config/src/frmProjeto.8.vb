' Builds short text for one point of the current annunciator and wraps long text into lines of at
' most 40 characters. fcAbreviarPonto reads the annunciator record in vetAnunciadoresAberto and
' the point record in PontosAberto, both at intAnunciadorAtual, along with checkbox state. It
' returns either a fixed supply label or a composite of ISA mode, activity, internal siren, relay
' number and filter. fcQuebraTexto breaks text at the last space within each 40-character window.
' On an exception, both show a message box, append the stack trace to error.log in
' g_DataFilesFolder, and return whatever text was built so far.
Imports System.IO
Imports System.Text
Imports ExcelFunctions
Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

    Private Function fcAbreviarPonto(ByVal NumPonto As Integer) As String

        'Monta abreviações de acordo com o Modo ISA, atividade e sirene interna

        fcAbreviarPonto = System.String.Empty
        Dim ModoISA As String
        Dim Atividade As String
        Dim Sirene As String

        Try

            ' The label index for each supply swaps with the model: ME3011b matches VDC on
            ' vetLabelsAn(5) and VAC on vetLabelsAn(6) and returns translated texts, while other
            ' models match the opposite labels and return the literals "L2+" and "L1+". A match
            ' returns at once, so no mode, relay or filter text is added.
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then

                If chkBxVDCHabilitado.Checked And chkBxVDCJanelaTeclado.Checked And vetLabelsAn(5).TabIndex = NumPonto Then
                    'VDC
                    Return vetTextosIdioma(152)
                ElseIf chkBxVACHabilitado.Checked And chkBxVACJanelaTeclado.Checked And vetLabelsAn(6).TabIndex = NumPonto Then
                    'VAC
                    Return vetTextosIdioma(153)
                End If
            Else
                If chkBxVDCHabilitado.Checked And chkBxVDCJanelaTeclado.Checked And vetLabelsAn(6).TabIndex = NumPonto Then
                    'VDC
                    Return "L2+"
                ElseIf chkBxVACHabilitado.Checked And chkBxVACJanelaTeclado.Checked And vetLabelsAn(5).TabIndex = NumPonto Then
                    'VAC
                    Return "L1+"
                End If
            End If

            'MODO ISA
            Select Case PontosAberto(intAnunciadorAtual, NumPonto).ModoISA
                Case 0
                    ModoISA = vetTextosIdioma(162)
                    ' Keeps the first character plus everything after the first "-", so a text
                    ' "A-BC" gives "ABC". If there is no "-", InStr returns 0 and Mid starts at 1,
                    ' so the first character is followed by the whole text.
                    fcAbreviarPonto = Mid(ModoISA, 1, 1) & Mid(ModoISA, InStr(ModoISA, "-") + 1)
                Case 1
                    ModoISA = vetTextosIdioma(163)
                    fcAbreviarPonto = Mid(ModoISA, 1, 1) & Mid(ModoISA, InStr(ModoISA, "-") + 1)
                Case 2
                    ModoISA = vetTextosIdioma(164)
                    fcAbreviarPonto = Mid(ModoISA, 1, 1) & Mid(ModoISA, InStr(ModoISA, "-") + 1)
                Case 3
                    ModoISA = vetTextosIdioma(165)
                    fcAbreviarPonto = Mid(ModoISA, 1, 1) & Mid(ModoISA, InStr(ModoISA, "-") + 1)
                Case 4
                    ModoISA = vetTextosIdioma(166)
                    fcAbreviarPonto = Mid(ModoISA, 1, 1) & Mid(ModoISA, InStr(ModoISA, "-") + 1)
                Case 5
                    ModoISA = vetTextosIdioma(167)
                    fcAbreviarPonto = Mid(ModoISA, 1, 1) & Mid(ModoISA, InStr(ModoISA, "-") + 1)
                Case 6
                    ModoISA = vetTextosIdioma(168)
                    fcAbreviarPonto = Mid(ModoISA, 1, 1) & Mid(ModoISA, InStr(ModoISA, "-") + 1)
                Case 7
                    ModoISA = vetTextosIdioma(169)
                    ' Mode 7 keeps the first three characters instead of using the dash rule.
                    fcAbreviarPonto = Mid(ModoISA, 1, 3)
            End Select

            'ATIVIDADE
            Select Case PontosAberto(intAnunciadorAtual, NumPonto).Atividade
                Case 0
                    Atividade = vetTextosIdioma(170)
                    ' Takes the first character and the first character after the first space, so
                    ' "Ab Cd" gives "AC". If there is no space, the first character is repeated.
                    ' An unmatched activity value adds no separator.
                    fcAbreviarPonto = fcAbreviarPonto & ":" & Mid(Atividade, 1, 1) & Mid(Atividade, InStr(Atividade, " ") + 1, 1)
                Case 1
                    Atividade = vetTextosIdioma(171)
                    fcAbreviarPonto = fcAbreviarPonto & ":" & Mid(Atividade, 1, 1) & Mid(Atividade, InStr(Atividade, " ") + 1, 1)
            End Select

            'SIRENE INTERNA
            Select Case PontosAberto(intAnunciadorAtual, NumPonto).SireneInterna
                Case 0
                    Sirene = vetTextosIdioma(172)
                    fcAbreviarPonto = fcAbreviarPonto & ":" & Mid(Sirene, 1, 1)
                Case 1
                    Sirene = vetTextosIdioma(173)
                    fcAbreviarPonto = fcAbreviarPonto & ":" & Mid(Sirene, 1, 1)
                Case 2
                    Sirene = vetTextosIdioma(174)
                    ' Siren values 2 and 3 add the first and last characters, while values 0 and 1
                    ' add only the first.
                    fcAbreviarPonto = fcAbreviarPonto & ":" & Mid(Sirene, 1, 1) & Mid(Sirene, Sirene.Length, 1)
                Case 3
                    Sirene = vetTextosIdioma(175)
                    fcAbreviarPonto = fcAbreviarPonto & ":" & Mid(Sirene, 1, 1) & Mid(Sirene, Sirene.Length, 1)
            End Select

            ' The relay number treats the RCX flags as binary digits, so RCX4=1, RCX5=0, RCX6=1
            ' gives "R5". Because + binds tighter than &, the sum is computed before
            ' concatenation. ME3011e uses only two bits, giving a range of 0 to 3.
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e" Then
                fcAbreviarPonto = fcAbreviarPonto & vbCrLf & "R" & PontosAberto(intAnunciadorAtual, NumPonto).RCX4 + PontosAberto(intAnunciadorAtual, NumPonto).RCX5 * 2 + PontosAberto(intAnunciadorAtual, NumPonto).RCX6 * 4 & ":"
            Else
                fcAbreviarPonto = fcAbreviarPonto & vbCrLf & "R" & PontosAberto(intAnunciadorAtual, NumPonto).RCX4 + PontosAberto(intAnunciadorAtual, NumPonto).RCX5 * 2 & ":"
            End If

            ' The second line ends with the filter value and "m", for example "R5:10m".
            fcAbreviarPonto = fcAbreviarPonto & PontosAberto(intAnunciadorAtual, NumPonto).Filtro & "m"

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim SwEr2 As New System.IO.StreamWriter(g_DataFilesFolder & "\error.log", True, System.Text.Encoding.Unicode)
            SwEr2.WriteLine(Now & "  -  " & ex.ToString())
            SwEr2.Close()

        End Try

    End Function

    Private Function fcQuebraTexto(ByVal Texto As String) As String

        'Quebra um determinado texto a cada 40 caracteres

        Dim Rest As Integer = 0
        Dim inc As Integer = 0
        Dim TextoQuebrado As String = System.String.Empty
        Dim result As String = System.String.Empty

        Try

            Rest = 40
            inc = 0

            ' inc counts characters already emitted. The loop runs while more than 40 characters
            ' remain after that offset.
            While Texto.Length > 40 + inc 'Dividir texto quando for maior que o limite

                result = Mid(Texto, 1 + inc, 40) 'Resultado recebe primeiros 40 caracteres

                Rest = 40 'Recebe o limite máximo de caracteres na linha

                ' Scans the 40-character window backward for its last space and emits the text up
                ' to and including that space, followed by CRLF.
                Do 'Procura o último espaço na linha
                    If Mid(result, Rest, 1) = " " Then
                        TextoQuebrado = TextoQuebrado + Mid(result, 1, Rest) & vbCrLf 'Soma cada linha até o espaço
                        Exit Do
                    End If
                    Rest = Rest - 1
                Loop While Rest >= 1

                ' With no space in the window, Rest ends at 0, so the full 40 characters are
                ' hard-cut and inc advances by 40.
                If Rest = 0 Then
                    Rest = 40
                    TextoQuebrado = TextoQuebrado + Mid(result, 1, Rest) & vbCrLf
                End If

                inc = inc + Rest
            End While

            ' The remainder of 40 characters or fewer is appended with no trailing line break. For
            ' example, 50 characters with a space at position 30 yield a 30-character line and
            ' then a 20-character line.
            TextoQuebrado = TextoQuebrado + Mid(Texto, 1 + inc, 40)

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strNomeSoftware)
            Dim SwEr As New System.IO.StreamWriter(g_DataFilesFolder & "\error.log", True, System.Text.Encoding.Unicode)
            SwEr.WriteLine(Now & "  -  " & ex.ToString())
            SwEr.Close()

        End Try

        Return TextoQuebrado

    End Function

End Class
