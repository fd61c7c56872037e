' Builds the on-screen preview of the annunciator selected by intAnunciadorAtual in
' vetAnunciadoresAberto. It creates one clickable label per point plus four extras, and for some
' models an LED picture box beside each label. It then runs model-specific steps: a helper adds ID
' labels or decorative pictures, then the formation is created, scroll bars are calculated, the
' controls are laid out, and fcValidaAnunciador runs last. Labels and LEDs are stored in shared
' collections and in arrays indexed by point number. The layout arrays vetOrdemAn or vetOrdemAn_d
' are resized before the layout routines use them. Any exception is rethrown to the caller.
Option Explicit On
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports System.Drawing.Color
Imports System.Math
Imports System.Runtime.InteropServices.Marshal

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

#Region "Declarações"

#End Region

    ''' <summary>
    ''' The loop runs from 1 to QtdePontos + 4, so 20 points give 24 labels, named and tab-indexed
    ''' "1" through "24". vetLabelsAn and vetPctLedsAn are written at those same indices, so their
    ''' upper bound must reach QtdePontos + 4. The model string then picks one of four setups. A
    ''' model matching none of them gets labels but no layout before validation.
    ''' </summary>
    Public Sub fcCriaLabels()
        Try
            'Cria label de acordo c/ qtde pontos

            Dim intCont As Integer = 0
            ' One variable is reused each pass; every new label stays reachable through the panel,
            ' clPontos and vetLabelsAn.
            Dim objNewlbl As CustomLabelControl.CustomLabel

            btExportToXFDF.Enabled = True
            'Começa um elemento depois
            For intCont = 1 To vetAnunciadoresAberto(intAnunciadorAtual).QtdePontos + 4
                ' Every label starts with the same size, colour and position; the model-specific
                ' layout routine called after the loop moves and sizes them.
                objNewlbl = New CustomLabelControl.CustomLabel

                objNewlbl.TabIndex = intCont
                ' The label Tag starts as integer 0, while the LED Tag below holds the point
                ' number.
                objNewlbl.Tag = CInt(0)
                ' The label's Name is its point number as text, the same Name given to its LED, so
                ' a point's label and LED can be matched by Name.
                objNewlbl.Name = CStr(intCont)

                'Configurações gerais para ambos os modelos:
                objNewlbl.AutoSize = False
                objNewlbl.Font = New Drawing.Font("Lucida Console", 9, FontStyle.Regular)
                ' The TextOrientation setting is read once per label. It sets both the alignment
                ' and the matching radio button, so the dialog reflects the stored setting. Any
                ' other value keeps the label's default alignment and checks no radio button here.
                Select Case xml.obterConfig("TextOrientation")
                    Case "Left"
                        objNewlbl.TextAlign = ContentAlignment.MiddleLeft
                        rdBtOrientationLeft.Checked = True
                    Case "Center"
                        objNewlbl.TextAlign = ContentAlignment.MiddleCenter
                        rdBtOrientationCenter.Checked = True
                    Case "Right"
                        objNewlbl.TextAlign = ContentAlignment.MiddleRight
                        rdBtOrientationRight.Checked = True
                End Select

                objNewlbl.BackColor = White                'Cor inicial das labels semelhante à cor do anunciador, mudando posteriormente pras cores configuradas
                objNewlbl.ForeColor = Black                'Cor inicial da fonte, posteriormente deve ser alterado pela configuração
                ' This is a shared starting point; the layout step overwrites it for every label.
                objNewlbl.Location = New Point(13, 15)  ' Local inicial das labels, posteriormente alterado pela configuração do usuario


                'Configurações alternativas p/ cada modelo
                If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Then
                    ' LED models swap the white background for light grey. Each point gets a
                    ' picture box showing the first image of imgLstLeds, registered in the panel,
                    ' in clLeds and in vetPctLedsAn.
                    objNewlbl.BackColor = Color.FromArgb(235, 235, 235)
                    Dim objNewLed As New PictureBox
                    objNewLed.Tag = intCont
                    objNewLed.Name = CStr(intCont)
                    objNewLed.SizeMode = PictureBoxSizeMode.StretchImage
                    objNewLed.Location = New Point(13, 15)
                    objNewLed.Image = imgLstLeds.Images.Item(0)
                    pnBordaAnunciador.Controls.Add(objNewLed)
                    clLeds.Add(objNewLed)

                    ' vetPctLedsAn uses the same index as vetLabelsAn, so both arrays address the
                    ' same point at the same index.
                    vetPctLedsAn(intCont) = objNewLed

                ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                    ' The e model repeats the LED setup of the c-family models.
                    objNewlbl.BackColor = Color.FromArgb(235, 235, 235)
                    Dim objNewLed As New PictureBox
                    objNewLed.Tag = intCont
                    objNewLed.Name = CStr(intCont)
                    objNewLed.SizeMode = PictureBoxSizeMode.StretchImage
                    objNewLed.Location = New Point(13, 15)
                    objNewLed.Image = imgLstLeds.Images.Item(0)
                    pnBordaAnunciador.Controls.Add(objNewLed)
                    clLeds.Add(objNewLed)

                    vetPctLedsAn(intCont) = objNewLed
                End If

                ' The label is registered three ways: as a panel child so it is drawn, in
                ' clPontos, and in vetLabelsAn by point number.
                pnBordaAnunciador.Controls.Add(objNewlbl)
                clPontos.Add(objNewlbl)
                vetLabelsAn(intCont) = objNewlbl

                ' Every point label shares these two handlers; the clicked label arrives as
                ' sender.
                AddHandler objNewlbl.Click, AddressOf labelClick        'Evento Click
                AddHandler objNewlbl.MouseEnter, AddressOf labelMouseEnter      'Evento Enter

            Next

            'Configura anunciador de acordo c/ o modelo selecionado
            If vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011b" Then
                ' The grid is sized FormacaoH by FormacaoV through zero-based upper bounds, so H=4
                ' and V=2 give 8 cells.
                ReDim vetOrdemAn(vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH - 1, vetAnunciadoresAberto(intAnunciadorAtual).FormacaoV - 1)
                ' The tag text box limit follows the model's per-line character constant.
                txtBxTagPonto.MaxLength = QTDECARACTERLINHA_B
                With pnBordaAnunciador
                    .BackColor = Silver
                    .Curvature = 5
                End With

                ' The order matters: ID labels and keypad picture first, then formation, scroll
                ' bars, and finally positioning.
                fcOrganizaLabelsIDColLin_b()
                fcCriaFormacao_b()
                fcCalculaScrollBar()
                fcOrganizaAnunciador_b()

            ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011c+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011cr" Then
                ReDim vetOrdemAn(vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH - 1, vetAnunciadoresAberto(intAnunciadorAtual).FormacaoV - 1)
                txtBxTagPonto.MaxLength = QTDECARACTERLINHA_C
                With pnBordaAnunciador
                    .BackColor = Color.FromArgb(239, 239, 224)
                    .Curvature = 8
                End With

                fcOrganizaLabelsIDColLin_c()
                fcCriaFormacao_c()
                fcCalculaScrollBar()
                fcOrganizaAnunciador_c_e()

            ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011d+" Or vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011dr" Then
                ' For d models, Formacao is a "|"-separated list of point counts, one per module,
                ' so "7|3" gives two modules.
                Dim vetFormacao() As String = vetAnunciadoresAberto(intAnunciadorAtual).Formacao.Split("|")
                ReDim vetOrdemAn_d(vetFormacao.Length - 1)
                ReDim vetBordasAnunciador_d(vetFormacao.Length - 1)

                For intModulo As Integer = 0 To vetFormacao.Length - 1
                    ' This rounds up the module's count divided by 3. For 7, 7/3 = 2.33 floors to
                    ' 2, plus 1 gives 3 rows. For 6 the quotient is exact and stays 2. The text is
                    ' converted to a number implicitly, so a non-numeric entry throws.
                    Dim dblNumModulos As Double = vetFormacao(intModulo) / 3
                    If dblNumModulos <> Math.Floor(vetFormacao(intModulo) / 3) Then
                        dblNumModulos = Math.Floor(vetFormacao(intModulo) / 3) + 1
                    End If
                    ' Each module gets a rows × 3 integer grid; "7|3" yields a 3×3 grid and a 1×3
                    ' grid.
                    Dim vetOrdemCadaModulo(dblNumModulos - 1, 2) As Integer
                    ' vetOrdemAn_d is jagged, with one separately sized grid per module.
                    vetOrdemAn_d(intModulo) = vetOrdemCadaModulo

                    ' Each module border is 40 px larger than pnBordaAnunciador and offset 20 px
                    ' up and left, leaving a 20 px margin on every side. All of them start at the
                    ' same spot.
                    Dim objNewBorda As New CustomPanelControl.CustomPanel
                    With objNewBorda
                        .BackColor = Color.FromArgb(225, 225, 215)
                        .Curvature = 8
                        .Size = New Size(pnBordaAnunciador.Width + 40, pnBordaAnunciador.Height + 40)
                        .Location = New Point(pnBordaAnunciador.Location.X - 20, pnBordaAnunciador.Location.Y - 20)
                        .BorderStyle = BorderStyle.FixedSingle
                        .BorderColor = Color.FromArgb(220, 220, 200)
                        .BorderWidth = 2
                    End With

                    ' The borders go into pnEspacoAnunciador rather than pnBordaAnunciador,
                    ' because the latter is hidden a few lines below.
                    pnEspacoAnunciador.Controls.Add(objNewBorda)
                    vetBordasAnunciador_d(intModulo) = objNewBorda
                Next

                ' d models change formation through a button; the formation combo box is hidden.
                btChangeFormation.Visible = True
                cmbBxFormacao.Visible = False
                txtBxTagPonto.MaxLength = QTDECARACTERLINHA_D
                pnBordaAnunciador.Visible = False      'Borda é sub-dividida em módulos, cada módulo com sua própria borda


                fcOrganizaLabelsIDColLin_d()
                fcCriaFormacao_d()
                fcCalculaScrollBar()
                fcOrganizaAnunciador_d()

            ElseIf vetAnunciadoresAberto(intAnunciadorAtual).Modelo = "ME3011e" Then
                ' The e model uses the same H×V grid as the b and c models, but with its own
                ' border style.
                ReDim vetOrdemAn(vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH - 1, vetAnunciadoresAberto(intAnunciadorAtual).FormacaoV - 1)
                txtBxTagPonto.MaxLength = QTDECARACTERLINHA_E
                With pnBordaAnunciador
                    .BackColor = Color.FromArgb(225, 225, 215)
                    .Curvature = 8
                    .BorderStyle = BorderStyle.FixedSingle
                    .BorderColor = Color.FromArgb(220, 220, 200)
                    .BorderWidth = 2
                End With

                fcOrganizaLabelsIDColLin_e()
                fcCriaFormacao_e()
                fcCalculaScrollBar()
                fcOrganizaAnunciador_c_e()
            End If

            ' Validation runs only after the chosen layout has been applied.
            fcValidaAnunciador()

        Catch ex As Exception
            ' Errors from any step reach the caller unchanged in type.
            Throw ex

        End Try
    End Sub

    ' =======================================================================================================================
    'Organiza labels de ID's de cada coluna e cada linha (ME3011b)
    'Chamado por: fcCriaLabels
    ' =======================================================================================================================
    Private Sub fcOrganizaLabelsIDColLin_b()
        Dim intCont, intContLinhas As Integer

        Try
            ' There is one column ID per horizontal position, except that two fewer are made when
            ' FormacaoV is 2. So H=6, V=2 gives labels 1–4, and H=6, V=4 gives 1–6.
            For intCont = 1 To If(vetAnunciadoresAberto(intAnunciadorAtual).FormacaoV = 2, vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH - 2, vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH)
                Dim objNewLabelId As New Label()
                objNewLabelId.Text = intCont
                objNewLabelId.Font = New Drawing.Font("Arial", 7, FontStyle.Bold)
                objNewLabelId.ForeColor = Color.Black
                objNewLabelId.TextAlign = ContentAlignment.MiddleCenter
                ' Each ID label is 20×15 px. No position is set here; they are kept in clIdColunas
                ' for later layout.
                objNewLabelId.Size = New Size(New Point(20, 15))
                pnBordaAnunciador.Controls.Add(objNewLabelId)
                clIdColunas.Add(objNewLabelId)
            Next

            ' Row IDs mirror the column rule: there are FormacaoV of them, less 2 when FormacaoH
            ' is 2.
            For intContLinhas = 1 To If(vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH = 2, vetAnunciadoresAberto(intAnunciadorAtual).FormacaoV - 2, vetAnunciadoresAberto(intAnunciadorAtual).FormacaoV)
                Dim objNewLabelId As New Label()
                objNewLabelId.Text = intContLinhas
                objNewLabelId.Font = New Drawing.Font("Arial", 7, FontStyle.Bold)
                objNewLabelId.ForeColor = Color.Black
                objNewLabelId.TextAlign = ContentAlignment.MiddleCenter
                objNewLabelId.Size = New Size(New Point(20, 15))
                pnBordaAnunciador.Controls.Add(objNewLabelId)
                clIdLinhas.Add(objNewLabelId)
            Next

            ' ===============================================================================================
            'Configurações do pictureBox imgLstTeclado3011B
            ' ===============================================================================================
            pctModulo.BorderStyle = BorderStyle.Fixed3D
            ' pctModulo is one shared picture box that every model's helper reconfigures. Here it
            ' gets the first image of the b keypad list.
            pctModulo.Image = imgLstTeclado3011B.Images.Item(0)
            pctModulo.Name = "pctbxmodulo"
            pctModulo.SizeMode = PictureBoxSizeMode.StretchImage
            ' The keypad picture becomes a child of the annunciator panel so it is drawn inside
            ' the border.
            pnBordaAnunciador.Controls.Add(pctModulo)

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    ' =======================================================================================================================
    'Organiza etiquetas diferentes do ME3011
    'Chamado por: fcCriaLabels
    ' =======================================================================================================================
    Private Sub fcOrganizaLabelsIDColLin_c()
        Dim intCont, x As Integer

        Try
            intCont = 0
            x = 0

            ' The number of label-entry pictures equals FormacaoH.
            x = vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH


            'Cria entrada das etiquetas
            For intCont = 1 To x   'numero de telas
                Dim objNewEntrada As New PictureBox
                objNewEntrada.BorderStyle = BorderStyle.None
                objNewEntrada.Image = imgLstEntradaEtiqueta.Images.Item(0)
                ' Names carry the index, giving pctBxEntradaEtiqueta1, pctBxEntradaEtiqueta2 and
                ' so on, and the pictures are kept in clEntradaEtiqueta for later positioning.
                objNewEntrada.Name = "pctBxEntradaEtiqueta" & CStr(intCont)
                objNewEntrada.SizeMode = PictureBoxSizeMode.StretchImage
                pnBordaAnunciador.Controls.Add(objNewEntrada)
                clEntradaEtiqueta.Add(objNewEntrada)
            Next

            ' ===============================================================================================
            'Configurações do pictureBox imgLstTeclado3011C
            ' ===============================================================================================
            pctModulo.BorderStyle = BorderStyle.None
            ' Uses the same shared keypad picture box, with the first image of the c keypad list.
            pctModulo.Image = imgLstTeclado3011C.Images.Item(0)
            pctModulo.Name = "pctbxmodulo"
            pctModulo.SizeMode = PictureBoxSizeMode.StretchImage
            pnBordaAnunciador.Controls.Add(pctModulo)

            ' ===================================================================================================
            'Configurações do pictureBox LogoSelbevio
            ' ===================================================================================================
            pctBxLogoSelbevio.BorderStyle = BorderStyle.None
            ' The logo picture box shows the first image of its list and is placed on the
            ' annunciator panel.
            pctBxLogoSelbevio.Image = imgLstLogoSelbevio.Images.Item(0)
            pctBxLogoSelbevio.Name = "pctBxLogoSelbevio"
            pctBxLogoSelbevio.SizeMode = PictureBoxSizeMode.StretchImage
            pnBordaAnunciador.Controls.Add(pctBxLogoSelbevio)

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    Private Sub fcOrganizaLabelsIDColLin_d()
        Try
            ' ===============================================================================================
            'Configurações do pictureBox imgLstTeclado3011D
            ' ===============================================================================================
            pctModulo.BorderStyle = BorderStyle.None
            ' Only the keypad picture is configured, and it is not added to pnBordaAnunciador
            ' here, since that panel is hidden for d models.
            pctModulo.Image = imgLstTeclado3011D.Images.Item(0)
            pctModulo.Name = "pctbxmodulo"
            pctModulo.SizeMode = PictureBoxSizeMode.StretchImage

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


    ' =======================================================================================================================
    'Organiza etiquetas diferentes do ME3011
    'Chamado por: fcCriaLabels
    ' =======================================================================================================================
    Private Sub fcOrganizaLabelsIDColLin_e()
        Try
            Dim intCont As Integer = 0
            Dim x As Integer = 0

            x = vetAnunciadoresAberto(intAnunciadorAtual).FormacaoH

            ' ===============================================================================================
            'Configurações do pictureBox imgLstTeclado3011E
            ' ===============================================================================================
            pctModulo.BorderStyle = BorderStyle.None
            ' The e model sets up the keypad and logo pictures but adds neither to
            ' pnBordaAnunciador in this routine, unlike the c model.
            pctModulo.Image = imgLstTeclado3011E.Images.Item(0)
            pctModulo.Name = "pctbxmodulo"
            pctModulo.SizeMode = PictureBoxSizeMode.StretchImage


            ' ===================================================================================================
            'Configurações do pictureBox LogoSelbevio
            ' ===================================================================================================

            pctBxLogoSelbevio.BorderStyle = BorderStyle.None
            pctBxLogoSelbevio.Image = imgLstLogoSelbevio.Images.Item(0)
            pctBxLogoSelbevio.Name = "pctBxLogoSelbevio"
            pctBxLogoSelbevio.SizeMode = PictureBoxSizeMode.StretchImage

        Catch ex As Exception
            Throw ex

        End Try
    End Sub


End Class
