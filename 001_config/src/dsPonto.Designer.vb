Option Strict Off
Option Explicit On

'''<summary>
'''Typed DataSet of the points of one panel: table Ponto, filled by
'''Anunciador.fcObterPontosAnunciador and built row by row for the points grid of frmProjeto. Cor is
'''text: it holds the colour code, which frmProjeto then swaps for the colour's name.
'''</summary>
Partial Public Class dsPonto
    Inherits Global.System.Data.DataSet
    
    Private tablePonto As PontoDataTable
    
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.DataSetName = "dsPonto"
        Me.tablePonto = New PontoDataTable()
        MyBase.Tables.Add(Me.tablePonto)
        Me.EndInit
    End Sub
    
    Public ReadOnly Property Ponto() As PontoDataTable
        Get
            Return Me.tablePonto
        End Get
    End Property
    
    Partial Public Class PontoDataTable
        Inherits Global.System.Data.DataTable
        
        Public Sub New()
            MyBase.New("Ponto")
            Me.Columns.Add("NomeProjeto", GetType(String))
            Me.Columns.Add("IDAnunciador", GetType(Integer))
            Me.Columns.Add("NumPonto", GetType(Integer))
            Me.Columns.Add("ModoISA", GetType(Integer))
            Me.Columns.Add("Atividade", GetType(Integer))
            Me.Columns.Add("SireneInterna", GetType(Integer))
            Me.Columns.Add("Filtro", GetType(Double))
            Me.Columns.Add("Prescaler", GetType(Integer))
            Me.Columns.Add("Ton", GetType(Integer))
            Me.Columns.Add("Toff", GetType(Integer))
            Me.Columns.Add("RCX4", GetType(Integer))
            Me.Columns.Add("RCX5", GetType(Integer))
            Me.Columns.Add("RCX6", GetType(Integer))
            Me.Columns.Add("E1", GetType(Integer))
            Me.Columns.Add("E2", GetType(Integer))
            Me.Columns.Add("E3", GetType(Integer))
            Me.Columns.Add("E4", GetType(Integer))
            Me.Columns.Add("E5", GetType(Integer))
            Me.Columns.Add("E6", GetType(Integer))
            Me.Columns.Add("E7", GetType(Integer))
            Me.Columns.Add("E8", GetType(Integer))
            Me.Columns.Add("E9", GetType(Integer))
            Me.Columns.Add("EntradaFisica", GetType(Integer))
            Me.Columns.Add("Tag", GetType(String))
            Me.Columns.Add("Descricao", GetType(String))
            Me.Columns.Add("Cor", GetType(String))
        End Sub
        
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        Public Default ReadOnly Property Item(ByVal index As Integer) As PontoRow
            Get
                Return CType(Me.Rows(index), PontoRow)
            End Get
        End Property
        
        Public Sub AddPontoRow(ByVal row As PontoRow)
            Me.Rows.Add(row)
        End Sub
        
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PontoDataTable()
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PontoRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PontoRow)
        End Function
    End Class
    
    Partial Public Class PontoRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
        
        Public Property NomeProjeto() As String
            Get
                Return CType(Me("NomeProjeto"), String)
            End Get
            Set(ByVal value As String)
                Me("NomeProjeto") = value
            End Set
        End Property
        
        Public Property IDAnunciador() As Integer
            Get
                Return CType(Me("IDAnunciador"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("IDAnunciador") = value
            End Set
        End Property
        
        Public Property NumPonto() As Integer
            Get
                Return CType(Me("NumPonto"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NumPonto") = value
            End Set
        End Property
        
        Public Property ModoISA() As Integer
            Get
                Return CType(Me("ModoISA"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ModoISA") = value
            End Set
        End Property
        
        Public Property Atividade() As Integer
            Get
                Return CType(Me("Atividade"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Atividade") = value
            End Set
        End Property
        
        Public Property SireneInterna() As Integer
            Get
                Return CType(Me("SireneInterna"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SireneInterna") = value
            End Set
        End Property
        
        Public Property Filtro() As Double
            Get
                Return CType(Me("Filtro"), Double)
            End Get
            Set(ByVal value As Double)
                Me("Filtro") = value
            End Set
        End Property
        
        Public Property Prescaler() As Integer
            Get
                Return CType(Me("Prescaler"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Prescaler") = value
            End Set
        End Property
        
        Public Property Ton() As Integer
            Get
                Return CType(Me("Ton"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Ton") = value
            End Set
        End Property
        
        Public Property Toff() As Integer
            Get
                Return CType(Me("Toff"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Toff") = value
            End Set
        End Property
        
        Public Property RCX4() As Integer
            Get
                Return CType(Me("RCX4"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RCX4") = value
            End Set
        End Property
        
        Public Property RCX5() As Integer
            Get
                Return CType(Me("RCX5"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RCX5") = value
            End Set
        End Property
        
        Public Property RCX6() As Integer
            Get
                Return CType(Me("RCX6"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RCX6") = value
            End Set
        End Property
        
        Public Property E1() As Integer
            Get
                Return CType(Me("E1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("E1") = value
            End Set
        End Property
        
        Public Property E2() As Integer
            Get
                Return CType(Me("E2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("E2") = value
            End Set
        End Property
        
        Public Property E3() As Integer
            Get
                Return CType(Me("E3"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("E3") = value
            End Set
        End Property
        
        Public Property E4() As Integer
            Get
                Return CType(Me("E4"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("E4") = value
            End Set
        End Property
        
        Public Property E5() As Integer
            Get
                Return CType(Me("E5"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("E5") = value
            End Set
        End Property
        
        Public Property E6() As Integer
            Get
                Return CType(Me("E6"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("E6") = value
            End Set
        End Property
        
        Public Property E7() As Integer
            Get
                Return CType(Me("E7"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("E7") = value
            End Set
        End Property
        
        Public Property E8() As Integer
            Get
                Return CType(Me("E8"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("E8") = value
            End Set
        End Property
        
        Public Property E9() As Integer
            Get
                Return CType(Me("E9"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("E9") = value
            End Set
        End Property
        
        Public Property EntradaFisica() As Integer
            Get
                Return CType(Me("EntradaFisica"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("EntradaFisica") = value
            End Set
        End Property
        
        Public Property Tag() As String
            Get
                Return CType(Me("Tag"), String)
            End Get
            Set(ByVal value As String)
                Me("Tag") = value
            End Set
        End Property
        
        Public Property Descricao() As String
            Get
                Return CType(Me("Descricao"), String)
            End Get
            Set(ByVal value As String)
                Me("Descricao") = value
            End Set
        End Property
        
        Public Property Cor() As String
            Get
                Return CType(Me("Cor"), String)
            End Get
            Set(ByVal value As String)
                Me("Cor") = value
            End Set
        End Property
    End Class
    
End Class
