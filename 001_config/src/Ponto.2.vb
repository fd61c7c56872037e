Partial Public Class Ponto

    ''' <summary>
    ''' LED colour codes kept in Cor, in the order of the colour list of frmProjeto (cmbBxCorPonto),
    ''' whose index is the code. Latao, the ME3011b default, has code 3, as its caller notes.
    ''' </summary>
    Public Enum corLed
        Amarelo = 0
        Azul = 1
        Verde = 2
        Vermelho = 3
        Branco = 4
        Latao = 3
    End Enum

End Class
