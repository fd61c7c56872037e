Imports System.IO
Imports System.Text

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Highest device position of a panel: fcObterDadosAnunciador reads positions 5 to 256 in four
    ''' blocks of 64, and positions 1 to 4 belong to the keypad. The point arrays are sized once for
    ''' it, so switching panels needs no ReDim.
    ''' </summary>
    Private Const QTDEMAXPOSICOES As Integer = 256
    'Espaço entre duas células do painel
    Private Const ESPACOCELULA As Integer = 4

#Region "Construtor"
    Public Sub New()
        MyBase.New()

        'Requerido pelo Windows Form Designer
        InitializeComponent()

        'Elementos montados por fcCriaLabels a cada painel aberto
        clPontos = New Collection
        clLeds = New Collection
        clIdColunas = New Collection
        clIdLinhas = New Collection
        clEntradaEtiqueta = New Collection
        pctModulo = New PictureBox

        ReDim vetLabelsAn(QTDEMAXPOSICOES)
        ReDim vetLabelsAnOrdem(QTDEMAXPOSICOES)
        ReDim vetPctLedsAn(QTDEMAXPOSICOES)
        ReDim vetPctLedsAnOrdem(QTDEMAXPOSICOES)

        TTipInfo = New GardeVel.CustomTip
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region "Formação do painel"
    ''' <summary>
    ''' Size of one cell of the panel (the label, plus its LED on the c family and e) and the margin
    ''' before the first cell. A label holds QTDELINHAS lines of QTDECARACTERLINHA characters of
    ''' Lucida Console 9, about 7 x 12 pixels each.
    ''' </summary>
    Private Sub fcMedidasCelula(ByRef intLargura As Integer, ByRef intAltura As Integer, ByRef intMargemX As Integer, ByRef intMargemY As Integer)
        Select Case vetAnunciadoresAberto(intAnunciadorAtual).Modelo
            Case "ME3011b"
                intLargura = QTDECARACTERLINHA_B * 7 + 6
                intAltura = QTDELINHAS_B * 12 + 6
                'Espaço dos números de coluna e de linha
                intMargemX = 24
                intMargemY = 19
            Case "ME3011c", "ME3011c+", "ME3011cr"
                intLargura = 14 + QTDECARACTERLINHA_C * 7 + 6
                intAltura = QTDELINHAS_C * 12 + 6
                'Espaço das entradas de etiqueta
                intMargemX = 8
                intMargemY = 24
            Case "ME3011e"
                intLargura = 14 + QTDECARACTERLINHA_E * 7 + 6
                intAltura = QTDELINHAS_E * 12 + 6
                intMargemX = 8
                intMargemY = 8
            Case Else
                intLargura = QTDECARACTERLINHA_D * 7 + 6
                intAltura = QTDELINHAS_D * 12 + 6
                intMargemX = 8
                intMargemY = 8
        End Select
    End Sub

    ''' <summary>
    ''' Device position of each cell (column, row) of a b, c or e grid; positions 1 to 4 are the
    ''' keypad's. The b case keeps its keys in strips of two columns, row by row, alternating the
    ''' odd and the even column, so its keypad is the 2 x 2 block at the top left. The c family
    ''' keeps them down each column (keypad: top of the first column); ME3011e likewise from
    ''' position 5, its keypad lies outside the grid.
    ''' </summary>
    Private Function fcMontaOrdem(ByVal strModelo As String, ByVal intColunas As Integer, ByVal intLinhas As Integer) As Integer(,)
        Dim vetOrdem(intColunas - 1, intLinhas - 1) As Integer
        Dim intColuna, intLinha As Integer

        For intColuna = 0 To intColunas - 1
            For intLinha = 0 To intLinhas - 1
                If strModelo = "ME3011b" Then
                    vetOrdem(intColuna, intLinha) = (intColuna \ 2) * 2 * intLinhas + intLinha * 2 + (intColuna Mod 2) + 1
                ElseIf strModelo = "ME3011e" Then
                    vetOrdem(intColuna, intLinha) = intColuna * intLinhas + intLinha + 5
                Else
                    vetOrdem(intColuna, intLinha) = intColuna * intLinhas + intLinha + 1
                End If
            Next
        Next

        Return vetOrdem
    End Function

    ''' <summary>
    ''' Reading order of the points of a grid: column by column, every column from its top row,
    ''' leaving out the keypad positions. Item n is the device position of point n.
    ''' </summary>
    Private Function fcOrdemLeitura(ByVal vetOrdem(,) As Integer, ByVal intQtdePontos As Integer) As Integer()
        Dim vetPosicao(intQtdePontos) As Integer
        Dim intColuna, intLinha As Integer
        Dim intPonto As Integer = 0

        For intColuna = 0 To vetOrdem.GetUpperBound(0)
            For intLinha = 0 To vetOrdem.GetUpperBound(1)
                If vetOrdem(intColuna, intLinha) > 4 Then
                    intPonto = intPonto + 1
                    vetPosicao(intPonto) = vetOrdem(intColuna, intLinha)
                End If
            Next
        Next

        Return vetPosicao
    End Function

    ''' <summary>
    ''' b, c and e: fills vetOrdemAn and sizes pnBordaAnunciador for FormacaoH x FormacaoV cells, with
    ''' intRodape pixels below the grid. The d models hide the panel, so it is shown again here.
    ''' </summary>
    Private Sub fcDimensionaPainel(ByVal intRodape As Integer)
        Dim intLargura, intAltura, intMargemX, intMargemY As Integer

        fcMedidasCelula(intLargura, intAltura, intMargemX, intMargemY)
        With vetAnunciadoresAberto(intAnunciadorAtual)
            vetOrdemAn = fcMontaOrdem(.Modelo, .FormacaoH, .FormacaoV)
            pnBordaAnunciador.Size = New Size(intMargemX + .FormacaoH * (intLargura + ESPACOCELULA) + 4, intMargemY + .FormacaoV * (intAltura + ESPACOCELULA) + 4 + intRodape)
        End With
        pnBordaAnunciador.Visible = True
    End Sub

    Private Sub fcCriaFormacao_b()
        Try
            fcDimensionaPainel(0)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub fcCriaFormacao_c()
        Try
            'Rodapé com a logo
            fcDimensionaPainel(30)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub fcCriaFormacao_e()
        Try
            'Rodapé com o teclado e a logo, que fcOrganizaLabelsIDColLin_e não põe no painel
            fcDimensionaPainel(38)
            pnBordaAnunciador.Controls.Add(pctModulo)
            pnBordaAnunciador.Controls.Add(pctBxLogoSelbevio)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' d models: numbers the cells of every module (three per row, row by row) with the device
    ''' positions from 5 on, module after module, and sizes each module's border. The keypad goes in
    ''' the first module after its last point; a first module with a full last row gets one more row
    ''' for it.
    ''' </summary>
    Private Sub fcCriaFormacao_d()
        Dim intLargura, intAltura, intMargemX, intMargemY As Integer
        Dim intModulo, intLinha, intColuna, intLinhas As Integer
        Dim intPosicao As Integer = 5
        Dim vetModulo(,) As Integer
        Dim vetFormacao() As String

        Try
            fcMedidasCelula(intLargura, intAltura, intMargemX, intMargemY)
            vetFormacao = vetAnunciadoresAberto(intAnunciadorAtual).Formacao.Split("|")

            For intModulo = 0 To vetFormacao.Length - 1
                vetModulo = vetOrdemAn_d(intModulo)
                For intLinha = 0 To vetModulo.GetUpperBound(0)
                    For intColuna = 0 To 2
                        If intLinha * 3 + intColuna < CInt(vetFormacao(intModulo)) Then
                            vetModulo(intLinha, intColuna) = intPosicao
                            intPosicao = intPosicao + 1
                        End If
                    Next
                Next

                intLinhas = vetModulo.GetUpperBound(0) + 1
                If intModulo = 0 And CInt(vetFormacao(0)) Mod 3 = 0 Then intLinhas = intLinhas + 1
                vetBordasAnunciador_d(intModulo).Size = New Size(2 * intMargemX + 3 * (intLargura + ESPACOCELULA) - ESPACOCELULA, 2 * intMargemY + intLinhas * (intAltura + ESPACOCELULA) - ESPACOCELULA)
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Puts every label of vetOrdemAn on its cell, with its LED at the left on the c family and e.
    ''' </summary>
    Private Sub fcPosicionaCelulas(ByVal boolLed As Boolean)
        Dim intLargura, intAltura, intMargemX, intMargemY As Integer
        Dim intColuna, intLinha, intPosicao, intX, intY As Integer

        fcMedidasCelula(intLargura, intAltura, intMargemX, intMargemY)
        For intColuna = 0 To vetOrdemAn.GetUpperBound(0)
            For intLinha = 0 To vetOrdemAn.GetUpperBound(1)
                intPosicao = vetOrdemAn(intColuna, intLinha)
                intX = intMargemX + intColuna * (intLargura + ESPACOCELULA)
                intY = intMargemY + intLinha * (intAltura + ESPACOCELULA)
                If boolLed Then
                    vetPctLedsAn(intPosicao).Location = New Point(intX, intY + (intAltura - 12) \ 2)
                    vetPctLedsAn(intPosicao).Size = New Size(12, 12)
                    vetLabelsAn(intPosicao).Location = New Point(intX + 14, intY)
                    vetLabelsAn(intPosicao).Size = New Size(intLargura - 14, intAltura)
                Else
                    vetLabelsAn(intPosicao).Location = New Point(intX, intY)
                    vetLabelsAn(intPosicao).Size = New Size(intLargura, intAltura)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fills vetLabelsAnOrdem (and vetPctLedsAnOrdem) by point number from the device positions and
    ''' writes the point number into each label's TabIndex. Labels 1 to 4 stand for the keypad: they
    ''' get no point and are hidden.
    ''' </summary>
    Private Sub fcOrdenaPontos(ByVal vetPosicao() As Integer, ByVal boolLed As Boolean)
        Dim intPonto As Integer

        For intPonto = 1 To vetPosicao.Length - 1
            vetLabelsAnOrdem(intPonto) = vetLabelsAn(vetPosicao(intPonto))
            vetLabelsAnOrdem(intPonto).TabIndex = intPonto
            If boolLed Then vetPctLedsAnOrdem(intPonto) = vetPctLedsAn(vetPosicao(intPonto))
        Next

        For intPonto = 1 To 4
            vetLabelsAn(intPonto).TabIndex = 0
            vetLabelsAn(intPonto).Visible = False
            If boolLed Then vetPctLedsAn(intPonto).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' ME3011b: labels on the grid, keypad over the 2 x 2 block at the top left, column numbers
    ''' above and row numbers at the left. Where the keypad fills whole columns (2 rows) or whole
    ''' rows (2 columns) the numbering starts after it, as fcOrganizaLabelsIDColLin_b counts.
    ''' </summary>
    Private Sub fcOrganizaAnunciador_b()
        Dim intLargura, intAltura, intMargemX, intMargemY As Integer
        Dim intCont, intPrimeira As Integer

        Try
            fcMedidasCelula(intLargura, intAltura, intMargemX, intMargemY)
            fcPosicionaCelulas(False)

            pctModulo.Location = New Point(intMargemX, intMargemY)
            pctModulo.Size = New Size(2 * intLargura + ESPACOCELULA, 2 * intAltura + ESPACOCELULA)

            intPrimeira = IIf(vetAnunciadoresAberto(intAnunciadorAtual).FormacaoV = 2, 2, 0)
            For intCont = 1 To clIdColunas.Count
                clIdColunas(intCont).Location = New Point(intMargemX + (intPrimeira + intCont - 1) * (intLargura + ESPACOCELULA) + (intLargura - 20) \ 2, 2)
            Next
            intPrimeira = IIf(vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH = 2, 2, 0)
            For intCont = 1 To clIdLinhas.Count
                clIdLinhas(intCont).Location = New Point(2, intMargemY + (intPrimeira + intCont - 1) * (intAltura + ESPACOCELULA) + (intAltura - 15) \ 2)
            Next

            fcOrdenaPontos(fcOrdemLeitura(vetOrdemAn, vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos), False)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' c family and ME3011e: labels with their LEDs on the grid. The c keypad covers the top four
    ''' cells of the first column, a label entry sits above every column and the logo under the last
    ''' one; the e keypad and logo fill the row under the grid.
    ''' </summary>
    Private Sub fcOrganizaAnunciador_c_e()
        Dim intLargura, intAltura, intMargemX, intMargemY As Integer
        Dim intCont, intLarguraGrade, intRodape As Integer

        Try
            fcMedidasCelula(intLargura, intAltura, intMargemX, intMargemY)
            fcPosicionaCelulas(True)

            intLarguraGrade = vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH * (intLargura + ESPACOCELULA) - ESPACOCELULA
            intRodape = intMargemY + vetAnunciadoresAberto(intAnunciadorAtual).FormacaoV * (intAltura + ESPACOCELULA)
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                pctModulo.Location = New Point(intMargemX, intRodape)
                pctModulo.Size = New Size(intLarguraGrade - 30, 30)
            Else
                pctModulo.Location = New Point(intMargemX, intMargemY)
                pctModulo.Size = New Size(intLargura, 4 * intAltura + 3 * ESPACOCELULA)
                For intCont = 1 To clEntradaEtiqueta.Count
                    clEntradaEtiqueta(intCont).Location = New Point(intMargemX + (intCont - 1) * (intLargura + ESPACOCELULA), 6)
                    clEntradaEtiqueta(intCont).Size = New Size(intLargura, 12)
                Next
            End If
            pctBxLogoSelbevio.Location = New Point(intMargemX + intLarguraGrade - 26, intRodape)
            pctBxLogoSelbevio.Size = New Size(26, 26)

            fcOrdenaPontos(fcOrdemLeitura(vetOrdemAn, vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos), True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' d models: moves every label into its module's border, at its cell of vetOrdemAn_d, and the
    ''' keypad into the first module after its last point. The points follow the device positions.
    ''' </summary>
    Private Sub fcOrganizaAnunciador_d()
        Dim intLargura, intAltura, intMargemX, intMargemY As Integer
        Dim intModulo, intLinha, intColuna, intPosicao, intPontosModulo As Integer
        Dim vetModulo(,) As Integer
        Dim vetPosicao(vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos) As Integer

        Try
            fcMedidasCelula(intLargura, intAltura, intMargemX, intMargemY)

            'Os rótulos do teclado saem do painel escondido, que fcApagarAnunciadorAtual não limpa nos modelos d
            For intPosicao = 1 To 4
                pnBordaAnunciador.Controls.Remove(vetLabelsAn(intPosicao))
            Next
            For intModulo = 0 To vetBordasAnunciador_d.Length - 1
                vetModulo = vetOrdemAn_d(intModulo)
                For intLinha = 0 To vetModulo.GetUpperBound(0)
                    For intColuna = 0 To 2
                        intPosicao = vetModulo(intLinha, intColuna)
                        If intPosicao > 0 Then
                            vetBordasAnunciador_d(intModulo).Controls.Add(vetLabelsAn(intPosicao))
                            vetLabelsAn(intPosicao).Location = New Point(intMargemX + intColuna * (intLargura + ESPACOCELULA), intMargemY + intLinha * (intAltura + ESPACOCELULA))
                            vetLabelsAn(intPosicao).Size = New Size(intLargura, intAltura)
                            vetPosicao(intPosicao - 4) = intPosicao
                        End If
                    Next
                Next
            Next

            intPontosModulo = CInt(vetAnunciadoresAberto(intAnunciadorAtual).Formacao.Split("|")(0))
            intLinha = intPontosModulo \ 3
            intColuna = intPontosModulo Mod 3
            vetBordasAnunciador_d(0).Controls.Add(pctModulo)
            pctModulo.Location = New Point(intMargemX + intColuna * (intLargura + ESPACOCELULA), intMargemY + intLinha * (intAltura + ESPACOCELULA))
            pctModulo.Size = New Size((3 - intColuna) * (intLargura + ESPACOCELULA) - ESPACOCELULA, intAltura)

            fcOrdenaPontos(vetPosicao, False)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Device position of each point of the b panel read from the device (fcObterDadosAnunciador),
    ''' in the reading order of the screen, and room in PontosTemp for its points. b is the model
    ''' byte read with "f"; the column count it encodes is already in an.FormacaoH.
    ''' </summary>
    Private Function fcOrganizaPontos_b(ByVal b As Byte, ByVal an As Anunciador) As Integer()
        Try
            ReDim PontosTemp(an.QtdePontos)
            Return fcOrdemLeitura(fcMontaOrdem("ME3011b", an.FormacaoH, an.FormacaoV), an.QtdePontos)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' As fcOrganizaPontos_b for the c family, d and e. Their points follow the device positions
    ''' from 5 on, so point n is at position n + 4.
    ''' </summary>
    Private Function fcOrganizaPontos_c_d_e(ByVal an As Anunciador) As Integer()
        Dim vetPosicao(an.QtdePontos) As Integer
        Dim intPonto As Integer

        Try
            ReDim PontosTemp(an.QtdePontos)
            If an.Modelo = "ME3011d" Or an.Modelo = "ME3011d+" Or an.Modelo = "ME3011dr" Then
                For intPonto = 1 To an.QtdePontos
                    vetPosicao(intPonto) = intPonto + 4
                Next
                Return vetPosicao
            End If
            Return fcOrdemLeitura(fcMontaOrdem(an.Modelo, an.FormacaoH, an.FormacaoV), an.QtdePontos)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

End Class
