Imports System.Drawing.Drawing2D

''' <summary>
''' Panel with rounded corners that draws its own border: the front panel of an annunciator
''' (frmProjeto.pnBordaAnunciador) and each module of the d models.
''' </summary>
Namespace Global.CustomPanelControl

    Public Class CustomPanel
        Inherits System.Windows.Forms.Panel

        Private intCurvatura As Integer = 0
        Private corBorda As Color = Color.Black
        Private intLarguraBorda As Integer = 1

        Public Sub New()
            MyBase.New()
            Me.DoubleBuffered = True
            Me.ResizeRedraw = True
        End Sub

        'Raio dos cantos, em pixels
        Public Property Curvature() As Integer
            Get
                Return intCurvatura
            End Get
            Set(ByVal Value As Integer)
                intCurvatura = Value
                fcAtualizaRegiao()
                Me.Invalidate()
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return corBorda
            End Get
            Set(ByVal Value As Color)
                corBorda = Value
                Me.Invalidate()
            End Set
        End Property

        Public Property BorderWidth() As Integer
            Get
                Return intLarguraBorda
            End Get
            Set(ByVal Value As Integer)
                intLarguraBorda = Value
                Me.Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
            MyBase.OnResize(e)
            fcAtualizaRegiao()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            If intLarguraBorda <= 0 Then Exit Sub

            ' A caneta fica toda dentro do painel: o retângulo encolhe metade da largura da borda
            Dim intMetade As Integer = intLarguraBorda \ 2
            Dim retBorda As New Rectangle(intMetade, intMetade, Me.ClientSize.Width - intLarguraBorda, Me.ClientSize.Height - intLarguraBorda)
            Using caminho As GraphicsPath = fcCaminhoArredondado(retBorda, intCurvatura)
                Using caneta As New Pen(corBorda, intLarguraBorda)
                    e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
                    e.Graphics.DrawPath(caneta, caminho)
                End Using
            End Using
        End Sub

        'Recorta os cantos do painel na curvatura
        Private Sub fcAtualizaRegiao()
            If intCurvatura <= 0 Then
                Me.Region = Nothing
            Else
                Using caminho As GraphicsPath = fcCaminhoArredondado(New Rectangle(0, 0, Me.Width, Me.Height), intCurvatura)
                    Me.Region = New Region(caminho)
                End Using
            End If
        End Sub

        Private Function fcCaminhoArredondado(ByVal ret As Rectangle, ByVal intRaio As Integer) As GraphicsPath
            Dim caminho As New GraphicsPath
            ' O diâmetro não passa do menor lado do retângulo
            Dim intDiametro As Integer = Math.Min(2 * intRaio, Math.Min(ret.Width, ret.Height))

            If intDiametro <= 0 Then
                caminho.AddRectangle(ret)
            Else
                caminho.AddArc(ret.X, ret.Y, intDiametro, intDiametro, 180, 90)
                caminho.AddArc(ret.Right - intDiametro, ret.Y, intDiametro, intDiametro, 270, 90)
                caminho.AddArc(ret.Right - intDiametro, ret.Bottom - intDiametro, intDiametro, intDiametro, 0, 90)
                caminho.AddArc(ret.X, ret.Bottom - intDiametro, intDiametro, intDiametro, 90, 90)
                caminho.CloseFigure()
            End If
            Return caminho
        End Function

    End Class

End Namespace
