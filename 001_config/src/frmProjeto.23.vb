Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports System.Xml

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

#Region "Imprimir etiquetas (XFDF)"
    ''' <summary>
    ''' ME3011b: one XFDF field per point of the grid, named after its cell, C(coluna)L(linha)
    ''' counted from 1. The keypad cells have no field.
    ''' </summary>
    Private Sub fcGeraXFDFME3011b()
        Try
            fcGravaXFDF(fcCamposGrade(QTDECARACTERLINHA_B, QTDELINHAS_B))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim sw As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            sw.WriteLine(Now & "  -  " & ex.ToString())
            sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' ME3011c, c+ and cr: as the b, one field per point, C(coluna)L(linha); each column is one
    ''' label strip of the panel.
    ''' </summary>
    Private Sub fcGeraXFDFME3011c()
        Try
            fcGravaXFDF(fcCamposGrade(QTDECARACTERLINHA_C, QTDELINHAS_C))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim sw As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            sw.WriteLine(Now & "  -  " & ex.ToString())
            sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' ME3011d, d+ and dr: one field per point, named after its module and its cell there,
    ''' M(modulo)C(coluna)L(linha) counted from 1.
    ''' </summary>
    Private Sub fcGeraXFDFME3011d()
        Dim lstCampos As New List(Of String())
        Dim vetModulo(,) As Integer
        Dim intModulo, intLinha, intColuna, intPosicao As Integer

        Try
            For intModulo = 0 To vetOrdemAn_d.Length - 1
                vetModulo = vetOrdemAn_d(intModulo)
                For intColuna = 0 To 2
                    For intLinha = 0 To vetModulo.GetUpperBound(0)
                        intPosicao = vetModulo(intLinha, intColuna)
                        If intPosicao > 4 Then
                            lstCampos.Add(New String() {"M" & intModulo + 1 & "C" & intColuna + 1 & "L" & intLinha + 1, _
                                fcTextoEtiqueta(vetLabelsAn(intPosicao).TabIndex, QTDECARACTERLINHA_D, QTDELINHAS_D)})
                        End If
                    Next
                Next
            Next

            fcGravaXFDF(lstCampos)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim sw As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            sw.WriteLine(Now & "  -  " & ex.ToString())
            sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' ME3011e: one field per point of the grid, C(coluna)L(linha); its keypad lies outside the
    ''' grid.
    ''' </summary>
    Private Sub fcGeraXFDFME3011e()
        Try
            fcGravaXFDF(fcCamposGrade(QTDECARACTERLINHA_E, QTDELINHAS_E))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim sw As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            sw.WriteLine(Now & "  -  " & ex.ToString())
            sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Name and text of the field of every point of a b, c or e grid (vetOrdemAn), column by
    ''' column. Positions 1 to 4 are the keypad's.
    ''' </summary>
    Private Function fcCamposGrade(ByVal intCaracteresLinha As Integer, ByVal intLinhas As Integer) As List(Of String())
        Dim lstCampos As New List(Of String())
        Dim intColuna, intLinha, intPosicao As Integer

        For intColuna = 0 To vetOrdemAn.GetUpperBound(0)
            For intLinha = 0 To vetOrdemAn.GetUpperBound(1)
                intPosicao = vetOrdemAn(intColuna, intLinha)
                If intPosicao > 4 Then
                    lstCampos.Add(New String() {"C" & intColuna + 1 & "L" & intLinha + 1, _
                        fcTextoEtiqueta(vetLabelsAn(intPosicao).TabIndex, intCaracteresLinha, intLinhas)})
                End If
            Next
        Next

        Return lstCampos
    End Function

    ''' <summary>
    ''' What the label of a point shows, as on the panel: the tag (one line) or, with ShowTag off,
    ''' the description (every line of the label). The blanks kept for alignment are dropped.
    ''' </summary>
    Private Function fcTextoEtiqueta(ByVal intPonto As Integer, ByVal intCaracteresLinha As Integer, ByVal intLinhas As Integer) As String
        If xml.obterConfig("ShowTag") Then
            Return Trim(Mid$(PontosAberto(intAnunciadorAtual, intPonto).Tag, 1, intCaracteresLinha))
        End If
        Return Trim(Mid$(PontosAberto(intAnunciadorAtual, intPonto).Descricao, 1, intCaracteresLinha * intLinhas))
    End Function

    ''' <summary>
    ''' Writes "(projeto) - (anunciador).xfdf" into the folder chosen in FBDSaveXFDF: an XFDF
    ''' document with one field per item of lstCampos (name, value), then shows t281.
    ''' </summary>
    Private Sub fcGravaXFDF(ByVal lstCampos As List(Of String()))
        Dim strArquivo As String = Path.Combine(FBDSaveXFDF.SelectedPath, _
            vetAnunciadoresAberto(intAnunciadorAtual).NomeProjeto & " - " & vetAnunciadoresAberto(intAnunciadorAtual).NomeAnunciador & ".xfdf")
        Dim xwsConfig As New XmlWriterSettings

        xwsConfig.Indent = True
        xwsConfig.Encoding = New UTF8Encoding(False)
        Using xw As XmlWriter = XmlWriter.Create(strArquivo, xwsConfig)
            xw.WriteStartDocument()
            xw.WriteStartElement("xfdf", "http://ns.adobe.com/xfdf/")
            xw.WriteAttributeString("xml", "space", Nothing, "preserve")
            xw.WriteStartElement("fields", "http://ns.adobe.com/xfdf/")
            For Each vetCampo As String() In lstCampos
                xw.WriteStartElement("field", "http://ns.adobe.com/xfdf/")
                xw.WriteAttributeString("name", vetCampo(0))
                xw.WriteElementString("value", "http://ns.adobe.com/xfdf/", vetCampo(1))
                xw.WriteEndElement()
            Next
            xw.WriteEndElement()
            xw.WriteEndElement()
            xw.WriteEndDocument()
        End Using

        MessageBox.Show(vetTextosIdioma(281), strNomeSoftware, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

#Region "Balões de ajuda"
    ''' <summary>
    ''' Help balloon of a control: TTipInfo gives it a balloon tooltip with this title and text, in
    ''' place of the one it had. An error is reported and logged, so a hover never ends the form.
    ''' </summary>
    Private Sub fcNovoBalloonToolTip(ByVal ctl As Control, ByVal titulo As String, ByVal texto As String)
        Try
            TTipInfo.CreateTooltip(ctl, True, titulo, texto, Nothing, Nothing, GardeVel.CustomTip.ToolTipIcon.balInfo)
        Catch ex As Exception
            ' A balloon that can't be shown is only logged: a message box on every hover would
            ' stand in the way of the click that follows it.
            Dim sw As StreamWriter = New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding())
            sw.WriteLine(Now & "  -  " & ex.ToString())
            sw.Close()
        End Try
    End Sub
#End Region

End Class
