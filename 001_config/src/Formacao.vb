''' <summary>
''' Formation texts shared by frmProjeto (device read, formation list) and frmPrincipal (save).
''' The database keeps the grid text "Nv x Nh" for the b, c and e panels. On screen the c family
''' and ME3011e are named by their point count, "28 points" (text 110): their row count is always
''' 8 (frmProjeto.9.vb:62-95), so the count alone tells the formation. b keeps the grid text.
''' </summary>
Module modFormacao

    'Converte "8v x 4h" em "28 pontos" (c, c+, cr, e); outros modelos e textos já convertidos voltam iguais
    Public Function GetFriendlyFormation(ByVal modelo As String, ByVal formacao As String) As String
        If (modelo = "ME3011c" Or modelo = "ME3011c+" Or modelo = "ME3011cr" Or modelo = "ME3011e") And InStr(formacao, "v x ") > 0 Then
            ' The c family loses the 4 keypad positions, ME3011e keeps every position (9.vb:123-130).
            Return CStr(Val(formacao) * fcObterColunas(formacao) - IIf(modelo = "ME3011e", 0, 4)) & " " & vetTextosIdioma(110)
        End If
        Return formacao
    End Function

    'Converte "28 pontos" de volta em "8v x 4h"; o inverso de GetFriendlyFormation
    Public Function GetFormationFromString(ByVal modelo As String, ByVal formacao As String) As String
        If (modelo = "ME3011c" Or modelo = "ME3011c+" Or modelo = "ME3011cr" Or modelo = "ME3011e") And InStr(formacao, "v x ") = 0 Then
            Return "8v x " & CStr((Val(formacao) + IIf(modelo = "ME3011e", 0, 4)) / 8) & "h"
        End If
        Return formacao
    End Function

    'Colunas (h) de um texto "Nv x Nh"
    Public Function fcObterColunas(ByVal formacao As String) As Integer
        Return Val(Mid(formacao, InStr(formacao, "x") + 1))
    End Function

End Module
