Option Strict Off
Option Explicit On

'''<summary>
'''The DataSet-level part of dsAnunciador (its constructor, InitClass and the Anunciador table) and
'''the table's constructor and the column properties the other dsAnunciador files read.
'''</summary>
Partial Public Class dsAnunciador
    Inherits Global.System.Data.DataSet
    
    Private tableAnunciador As AnunciadorDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Anunciador() As AnunciadorDataTable
        Get
            Return Me.tableAnunciador
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsAnunciador"
        Me.tableAnunciador = New AnunciadorDataTable()
        MyBase.Tables.Add(Me.tableAnunciador)
    End Sub
    
    Partial Public Class AnunciadorDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Anunciador"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NomeProjetoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomeProjeto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDAnunciadorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDAnunciador
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NomeAnunciadorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomeAnunciador
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ModeloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnModelo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QtdePontosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtdePontos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FormacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFormacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FormacaoVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFormacaoV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FormacaoHColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFormacaoH
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConfigTecladoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConfigTeclado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SLAutomaticaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSLAutomatica
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SLSimultaneaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSLSimultanea
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TesteLuminosoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTesteLuminoso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TesteFuncionalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTesteFuncional
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TesteLuminosoSonoroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTesteLuminosoSonoro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SleepSonoroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSleepSonoro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SleepLuminosoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSleepLuminoso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SleepRemotoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSleepRemoto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SireneInternaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSireneInterna
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EntradaLogicaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEntradaLogica
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MestreSincLedsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMestreSincLeds
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RCX4EnergColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRCX4Energ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RCX5EnergColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRCX5Energ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RCX6EnergColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRCX6Energ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E1EnergColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE1Energ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E2EnergColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE2Energ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E3EnergColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE3Energ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E4EnergColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE4Energ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E5EnergColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE5Energ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E6EnergColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE6Energ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E7EnergColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE7Energ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E8EnergColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE8Energ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E9EnergColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE9Energ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RCX4QColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRCX4Q
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RCX4QLQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRCX4QLQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RCX4REColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRCX4RE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RCX5QColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRCX5Q
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RCX5QLQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRCX5QLQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RCX5REColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRCX5RE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RCX6QColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRCX6Q
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RCX6QLQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRCX6QLQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RCX6REColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRCX6RE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E1QColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE1Q
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E1QLQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE1QLQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E2QColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE2Q
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E2QLQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE2QLQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E3QColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE3Q
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E3QLQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE3QLQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E4QColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE4Q
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E4QLQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE4QLQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E5QColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE5Q
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E5QLQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE5QLQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E6QColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE6Q
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E6QLQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE6QLQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E7QColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE7Q
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E7QLQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE7QLQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E8QColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE8Q
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E8QLQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE8QLQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E9QColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE9Q
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E9QLQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE9QLQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AlarmeQuitanteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAlarmeQuitante
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RegistroEventosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistroEventos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RTCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRTC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RTCSincColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRTCSinc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IRIGBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIRIGB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LedFalhaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLedFalha
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TempoQSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTempoQS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TempoQLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTempoQL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ModbusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnModbus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Delay485Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDelay485
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EnderecoModbusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEnderecoModbus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VelocidadeModbusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVelocidadeModbus
            End Get
        End Property
        
    End Class
    
End Class
