Partial Public Class dsAnunciador
    Inherits Global.System.Data.DataSet
    
    Public Delegate Sub AnunciadorRowChangeEventHandler(ByVal sender As Object, ByVal e As AnunciadorRowChangeEvent)
    
    '''<summary>
    '''Represents strogly named DataRow class.
    '''</summary>
    Partial Public Class AnunciadorRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetVACE9Null()
            Me(Me.tableAnunciador.VACE9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsVACJanelaTecladoNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACJanelaTecladoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetVACJanelaTecladoNull()
            Me(Me.tableAnunciador.VACJanelaTecladoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsVACHabilitadoNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACHabilitadoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetVACHabilitadoNull()
            Me(Me.tableAnunciador.VACHabilitadoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class AnunciadorRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As AnunciadorRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As AnunciadorRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As AnunciadorRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
