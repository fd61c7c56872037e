Option Strict Off
Option Explicit On

Partial Public Class dsAnunciador
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AnunciadorDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnNomeProjeto As Global.System.Data.DataColumn
        
        Private columnIDAnunciador As Global.System.Data.DataColumn
        
        Private columnNomeAnunciador As Global.System.Data.DataColumn
        
        Private columnModelo As Global.System.Data.DataColumn
        
        Private columnQtdePontos As Global.System.Data.DataColumn
        
        Private columnFormacao As Global.System.Data.DataColumn
        
        Private columnFormacaoV As Global.System.Data.DataColumn
        
        Private columnFormacaoH As Global.System.Data.DataColumn
        
        Private columnConfigTeclado As Global.System.Data.DataColumn
        
        Private columnSLAutomatica As Global.System.Data.DataColumn
        
        Private columnSLSimultanea As Global.System.Data.DataColumn
        
        Private columnTesteLuminoso As Global.System.Data.DataColumn
        
        Private columnTesteFuncional As Global.System.Data.DataColumn
        
        Private columnTesteLuminosoSonoro As Global.System.Data.DataColumn
        
        Private columnSleepSonoro As Global.System.Data.DataColumn
        
        Private columnSleepLuminoso As Global.System.Data.DataColumn
        
        Private columnSleepRemoto As Global.System.Data.DataColumn
        
        Private columnSireneInterna As Global.System.Data.DataColumn
        
        Private columnEntradaLogica As Global.System.Data.DataColumn
        
        Private columnMestreSincLeds As Global.System.Data.DataColumn
        
        Private columnRCX4Energ As Global.System.Data.DataColumn
        
        Private columnRCX5Energ As Global.System.Data.DataColumn
        
        Private columnRCX6Energ As Global.System.Data.DataColumn
        
        Private columnE1Energ As Global.System.Data.DataColumn
        
        Private columnE2Energ As Global.System.Data.DataColumn
        
        Private columnE3Energ As Global.System.Data.DataColumn
        
        Private columnE4Energ As Global.System.Data.DataColumn
        
        Private columnE5Energ As Global.System.Data.DataColumn
        
        Private columnE6Energ As Global.System.Data.DataColumn
        
        Private columnE7Energ As Global.System.Data.DataColumn
        
        Private columnE8Energ As Global.System.Data.DataColumn
        
        Private columnE9Energ As Global.System.Data.DataColumn
        
        Private columnRCX4Q As Global.System.Data.DataColumn
        
        Private columnRCX4QLQS As Global.System.Data.DataColumn
        
        Private columnRCX4RE As Global.System.Data.DataColumn
        
        Private columnRCX5Q As Global.System.Data.DataColumn
        
        Private columnRCX5QLQS As Global.System.Data.DataColumn
        
        Private columnRCX5RE As Global.System.Data.DataColumn
        
        Private columnRCX6Q As Global.System.Data.DataColumn
        
        Private columnRCX6QLQS As Global.System.Data.DataColumn
        
        Private columnRCX6RE As Global.System.Data.DataColumn
        
        Private columnE1Q As Global.System.Data.DataColumn
        
        Private columnE1QLQS As Global.System.Data.DataColumn
        
        Private columnE2Q As Global.System.Data.DataColumn
        
        Private columnE2QLQS As Global.System.Data.DataColumn
        
        Private columnE3Q As Global.System.Data.DataColumn
        
        Private columnE3QLQS As Global.System.Data.DataColumn
        
        Private columnE4Q As Global.System.Data.DataColumn
        
        Private columnE4QLQS As Global.System.Data.DataColumn
        
        Private columnE5Q As Global.System.Data.DataColumn
        
        Private columnE5QLQS As Global.System.Data.DataColumn
        
        Private columnE6Q As Global.System.Data.DataColumn
        
        Private columnE6QLQS As Global.System.Data.DataColumn
        
        Private columnE7Q As Global.System.Data.DataColumn
        
        Private columnE7QLQS As Global.System.Data.DataColumn
        
        Private columnE8Q As Global.System.Data.DataColumn
        
        Private columnE8QLQS As Global.System.Data.DataColumn
        
        Private columnE9Q As Global.System.Data.DataColumn
        
        Private columnE9QLQS As Global.System.Data.DataColumn
        
        Private columnAlarmeQuitante As Global.System.Data.DataColumn
        
        Private columnRegistroEventos As Global.System.Data.DataColumn
        
        Private columnRTC As Global.System.Data.DataColumn
        
        Private columnRTCSinc As Global.System.Data.DataColumn
        
        Private columnIRIGB As Global.System.Data.DataColumn
        
        Private columnLedFalha As Global.System.Data.DataColumn
        
        Private columnTempoQS As Global.System.Data.DataColumn
        
        Private columnTempoQL As Global.System.Data.DataColumn
        
        Private columnModbus As Global.System.Data.DataColumn
        
        Private columnDelay485 As Global.System.Data.DataColumn
        
        Private columnEnderecoModbus As Global.System.Data.DataColumn
        
        Private columnVelocidadeModbus As Global.System.Data.DataColumn
        
        Private columnParidadeModbus As Global.System.Data.DataColumn
        
        Private columnBitsDadosModbus As Global.System.Data.DataColumn
        
        Private columnStopBitsModbus As Global.System.Data.DataColumn
        
        Private columnVDCModoISA As Global.System.Data.DataColumn
        
        Private columnVDCAtividade As Global.System.Data.DataColumn
        
        Private columnVDCSireneInterna As Global.System.Data.DataColumn
        
        Private columnVDCFiltro As Global.System.Data.DataColumn
        
        Private columnVDCPrescaler As Global.System.Data.DataColumn
        
        Private columnVDCTon As Global.System.Data.DataColumn
        
        Private columnVDCToff As Global.System.Data.DataColumn
        
        Private columnVDCRCX4 As Global.System.Data.DataColumn
        
        Private columnVDCRCX5 As Global.System.Data.DataColumn
        
        Private columnVDCRCX6 As Global.System.Data.DataColumn
        
        Private columnVDCE1 As Global.System.Data.DataColumn
        
        Private columnVDCE2 As Global.System.Data.DataColumn
        
        Private columnVDCE3 As Global.System.Data.DataColumn
        
        Private columnVDCE4 As Global.System.Data.DataColumn
        
        Private columnVDCE5 As Global.System.Data.DataColumn
        
        Private columnVDCE6 As Global.System.Data.DataColumn
        
        Private columnVDCE7 As Global.System.Data.DataColumn
        
        Private columnVDCE8 As Global.System.Data.DataColumn
        
        Private columnVDCE9 As Global.System.Data.DataColumn
        
        Private columnVDCJanelaTeclado As Global.System.Data.DataColumn
        
        Private columnVDCHabilitado As Global.System.Data.DataColumn
        
        Private columnVACModoISA As Global.System.Data.DataColumn
        
        Private columnVACAtividade As Global.System.Data.DataColumn
        
        Private columnVACSireneInterna As Global.System.Data.DataColumn
        
        Private columnVACFiltro As Global.System.Data.DataColumn
        
        Private columnVACPrescaler As Global.System.Data.DataColumn
        
        Private columnVACTon As Global.System.Data.DataColumn
        
        Private columnVACToff As Global.System.Data.DataColumn
        
        Private columnVACRCX4 As Global.System.Data.DataColumn
        
        Private columnVACRCX5 As Global.System.Data.DataColumn
        
        Private columnVACRCX6 As Global.System.Data.DataColumn
        
        Private columnVACE1 As Global.System.Data.DataColumn
        
        Private columnVACE2 As Global.System.Data.DataColumn
        
        Private columnVACE3 As Global.System.Data.DataColumn
        
        Private columnVACE4 As Global.System.Data.DataColumn
        
        Private columnVACE5 As Global.System.Data.DataColumn
        
        Private columnVACE6 As Global.System.Data.DataColumn
        
        Private columnVACE7 As Global.System.Data.DataColumn
        
        Private columnVACE8 As Global.System.Data.DataColumn
        
        Private columnVACE9 As Global.System.Data.DataColumn
        
        Private columnVACJanelaTeclado As Global.System.Data.DataColumn
        
        Private columnVACHabilitado As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParidadeModbusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParidadeModbus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BitsDadosModbusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBitsDadosModbus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StopBitsModbusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStopBitsModbus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCModoISAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCModoISA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCAtividadeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCAtividade
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCSireneInternaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCSireneInterna
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCFiltroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCFiltro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCPrescalerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCPrescaler
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCTonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCTon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCToffColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCToff
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCRCX4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCRCX4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCRCX5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCRCX5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCRCX6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCRCX6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCE1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCE1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCE2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCE2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCE3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCE3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCE4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCE4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCE5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCE5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCE6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCE6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCE7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCE7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCE8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCE8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCE9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCE9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCJanelaTecladoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCJanelaTeclado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDCHabilitadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDCHabilitado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACModoISAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACModoISA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACAtividadeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACAtividade
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACSireneInternaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACSireneInterna
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACFiltroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACFiltro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACPrescalerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACPrescaler
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACTonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACTon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACToffColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACToff
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACRCX4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACRCX4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACRCX5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACRCX5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACRCX6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACRCX6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACE1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACE1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACE2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACE2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACE3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACE3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACE4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACE4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACE5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACE5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACE6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACE6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACE7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACE7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACE8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACE8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACE9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACE9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACJanelaTecladoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACJanelaTeclado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VACHabilitadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVACHabilitado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As AnunciadorRow
            Get
                Return CType(Me.Rows(index),AnunciadorRow)
            End Get
        End Property
        
        Public Event AnunciadorRowChanging As AnunciadorRowChangeEventHandler
        
        Public Event AnunciadorRowChanged As AnunciadorRowChangeEventHandler
        
        Public Event AnunciadorRowDeleting As AnunciadorRowChangeEventHandler
        
        Public Event AnunciadorRowDeleted As AnunciadorRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddAnunciadorRow(ByVal row As AnunciadorRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddAnunciadorRow( _
                    ByVal NomeProjeto As String,  _
                    ByVal IDAnunciador As Integer,  _
                    ByVal NomeAnunciador As String,  _
                    ByVal Modelo As String,  _
                    ByVal QtdePontos As Integer,  _
                    ByVal Formacao As String,  _
                    ByVal FormacaoV As Integer,  _
                    ByVal FormacaoH As Integer,  _
                    ByVal ConfigTeclado As Integer,  _
                    ByVal SLAutomatica As Integer,  _
                    ByVal SLSimultanea As Integer,  _
                    ByVal TesteLuminoso As Integer,  _
                    ByVal TesteFuncional As Integer,  _
                    ByVal TesteLuminosoSonoro As Integer,  _
                    ByVal SleepSonoro As Integer,  _
                    ByVal SleepLuminoso As Integer,  _
                    ByVal SleepRemoto As Integer,  _
                    ByVal SireneInterna As Integer,  _
                    ByVal EntradaLogica As Integer,  _
                    ByVal MestreSincLeds As Integer,  _
                    ByVal RCX4Energ As Integer,  _
                    ByVal RCX5Energ As Integer,  _
                    ByVal RCX6Energ As Integer,  _
                    ByVal E1Energ As Integer,  _
                    ByVal E2Energ As Integer,  _
                    ByVal E3Energ As Integer,  _
                    ByVal E4Energ As Integer,  _
                    ByVal E5Energ As Integer,  _
                    ByVal E6Energ As Integer,  _
                    ByVal E7Energ As Integer,  _
                    ByVal E8Energ As Integer,  _
                    ByVal E9Energ As Integer,  _
                    ByVal RCX4Q As Integer,  _
                    ByVal RCX4QLQS As Integer,  _
                    ByVal RCX4RE As Integer,  _
                    ByVal RCX5Q As Integer,  _
                    ByVal RCX5QLQS As Integer,  _
                    ByVal RCX5RE As Integer,  _
                    ByVal RCX6Q As Integer,  _
                    ByVal RCX6QLQS As Integer,  _
                    ByVal RCX6RE As Integer,  _
                    ByVal E1Q As Integer,  _
                    ByVal E1QLQS As Integer,  _
                    ByVal E2Q As Integer,  _
                    ByVal E2QLQS As Integer,  _
                    ByVal E3Q As Integer,  _
                    ByVal E3QLQS As Integer,  _
                    ByVal E4Q As Integer,  _
                    ByVal E4QLQS As Integer,  _
                    ByVal E5Q As Integer,  _
                    ByVal E5QLQS As Integer,  _
                    ByVal E6Q As Integer,  _
                    ByVal E6QLQS As Integer,  _
                    ByVal E7Q As Integer,  _
                    ByVal E7QLQS As Integer,  _
                    ByVal E8Q As Integer,  _
                    ByVal E8QLQS As Integer,  _
                    ByVal E9Q As Integer,  _
                    ByVal E9QLQS As Integer,  _
                    ByVal AlarmeQuitante As Integer,  _
                    ByVal RegistroEventos As Integer,  _
                    ByVal RTC As Integer,  _
                    ByVal RTCSinc As Integer,  _
                    ByVal IRIGB As Integer,  _
                    ByVal LedFalha As Integer,  _
                    ByVal TempoQS As Double,  _
                    ByVal TempoQL As Double,  _
                    ByVal Modbus As Integer,  _
                    ByVal Delay485 As Integer,  _
                    ByVal EnderecoModbus As Integer,  _
                    ByVal VelocidadeModbus As Integer,  _
                    ByVal ParidadeModbus As Integer,  _
                    ByVal BitsDadosModbus As Integer,  _
                    ByVal StopBitsModbus As Integer,  _
                    ByVal VDCModoISA As Integer,  _
                    ByVal VDCAtividade As Integer,  _
                    ByVal VDCSireneInterna As Integer,  _
                    ByVal VDCFiltro As Double,  _
                    ByVal VDCPrescaler As Integer,  _
                    ByVal VDCTon As Integer,  _
                    ByVal VDCToff As Integer,  _
                    ByVal VDCRCX4 As Integer,  _
                    ByVal VDCRCX5 As Integer,  _
                    ByVal VDCRCX6 As Integer,  _
                    ByVal VDCE1 As Integer,  _
                    ByVal VDCE2 As Integer,  _
                    ByVal VDCE3 As Integer,  _
                    ByVal VDCE4 As Integer,  _
                    ByVal VDCE5 As Integer,  _
                    ByVal VDCE6 As Integer,  _
                    ByVal VDCE7 As Integer,  _
                    ByVal VDCE8 As Integer,  _
                    ByVal VDCE9 As Integer,  _
                    ByVal VDCJanelaTeclado As Integer,  _
                    ByVal VDCHabilitado As Integer,  _
                    ByVal VACModoISA As Integer,  _
                    ByVal VACAtividade As Integer,  _
                    ByVal VACSireneInterna As Integer,  _
                    ByVal VACFiltro As Double,  _
                    ByVal VACPrescaler As Integer,  _
                    ByVal VACTon As Integer,  _
                    ByVal VACToff As Integer,  _
                    ByVal VACRCX4 As Integer,  _
                    ByVal VACRCX5 As Integer,  _
                    ByVal VACRCX6 As Integer,  _
                    ByVal VACE1 As Integer,  _
                    ByVal VACE2 As Integer,  _
                    ByVal VACE3 As Integer,  _
                    ByVal VACE4 As Integer,  _
                    ByVal VACE5 As Integer,  _
                    ByVal VACE6 As Integer,  _
                    ByVal VACE7 As Integer,  _
                    ByVal VACE8 As Integer,  _
                    ByVal VACE9 As Integer,  _
                    ByVal VACJanelaTeclado As Integer,  _
                    ByVal VACHabilitado As Integer) As AnunciadorRow
            Dim rowAnunciadorRow As AnunciadorRow = CType(Me.NewRow,AnunciadorRow)
            Dim columnValuesArray() As Object = New Object() {NomeProjeto, IDAnunciador, NomeAnunciador, Modelo, QtdePontos, Formacao, FormacaoV, FormacaoH, ConfigTeclado, SLAutomatica, SLSimultanea, TesteLuminoso, TesteFuncional, TesteLuminosoSonoro, SleepSonoro, SleepLuminoso, SleepRemoto, SireneInterna, EntradaLogica, MestreSincLeds, RCX4Energ, RCX5Energ, RCX6Energ, E1Energ, E2Energ, E3Energ, E4Energ, E5Energ, E6Energ, E7Energ, E8Energ, E9Energ, RCX4Q, RCX4QLQS, RCX4RE, RCX5Q, RCX5QLQS, RCX5RE, RCX6Q, RCX6QLQS, RCX6RE, E1Q, E1QLQS, E2Q, E2QLQS, E3Q, E3QLQS, E4Q, E4QLQS, E5Q, E5QLQS, E6Q, E6QLQS, E7Q, E7QLQS, E8Q, E8QLQS, E9Q, E9QLQS, AlarmeQuitante, RegistroEventos, RTC, RTCSinc, IRIGB, LedFalha, TempoQS, TempoQL, Modbus, Delay485, EnderecoModbus, VelocidadeModbus, ParidadeModbus, BitsDadosModbus, StopBitsModbus, VDCModoISA, VDCAtividade, VDCSireneInterna, VDCFiltro, VDCPrescaler, VDCTon, VDCToff, VDCRCX4, VDCRCX5, VDCRCX6, VDCE1, VDCE2, VDCE3, VDCE4, VDCE5, VDCE6, VDCE7, VDCE8, VDCE9, VDCJanelaTeclado, VDCHabilitado, VACModoISA, VACAtividade, VACSireneInterna, VACFiltro, VACPrescaler, VACTon, VACToff, VACRCX4, VACRCX5, VACRCX6, VACE1, VACE2, VACE3, VACE4, VACE5, VACE6, VACE7, VACE8, VACE9, VACJanelaTeclado, VACHabilitado}
            rowAnunciadorRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAnunciadorRow)
            Return rowAnunciadorRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AnunciadorDataTable = CType(MyBase.Clone,AnunciadorDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AnunciadorDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNomeProjeto = MyBase.Columns("NomeProjeto")
            Me.columnIDAnunciador = MyBase.Columns("IDAnunciador")
            Me.columnNomeAnunciador = MyBase.Columns("NomeAnunciador")
            Me.columnModelo = MyBase.Columns("Modelo")
            Me.columnQtdePontos = MyBase.Columns("QtdePontos")
            Me.columnFormacao = MyBase.Columns("Formacao")
            Me.columnFormacaoV = MyBase.Columns("FormacaoV")
            Me.columnFormacaoH = MyBase.Columns("FormacaoH")
            Me.columnConfigTeclado = MyBase.Columns("ConfigTeclado")
            Me.columnSLAutomatica = MyBase.Columns("SLAutomatica")
            Me.columnSLSimultanea = MyBase.Columns("SLSimultanea")
            Me.columnTesteLuminoso = MyBase.Columns("TesteLuminoso")
            Me.columnTesteFuncional = MyBase.Columns("TesteFuncional")
            Me.columnTesteLuminosoSonoro = MyBase.Columns("TesteLuminosoSonoro")
            Me.columnSleepSonoro = MyBase.Columns("SleepSonoro")
            Me.columnSleepLuminoso = MyBase.Columns("SleepLuminoso")
            Me.columnSleepRemoto = MyBase.Columns("SleepRemoto")
            Me.columnSireneInterna = MyBase.Columns("SireneInterna")
            Me.columnEntradaLogica = MyBase.Columns("EntradaLogica")
            Me.columnMestreSincLeds = MyBase.Columns("MestreSincLeds")
            Me.columnRCX4Energ = MyBase.Columns("RCX4Energ")
            Me.columnRCX5Energ = MyBase.Columns("RCX5Energ")
            Me.columnRCX6Energ = MyBase.Columns("RCX6Energ")
            Me.columnE1Energ = MyBase.Columns("E1Energ")
            Me.columnE2Energ = MyBase.Columns("E2Energ")
            Me.columnE3Energ = MyBase.Columns("E3Energ")
            Me.columnE4Energ = MyBase.Columns("E4Energ")
            Me.columnE5Energ = MyBase.Columns("E5Energ")
            Me.columnE6Energ = MyBase.Columns("E6Energ")
            Me.columnE7Energ = MyBase.Columns("E7Energ")
            Me.columnE8Energ = MyBase.Columns("E8Energ")
            Me.columnE9Energ = MyBase.Columns("E9Energ")
            Me.columnRCX4Q = MyBase.Columns("RCX4Q")
            Me.columnRCX4QLQS = MyBase.Columns("RCX4QLQS")
            Me.columnRCX4RE = MyBase.Columns("RCX4RE")
            Me.columnRCX5Q = MyBase.Columns("RCX5Q")
            Me.columnRCX5QLQS = MyBase.Columns("RCX5QLQS")
            Me.columnRCX5RE = MyBase.Columns("RCX5RE")
            Me.columnRCX6Q = MyBase.Columns("RCX6Q")
            Me.columnRCX6QLQS = MyBase.Columns("RCX6QLQS")
            Me.columnRCX6RE = MyBase.Columns("RCX6RE")
            Me.columnE1Q = MyBase.Columns("E1Q")
            Me.columnE1QLQS = MyBase.Columns("E1QLQS")
            Me.columnE2Q = MyBase.Columns("E2Q")
            Me.columnE2QLQS = MyBase.Columns("E2QLQS")
            Me.columnE3Q = MyBase.Columns("E3Q")
            Me.columnE3QLQS = MyBase.Columns("E3QLQS")
            Me.columnE4Q = MyBase.Columns("E4Q")
            Me.columnE4QLQS = MyBase.Columns("E4QLQS")
            Me.columnE5Q = MyBase.Columns("E5Q")
            Me.columnE5QLQS = MyBase.Columns("E5QLQS")
            Me.columnE6Q = MyBase.Columns("E6Q")
            Me.columnE6QLQS = MyBase.Columns("E6QLQS")
            Me.columnE7Q = MyBase.Columns("E7Q")
            Me.columnE7QLQS = MyBase.Columns("E7QLQS")
            Me.columnE8Q = MyBase.Columns("E8Q")
            Me.columnE8QLQS = MyBase.Columns("E8QLQS")
            Me.columnE9Q = MyBase.Columns("E9Q")
            Me.columnE9QLQS = MyBase.Columns("E9QLQS")
            Me.columnAlarmeQuitante = MyBase.Columns("AlarmeQuitante")
            Me.columnRegistroEventos = MyBase.Columns("RegistroEventos")
            Me.columnRTC = MyBase.Columns("RTC")
            Me.columnRTCSinc = MyBase.Columns("RTCSinc")
            Me.columnIRIGB = MyBase.Columns("IRIGB")
            Me.columnLedFalha = MyBase.Columns("LedFalha")
            Me.columnTempoQS = MyBase.Columns("TempoQS")
            Me.columnTempoQL = MyBase.Columns("TempoQL")
            Me.columnModbus = MyBase.Columns("Modbus")
            Me.columnDelay485 = MyBase.Columns("Delay485")
            Me.columnEnderecoModbus = MyBase.Columns("EnderecoModbus")
            Me.columnVelocidadeModbus = MyBase.Columns("VelocidadeModbus")
            Me.columnParidadeModbus = MyBase.Columns("ParidadeModbus")
            Me.columnBitsDadosModbus = MyBase.Columns("BitsDadosModbus")
            Me.columnStopBitsModbus = MyBase.Columns("StopBitsModbus")
            Me.columnVDCModoISA = MyBase.Columns("VDCModoISA")
            Me.columnVDCAtividade = MyBase.Columns("VDCAtividade")
            Me.columnVDCSireneInterna = MyBase.Columns("VDCSireneInterna")
            Me.columnVDCFiltro = MyBase.Columns("VDCFiltro")
            Me.columnVDCPrescaler = MyBase.Columns("VDCPrescaler")
            Me.columnVDCTon = MyBase.Columns("VDCTon")
            Me.columnVDCToff = MyBase.Columns("VDCToff")
            Me.columnVDCRCX4 = MyBase.Columns("VDCRCX4")
            Me.columnVDCRCX5 = MyBase.Columns("VDCRCX5")
            Me.columnVDCRCX6 = MyBase.Columns("VDCRCX6")
            Me.columnVDCE1 = MyBase.Columns("VDCE1")
            Me.columnVDCE2 = MyBase.Columns("VDCE2")
            Me.columnVDCE3 = MyBase.Columns("VDCE3")
            Me.columnVDCE4 = MyBase.Columns("VDCE4")
            Me.columnVDCE5 = MyBase.Columns("VDCE5")
            Me.columnVDCE6 = MyBase.Columns("VDCE6")
            Me.columnVDCE7 = MyBase.Columns("VDCE7")
            Me.columnVDCE8 = MyBase.Columns("VDCE8")
            Me.columnVDCE9 = MyBase.Columns("VDCE9")
            Me.columnVDCJanelaTeclado = MyBase.Columns("VDCJanelaTeclado")
            Me.columnVDCHabilitado = MyBase.Columns("VDCHabilitado")
            Me.columnVACModoISA = MyBase.Columns("VACModoISA")
            Me.columnVACAtividade = MyBase.Columns("VACAtividade")
            Me.columnVACSireneInterna = MyBase.Columns("VACSireneInterna")
            Me.columnVACFiltro = MyBase.Columns("VACFiltro")
            Me.columnVACPrescaler = MyBase.Columns("VACPrescaler")
            Me.columnVACTon = MyBase.Columns("VACTon")
            Me.columnVACToff = MyBase.Columns("VACToff")
            Me.columnVACRCX4 = MyBase.Columns("VACRCX4")
            Me.columnVACRCX5 = MyBase.Columns("VACRCX5")
            Me.columnVACRCX6 = MyBase.Columns("VACRCX6")
            Me.columnVACE1 = MyBase.Columns("VACE1")
            Me.columnVACE2 = MyBase.Columns("VACE2")
            Me.columnVACE3 = MyBase.Columns("VACE3")
            Me.columnVACE4 = MyBase.Columns("VACE4")
            Me.columnVACE5 = MyBase.Columns("VACE5")
            Me.columnVACE6 = MyBase.Columns("VACE6")
            Me.columnVACE7 = MyBase.Columns("VACE7")
            Me.columnVACE8 = MyBase.Columns("VACE8")
            Me.columnVACE9 = MyBase.Columns("VACE9")
            Me.columnVACJanelaTeclado = MyBase.Columns("VACJanelaTeclado")
            Me.columnVACHabilitado = MyBase.Columns("VACHabilitado")
        End Sub
        
    End Class
    
End Class
