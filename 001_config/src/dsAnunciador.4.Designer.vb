Option Strict Off
Option Explicit On

Partial Public Class dsAnunciador
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AnunciadorRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E5QLQS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E5QLQSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E5QLQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E5QLQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E6Q() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E6QColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E6Q' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E6QColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E6QLQS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E6QLQSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E6QLQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E6QLQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E7Q() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E7QColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E7Q' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E7QColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E7QLQS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E7QLQSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E7QLQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E7QLQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E8Q() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E8QColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E8Q' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E8QColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E8QLQS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E8QLQSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E8QLQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E8QLQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E9Q() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E9QColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E9Q' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E9QColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E9QLQS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E9QLQSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E9QLQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E9QLQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AlarmeQuitante() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.AlarmeQuitanteColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AlarmeQuitante' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.AlarmeQuitanteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RegistroEventos() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RegistroEventosColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegistroEventos' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RegistroEventosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RTC() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RTCColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RTC' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RTCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RTCSinc() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RTCSincColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RTCSinc' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RTCSincColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IRIGB() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.IRIGBColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IRIGB' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.IRIGBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LedFalha() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.LedFalhaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LedFalha' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.LedFalhaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TempoQS() As Double
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.TempoQSColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TempoQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.TempoQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TempoQL() As Double
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.TempoQLColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TempoQL' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.TempoQLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Modbus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.ModbusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Modbus' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.ModbusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Delay485() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.Delay485Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Delay485' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.Delay485Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EnderecoModbus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.EnderecoModbusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EnderecoModbus' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.EnderecoModbusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VelocidadeModbus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VelocidadeModbusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VelocidadeModbus' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VelocidadeModbusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ParidadeModbus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.ParidadeModbusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ParidadeModbus' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.ParidadeModbusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BitsDadosModbus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.BitsDadosModbusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BitsDadosModbus' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.BitsDadosModbusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StopBitsModbus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.StopBitsModbusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StopBitsModbus' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.StopBitsModbusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCModoISA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCModoISAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCModoISA' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCModoISAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCAtividade() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCAtividadeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCAtividade' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCAtividadeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCSireneInterna() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCSireneInternaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCSireneInterna' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCSireneInternaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCFiltro() As Double
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCFiltroColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCFiltro' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCFiltroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCPrescaler() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCPrescalerColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCPrescaler' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCPrescalerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCTon() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCTonColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCTon' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCTonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCToff() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCToffColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCToff' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCToffColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCRCX4() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCRCX4Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCRCX4' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCRCX4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCRCX5() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCRCX5Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCRCX5' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCRCX5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCRCX6() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCRCX6Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCRCX6' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCRCX6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCE1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCE1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCE1' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCE2() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCE2Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCE2' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCE3() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCE3Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCE3' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCE3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCE4() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCE4Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCE4' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCE4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCE5() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCE5Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCE5' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCE5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCE6() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCE6Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCE6' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCE6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCE7() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCE7Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCE7' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCE7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCE8() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCE8Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCE8' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCE8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCE9() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCE9Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCE9' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCE9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCJanelaTeclado() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCJanelaTecladoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCJanelaTeclado' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCJanelaTecladoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDCHabilitado() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VDCHabilitadoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDCHabilitado' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VDCHabilitadoColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
