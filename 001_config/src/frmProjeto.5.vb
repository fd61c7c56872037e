' Builds the point grid and paints the on-screen annunciator layout for the annunciator that is
' currently open. All methods read shared state: intAnunciadorAtual picks the entry in
' vetAnunciadoresAberto and the first index of PontosAberto. Point numbers run from 1 to
' QtdePontos and index the label array vetLabelsAnOrdem and the LED array vetPctLedsAnOrdem in the
' same way. The model string decides which fields are copied, how far tags and descriptions are
' cut, and whether a point's color shows as a label background or as an LED image. fcObterPontos
' fills and binds the grid and then has fcReconhecerCores turn color codes into language text,
' while the display methods switch the layout between the operational and configuration views.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Drawing.Printing

Imports Microsoft.Win32



Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

#Region "Variáveis de Escopo"

    'Label Tag

    'Picture Leds

#End Region

#Region "Obter Pontos"
    ''' <summary>
    ''' Rebuilds the grid's data from scratch, one row per point of the current annunciator, copied
    ''' from PontosAberto. Once all rows exist, the grid is bound to the table's default view and
    ''' the color codes are replaced with display text. Translation has to come after the rows are
    ''' filled because fcReconhecerCores walks the whole table, and the grid shows a view of that
    ''' same table, so it sees the translated values.
    ''' </summary>
    Public Sub fcObterPontos()
        Try

            Dim intPonto As Integer

            intPonto = 0

            ' The old dataset is emptied and then replaced by a new instance, so the grid binds to
            ' a table holding only this annunciator's points and no rows carry over from an
            ' annunciator opened before.
            Me.DsPonto1.Clear()
            Me.DsPonto1 = New dsPonto

            ' Point numbers start at 1, matching the second index of PontosAberto; when QtdePontos
            ' is 0 the loop body never runs and the grid is bound to an empty table.
            For intPonto = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                Dim dr(0) As dsPonto.PontoRow
                dr(0) = DsPonto1.Ponto.NewRow()
                dr(0).NomeProjeto = PontosAberto(intAnunciadorAtual, intPonto).NomeProjeto
                dr(0).IDAnunciador = PontosAberto(intAnunciadorAtual, intPonto).IDAnunciador
                dr(0).NumPonto = PontosAberto(intAnunciadorAtual, intPonto).NumPonto
                dr(0).ModoIsa = PontosAberto(intAnunciadorAtual, intPonto).ModoISA
                dr(0).Atividade = PontosAberto(intAnunciadorAtual, intPonto).Atividade
                dr(0).SireneInterna = PontosAberto(intAnunciadorAtual, intPonto).SireneInterna
                dr(0).Filtro = PontosAberto(intAnunciadorAtual, intPonto).Filtro
                dr(0).RCX4 = PontosAberto(intAnunciadorAtual, intPonto).RCX4
                dr(0).RCX5 = PontosAberto(intAnunciadorAtual, intPonto).RCX5
                ' RCX6 is left unset for the ME3011e model only; every other model gets it copied.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo <> "ME3011e" Then
                    dr(0).RCX6 = PontosAberto(intAnunciadorAtual, intPonto).RCX6
                End If
                dr(0).EntradaFisica = PontosAberto(intAnunciadorAtual, intPonto).EntradaFisica
                ' Prescaler, Ton and Toff are copied only for the plus and r variants of the c and
                ' d models; for any other model those columns keep the new row's default.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    dr(0).Prescaler = PontosAberto(intAnunciadorAtual, intPonto).Prescaler
                    dr(0).Ton = PontosAberto(intAnunciadorAtual, intPonto).Ton
                    dr(0).Toff = PontosAberto(intAnunciadorAtual, intPonto).Toff
                End If
                ' The nine E columns are filled only for ME3011cr and ME3011dr, a subset of the
                ' models in the branch above.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    dr(0).E1 = PontosAberto(intAnunciadorAtual, intPonto).E1
                    dr(0).E2 = PontosAberto(intAnunciadorAtual, intPonto).E2
                    dr(0).E3 = PontosAberto(intAnunciadorAtual, intPonto).E3
                    dr(0).E4 = PontosAberto(intAnunciadorAtual, intPonto).E4
                    dr(0).E5 = PontosAberto(intAnunciadorAtual, intPonto).E5
                    dr(0).E6 = PontosAberto(intAnunciadorAtual, intPonto).E6
                    dr(0).E7 = PontosAberto(intAnunciadorAtual, intPonto).E7
                    dr(0).E8 = PontosAberto(intAnunciadorAtual, intPonto).E8
                    dr(0).E9 = PontosAberto(intAnunciadorAtual, intPonto).E9
                End If
                ' The tag is cut to the line width constant of the model family, so a d-family
                ' point keeps at most QTDECARACTERLINHA_D characters, and Mid$ returns a shorter
                ' tag whole. A model that matches none of these branches leaves the Tag column
                ' unset.
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    dr(0).Tag = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, QTDECARACTERLINHA_B)
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Then
                    dr(0).Tag = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, QTDECARACTERLINHA_C)
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    dr(0).Tag = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, QTDECARACTERLINHA_D)
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                    dr(0).Tag = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, QTDECARACTERLINHA_E)
                End If
                dr(0).Descricao = PontosAberto(intAnunciadorAtual, intPonto).Descricao
                ' The color is stored as its numeric code in text form (for example 3 becomes
                ' "3"), which is the form fcReconhecerCores matches before swapping in a language
                ' string.
                dr(0).Cor = CStr(PontosAberto(intAnunciadorAtual, intPonto).Cor)
                DsPonto1.Ponto.AddPontoRow(dr(0))
            Next

            'Pega pontos
            Me.dgPontos.DataSource = DsPonto1.Ponto.DefaultView

            'Reconhece as cores
            fcReconhecerCores()

        Catch ex As Exception
            ' The exception is rethrown, so the caller must handle failures such as an index
            ' outside the point or annunciator arrays.
            Throw ex
        End Try
    End Sub
#End Region

#Region "Reconhecer Cores"
    ''' <summary>
    ''' Replaces each row's color code with its entry in the language text table: codes "0" to "4"
    ''' map to entries 118 to 122, so a row holding "2" ends up showing vetTextosIdioma(120). Any
    ''' other value is left as it is, so a second run changes nothing as long as the translated
    ''' texts differ from the digit codes.
    ''' </summary>
    Private Sub fcReconhecerCores()
        Try
            Dim intPonto As Integer

            ' Table rows are zero-based here, unlike the one-based point numbers used elsewhere in
            ' the file.
            For intPonto = 0 To Me.DsPonto1.Ponto.Count - 1
                If Me.DsPonto1.Ponto(intPonto).Cor = "0" Then
                    Me.DsPonto1.Ponto(intPonto).Cor = vetTextosIdioma(118)
                ElseIf Me.DsPonto1.Ponto(intPonto).Cor = "1" Then
                    Me.DsPonto1.Ponto(intPonto).Cor = vetTextosIdioma(119)
                ElseIf Me.DsPonto1.Ponto(intPonto).Cor = "2" Then
                    Me.DsPonto1.Ponto(intPonto).Cor = vetTextosIdioma(120)
                ElseIf Me.DsPonto1.Ponto(intPonto).Cor = "3" Then
                    Me.DsPonto1.Ponto(intPonto).Cor = vetTextosIdioma(121)
                ElseIf Me.DsPonto1.Ponto(intPonto).Cor = "4" Then
                    Me.DsPonto1.Ponto(intPonto).Cor = vetTextosIdioma(122)
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Exibir Tags"
    ''' <summary>
    ''' Refreshes only the label text of each point and leaves colors alone. With the ShowTag
    ''' setting on, the tag is cut to the model's line width constant. With it off, the description
    ''' is cut to a fixed length per model family: 30 for b, 26 for c, 60 for d and 20 for e.
    ''' </summary>
    Private Sub fcExibirTags()
        Try
            Dim intPonto As Integer

            ' vetLabelsAnOrdem is indexed by point number, so it needs an element for every number
            ' from 1 to QtdePontos.
            For intPonto = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    ' The setting is read again for every point and used directly as a condition,
                    ' relying on implicit conversion under Option Strict Off.
                    If xml.obterConfig("ShowTag") Then
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, QTDECARACTERLINHA_B)
                    Else
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Descricao, 1, 30)
                    End If
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Then
                    If xml.obterConfig("ShowTag") Then
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, QTDECARACTERLINHA_C)
                    Else
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Descricao, 1, 26)
                    End If
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    If xml.obterConfig("ShowTag") Then
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, QTDECARACTERLINHA_D)
                    Else
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Descricao, 1, 60)
                    End If
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                    If xml.obterConfig("ShowTag") Then
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, QTDECARACTERLINHA_E)
                    Else
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Descricao, 1, 20)
                    End If
                End If
            Next
            ' Refresh makes the form repaint once all labels have their new text.
            Me.Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Modo Operacional"
    ''' <summary>
    ''' Shows the operational view. Label text is chosen as in fcExibirTags, except that the e model
    ''' cuts descriptions to 30 characters instead of 20, and each point's color code is then drawn.
    ''' Models b and d show the color as the label background, while models c and e keep a grey
    ''' label and show the color as an LED image.
    ''' </summary>
    Public Sub fcExibirModoOperacional()
        Try

            Dim intPonto As Integer

            For intPonto = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                    If xml.obterConfig("ShowTag") Then
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, QTDECARACTERLINHA_B)
                    Else
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Descricao, 1, 30)
                    End If
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Then
                    If xml.obterConfig("ShowTag") Then
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, QTDECARACTERLINHA_C)
                    Else
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Descricao, 1, 26)
                    End If
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                    If xml.obterConfig("ShowTag") Then
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, QTDECARACTERLINHA_D)
                    Else
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Descricao, 1, 60)
                    End If
                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                    If xml.obterConfig("ShowTag") Then
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, QTDECARACTERLINHA_E)
                    Else
                        ' Width 30 here, while fcExibirTags uses 20 for the same model.
                        vetLabelsAnOrdem(intPonto).Text = Mid$(PontosAberto(intAnunciadorAtual, intPonto).Descricao, 1, 30)
                    End If
                End If

                ' The grey background is set first, so a c or e model label, or any point whose
                ' code is outside 0 to 4, ends up grey instead of keeping a color from an earlier
                ' view.
                vetLabelsAnOrdem(intPonto).BackColor = Color.FromArgb(235, 235, 235)

                ' Codes map as follows: 0 is yellow or LED image 5, 1 is cornflower blue or image
                ' 1, 2 is lime green or image 2, 3 is red or image 3, and 4 is white or image 4.
                ' Image 0 is kept for the configuration view. A code outside 0 to 4 leaves the LED
                ' image unchanged.
                Select Case PontosAberto(intAnunciadorAtual, intPonto).Cor
                    Case 0
                        If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                            vetLabelsAnOrdem(intPonto).BackColor = Color.Yellow
                        ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                            ' For c and e models only the LED changes; the label keeps the grey
                            ' set just before the Select.
                            vetPctLedsAnOrdem(intPonto).Image = imgLstLeds.Images(5)
                        End If
                    Case 1
                        If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                            vetLabelsAnOrdem(intPonto).BackColor = Color.CornflowerBlue
                        ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                            vetPctLedsAnOrdem(intPonto).Image = imgLstLeds.Images(1)
                        End If
                    Case 2
                        If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                            vetLabelsAnOrdem(intPonto).BackColor = Color.LimeGreen
                        ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                            vetPctLedsAnOrdem(intPonto).Image = imgLstLeds.Images(2)
                        End If
                    Case 3
                        If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                            vetLabelsAnOrdem(intPonto).BackColor = Color.Red
                        ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                            vetPctLedsAnOrdem(intPonto).Image = imgLstLeds.Images(3)
                        End If
                    Case 4
                        If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                            vetLabelsAnOrdem(intPonto).BackColor = Color.White
                        ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                            vetPctLedsAnOrdem(intPonto).Image = imgLstLeds.Images(4)
                        End If
                End Select
            Next
            Me.Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Atualizar Cor Pontos"
    ''' <summary>
    ''' Updates the LED image of a single point from its color code, using the same mapping as
    ''' fcExibirModoOperacional, for models that show color as an LED. It touches neither the label
    ''' nor any other point and has no error handling of its own. For codes outside 0 to 4 it leaves
    ''' the image as it was.
    ''' </summary>
    Private Sub fcAtualizarCorPonto3011c_e(ByVal NumPonto As Integer)
        Select Case PontosAberto(intAnunciadorAtual, NumPonto).Cor
            Case 0
                vetPctLedsAnOrdem(NumPonto).Image = imgLstLeds.Images(5)
            Case 1
                vetPctLedsAnOrdem(NumPonto).Image = imgLstLeds.Images(1)
            Case 2
                vetPctLedsAnOrdem(NumPonto).Image = imgLstLeds.Images(2)
            Case 3
                vetPctLedsAnOrdem(NumPonto).Image = imgLstLeds.Images(3)
            Case 4
                vetPctLedsAnOrdem(NumPonto).Image = imgLstLeds.Images(4)
        End Select
    End Sub
#End Region

#Region "Exibir Modo Configuração"
    ''' <summary>
    ''' Shows the configuration view: each label gets the text returned by fcAbreviarPonto for its
    ''' point number, and point colors are cleared. Models c and e get a grey label and LED image 0,
    ''' while every other model gets a white label and no LED change.
    ''' </summary>
    Private Sub fcExibirModoConfiguracao()
        Try
            Dim intPonto As Integer

            For intPonto = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos
                ' The label text comes entirely from fcAbreviarPonto, replacing any tag or
                ' description left by the operational view.
                vetLabelsAnOrdem(intPonto).Text = fcAbreviarPonto(intPonto)
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                    vetLabelsAnOrdem(intPonto).BackColor = Color.FromArgb(235, 235, 235)
                    vetPctLedsAnOrdem(intPonto).Image = imgLstLeds.Images(0)
                Else
                    vetLabelsAnOrdem(intPonto).BackColor = Color.White
                End If
            Next
            Me.Refresh()
        Catch ex As Exception
            ' Errors propagate to the caller, as in the other methods of this file.
            Throw ex
        End Try

    End Sub
#End Region

End Class
