' Stand-in for vbWindowsUI.VSNetMenuProvider, an outside component that draws menu items with icons.
' Plain: it keeps the ImageList and each item's image index (the members frmPrincipal calls) and
' leaves the menus to the standard drawing.
Namespace Global.vbWindowsUI

    Public Class VSNetMenuProvider
        Inherits System.ComponentModel.Component

        Private htIndices As New System.Collections.Hashtable
        Private objImageList As System.Windows.Forms.ImageList

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property ImageList() As System.Windows.Forms.ImageList
            Get
                Return objImageList
            End Get
            Set(ByVal Value As System.Windows.Forms.ImageList)
                objImageList = Value
            End Set
        End Property

        ' -1 means no image
        Public Sub SetImageIndex(ByVal item As System.Windows.Forms.MenuItem, ByVal index As Integer)
            htIndices(item) = index
        End Sub

    End Class

End Namespace
