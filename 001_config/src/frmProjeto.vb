' Declares the fields of a Windows Forms form class whose other members live in further partial
' files of the same class. The fields are of four kinds: per-variant line limits, flags for
' loading and point editing, collections and control arrays for the points and LEDs shown on the
' Anunciador, and the controls the designer creates. The controls include tab pages (tbPgGeral,
' tbPgComunicacao, tbPgAlimentacao, tbPgPonto), a point grid, scroll bars and option check boxes.
' None of these fields are assigned here, so each holds its type's default until other parts of
' the class set it.
Imports System.Resources
Imports System.Drawing.Text
Imports System.ComponentModel
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports DME111027.NET
Imports Microsoft.Win32

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

#Region "Atributos Globais"
    ''' <summary>
    ''' Variants B and E both allow 10 characters per line, so the per-line constant alone cannot
    ''' tell them apart; only their line counts differ, 3 against 2.
    ''' </summary>
    Private Const QTDECARACTERLINHA_B As Integer = 10 'Teclado 3011B
    Private Const QTDECARACTERLINHA_C As Integer = 13 'Teclado 3011C
    Private Const QTDECARACTERLINHA_D As Integer = 15 'Teclado 3011D
    Private Const QTDECARACTERLINHA_E As Integer = 10 'Teclado E
    ''' <summary>
    ''' Line counts pair with the per-line constants above by suffix letter; for example, D allows
    ''' 15 characters on each of 4 lines.
    ''' </summary>
    Private Const QTDELINHAS_B As Integer = 3 'Teclado 3011B
    Private Const QTDELINHAS_C As Integer = 2 'Teclado 3011C
    Private Const QTDELINHAS_D As Integer = 4 'Teclado 3011D
    Private Const QTDELINHAS_E As Integer = 2 'Teclado 3011E

    Private TTipInfo As GardeVel.CustomTip

    'Variaveis de controle
    Public carregadoForm As Boolean
    ''' <summary>
    ''' Both flags are Public, so code outside the form can read or change them, and both start as
    ''' False.
    ''' </summary>
    Public boolPrimeiraLeitura As Boolean
    Private boolEdicaoPontos As Boolean
    ''' <summary>
    ''' Starts at 0 until other code assigns a point number.
    ''' </summary>
    Private intUltimoPonto As Integer

    'Elementos graficos
    Private pctModulo As PictureBox
    Private pctLogoSelbevio As PictureBox

    ''' <summary>
    ''' These collection fields start as Nothing and must be created before items are added to them.
    ''' </summary>
    Private clPontos As Collection 'Coleção de pontos do anunciador
    Private clLeds As Collection
    Private clIdColunas As Collection
    Private clIdLinhas As Collection
    Private clEntradaEtiqueta As Collection

    ''' <summary>
    ''' Arrays declared with empty bounds are Nothing until ReDim or an assignment gives them a
    ''' size, so they must be sized before any indexing.
    ''' </summary>
    Private vetLabelsAn() As CustomLabelControl.CustomLabel
    Private vetLabelsAnOrdem() As CustomLabelControl.CustomLabel
    Private vetPctLedsAn() As PictureBox
    Private vetPctLedsAnOrdem() As PictureBox
    ''' <summary>
    ''' Two-dimensional, unlike its one-dimensional vetOrdemAn_d counterpart, which holds Object
    ''' elements.
    ''' </summary>
    Private vetOrdemAn(,) As Integer
    Private vetOrdemAn_d() As Object
    ''' <summary>
    ''' The Anunciador and Ponto holders are Nothing after construction until other code assigns
    ''' them.
    ''' </summary>
    Private AnunciadorTemp As Anunciador
    Private AnunciadorTemp2 As Anunciador
    Private PontosTemp() As Ponto
    Private PontoTemp As Ponto

    Private boolSelectedItem As Boolean

    Private vetBordasAnunciador_d() As CustomPanelControl.CustomPanel

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events, and assigning a
    ''' different instance to one of these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents pnEspacoAnunciador As System.Windows.Forms.Panel
    Friend WithEvents scrBrMoveH As System.Windows.Forms.HScrollBar
    Friend WithEvents scrBrMoveV As System.Windows.Forms.VScrollBar
    Friend WithEvents tbCtrlPainelControle As System.Windows.Forms.TabControl
    Friend WithEvents tbPgConfiguracao As System.Windows.Forms.TabPage
    Friend WithEvents imgLstIcoTab As System.Windows.Forms.ImageList
    Friend WithEvents lblNomeAnunciadorGrid As System.Windows.Forms.Label
    Friend WithEvents lblRespFormacao As System.Windows.Forms.Label
    Friend WithEvents lblFormacao As System.Windows.Forms.Label
    Friend WithEvents lblRespQtdePontos As System.Windows.Forms.Label
    Friend WithEvents lblQtdePontos As System.Windows.Forms.Label
    Friend WithEvents lblNomeAnunciador As System.Windows.Forms.Label
    Friend WithEvents lblRespNomeProjeto As System.Windows.Forms.Label
    Friend WithEvents lblNomeProjeto As System.Windows.Forms.Label
    Friend WithEvents btAplicar As System.Windows.Forms.Button
    Friend WithEvents txtBxDescricaoPonto As System.Windows.Forms.TextBox
    Friend WithEvents lblDescricaoPonto As System.Windows.Forms.Label
    Friend WithEvents cmbBxCorPonto As System.Windows.Forms.ComboBox
    Friend WithEvents lblCorPonto As System.Windows.Forms.Label
    Friend WithEvents txtBxTagPonto As System.Windows.Forms.TextBox
    Friend WithEvents lblTagPonto As System.Windows.Forms.Label
    Friend WithEvents lblPontoSelecionado As System.Windows.Forms.Label
    Friend WithEvents dgPontos As System.Windows.Forms.DataGrid
    ''' <summary>
    ''' DataGridTableStyle holds column styles for a DataGrid; the three DataGridTextBoxColumn
    ''' fields that follow are column styles of that kind, for NumPonto, Tag and Cor.
    ''' </summary>
    Friend WithEvents DGTS_Pontos As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DGTBC_NumPonto As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DGTBC_Tag As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DGTBC_Cor As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DsPonto1 As dsPonto
    Friend WithEvents pctBxTelaAnunciador As System.Windows.Forms.PictureBox
    Friend WithEvents tbCtrlConfiguracao As System.Windows.Forms.TabControl
    Friend WithEvents tbPgGeral As System.Windows.Forms.TabPage
    Friend WithEvents tbPgComunicacao As System.Windows.Forms.TabPage
    Friend WithEvents tbPgAlimentacao As System.Windows.Forms.TabPage
    Friend WithEvents tbPgPonto As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Each CheckBox field starts as Nothing until the designer code creates it, and reading
    ''' Checked before that raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents chkBxSLSimultanea As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxSLAutomatica As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxTesteLuminoso As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxTesteFuncional As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxTesteLuminosoSonoro As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxSireneInterna As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxSleepRemoto As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxSleepSonoro As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxSleepLuminoso As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxRegistroEventos As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxAlarmeQuitante As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxRTCSinc As System.Windows.Forms.CheckBox
    Friend WithEvents chkBxRTC As System.Windows.Forms.CheckBox
    Friend WithEvents pnDivisa1 As System.Windows.Forms.Panel
    Friend WithEvents pnDivisa2 As System.Windows.Forms.Panel
    Friend WithEvents pnDivisa3 As System.Windows.Forms.Panel
    Friend WithEvents lblTempoQS As System.Windows.Forms.Label

#End Region

End Class
