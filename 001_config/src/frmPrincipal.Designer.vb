Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents imgLstIcones As System.Windows.Forms.ImageList
    Friend WithEvents imgLstBotoes As System.Windows.Forms.ImageList
    Friend WithEvents TBBtNovo As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBtAbrir As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBtSalvar As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBtFechar As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBtDivisa1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBtPortaCom As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBtDivisa2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBtDivisa3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents SBPAviso As System.Windows.Forms.StatusBarPanel
    Friend WithEvents SBPUsuario As System.Windows.Forms.StatusBarPanel
    Friend WithEvents SBPProjeto As System.Windows.Forms.StatusBarPanel
    Friend WithEvents DsProjetos1 As dsProjetos
    Friend WithEvents pctBxDegrade As System.Windows.Forms.PictureBox
    Friend WithEvents pctBxLogoSelbevio As System.Windows.Forms.PictureBox

#End Region

End Class
