Partial Public Class dsAnunciador
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class AnunciadorRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRCX6RENull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RCX6REColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRCX6RENull()
            Me(Me.tableAnunciador.RCX6REColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE1QNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E1QColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE1QNull()
            Me(Me.tableAnunciador.E1QColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE1QLQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E1QLQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE1QLQSNull()
            Me(Me.tableAnunciador.E1QLQSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE2QNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E2QColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE2QNull()
            Me(Me.tableAnunciador.E2QColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE2QLQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E2QLQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE2QLQSNull()
            Me(Me.tableAnunciador.E2QLQSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE3QNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E3QColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE3QNull()
            Me(Me.tableAnunciador.E3QColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE3QLQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E3QLQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE3QLQSNull()
            Me(Me.tableAnunciador.E3QLQSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE4QNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E4QColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE4QNull()
            Me(Me.tableAnunciador.E4QColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE4QLQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E4QLQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE4QLQSNull()
            Me(Me.tableAnunciador.E4QLQSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE5QNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E5QColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE5QNull()
            Me(Me.tableAnunciador.E5QColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE5QLQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E5QLQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE5QLQSNull()
            Me(Me.tableAnunciador.E5QLQSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE6QNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E6QColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE6QNull()
            Me(Me.tableAnunciador.E6QColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE6QLQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E6QLQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE6QLQSNull()
            Me(Me.tableAnunciador.E6QLQSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE7QNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E7QColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE7QNull()
            Me(Me.tableAnunciador.E7QColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE7QLQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E7QLQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE7QLQSNull()
            Me(Me.tableAnunciador.E7QLQSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE8QNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E8QColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE8QNull()
            Me(Me.tableAnunciador.E8QColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE8QLQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E8QLQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE8QLQSNull()
            Me(Me.tableAnunciador.E8QLQSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE9QNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E9QColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE9QNull()
            Me(Me.tableAnunciador.E9QColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE9QLQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E9QLQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE9QLQSNull()
            Me(Me.tableAnunciador.E9QLQSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAlarmeQuitanteNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.AlarmeQuitanteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAlarmeQuitanteNull()
            Me(Me.tableAnunciador.AlarmeQuitanteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRegistroEventosNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RegistroEventosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRegistroEventosNull()
            Me(Me.tableAnunciador.RegistroEventosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRTCNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RTCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRTCNull()
            Me(Me.tableAnunciador.RTCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRTCSincNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RTCSincColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRTCSincNull()
            Me(Me.tableAnunciador.RTCSincColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIRIGBNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.IRIGBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIRIGBNull()
            Me(Me.tableAnunciador.IRIGBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLedFalhaNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.LedFalhaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLedFalhaNull()
            Me(Me.tableAnunciador.LedFalhaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTempoQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.TempoQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTempoQSNull()
            Me(Me.tableAnunciador.TempoQSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTempoQLNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.TempoQLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTempoQLNull()
            Me(Me.tableAnunciador.TempoQLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsModbusNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.ModbusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetModbusNull()
            Me(Me.tableAnunciador.ModbusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDelay485Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.Delay485Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDelay485Null()
            Me(Me.tableAnunciador.Delay485Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEnderecoModbusNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.EnderecoModbusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEnderecoModbusNull()
            Me(Me.tableAnunciador.EnderecoModbusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVelocidadeModbusNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VelocidadeModbusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVelocidadeModbusNull()
            Me(Me.tableAnunciador.VelocidadeModbusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsParidadeModbusNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.ParidadeModbusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetParidadeModbusNull()
            Me(Me.tableAnunciador.ParidadeModbusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBitsDadosModbusNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.BitsDadosModbusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBitsDadosModbusNull()
            Me(Me.tableAnunciador.BitsDadosModbusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStopBitsModbusNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.StopBitsModbusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStopBitsModbusNull()
            Me(Me.tableAnunciador.StopBitsModbusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCModoISANull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCModoISAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCModoISANull()
            Me(Me.tableAnunciador.VDCModoISAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCAtividadeNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCAtividadeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCAtividadeNull()
            Me(Me.tableAnunciador.VDCAtividadeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCSireneInternaNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCSireneInternaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCSireneInternaNull()
            Me(Me.tableAnunciador.VDCSireneInternaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCFiltroNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCFiltroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCFiltroNull()
            Me(Me.tableAnunciador.VDCFiltroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCPrescalerNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCPrescalerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCPrescalerNull()
            Me(Me.tableAnunciador.VDCPrescalerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCTonNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCTonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCTonNull()
            Me(Me.tableAnunciador.VDCTonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCToffNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCToffColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCToffNull()
            Me(Me.tableAnunciador.VDCToffColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCRCX4Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCRCX4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCRCX4Null()
            Me(Me.tableAnunciador.VDCRCX4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCRCX5Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCRCX5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCRCX5Null()
            Me(Me.tableAnunciador.VDCRCX5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCRCX6Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCRCX6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCRCX6Null()
            Me(Me.tableAnunciador.VDCRCX6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCE1Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCE1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCE1Null()
            Me(Me.tableAnunciador.VDCE1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCE2Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCE2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCE2Null()
            Me(Me.tableAnunciador.VDCE2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCE3Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCE3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCE3Null()
            Me(Me.tableAnunciador.VDCE3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCE4Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCE4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCE4Null()
            Me(Me.tableAnunciador.VDCE4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCE5Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCE5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCE5Null()
            Me(Me.tableAnunciador.VDCE5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCE6Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCE6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCE6Null()
            Me(Me.tableAnunciador.VDCE6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCE7Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCE7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCE7Null()
            Me(Me.tableAnunciador.VDCE7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCE8Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCE8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCE8Null()
            Me(Me.tableAnunciador.VDCE8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCE9Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCE9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCE9Null()
            Me(Me.tableAnunciador.VDCE9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCJanelaTecladoNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCJanelaTecladoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCJanelaTecladoNull()
            Me(Me.tableAnunciador.VDCJanelaTecladoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDCHabilitadoNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VDCHabilitadoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDCHabilitadoNull()
            Me(Me.tableAnunciador.VDCHabilitadoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACModoISANull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACModoISAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACModoISANull()
            Me(Me.tableAnunciador.VACModoISAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACAtividadeNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACAtividadeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACAtividadeNull()
            Me(Me.tableAnunciador.VACAtividadeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACSireneInternaNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACSireneInternaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACSireneInternaNull()
            Me(Me.tableAnunciador.VACSireneInternaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACFiltroNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACFiltroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACFiltroNull()
            Me(Me.tableAnunciador.VACFiltroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACPrescalerNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACPrescalerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACPrescalerNull()
            Me(Me.tableAnunciador.VACPrescalerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACTonNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACTonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACTonNull()
            Me(Me.tableAnunciador.VACTonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACToffNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACToffColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACToffNull()
            Me(Me.tableAnunciador.VACToffColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACRCX4Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACRCX4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACRCX4Null()
            Me(Me.tableAnunciador.VACRCX4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACRCX5Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACRCX5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACRCX5Null()
            Me(Me.tableAnunciador.VACRCX5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACRCX6Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACRCX6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACRCX6Null()
            Me(Me.tableAnunciador.VACRCX6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACE1Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACE1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACE1Null()
            Me(Me.tableAnunciador.VACE1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACE2Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACE2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACE2Null()
            Me(Me.tableAnunciador.VACE2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACE3Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACE3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACE3Null()
            Me(Me.tableAnunciador.VACE3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACE4Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACE4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACE4Null()
            Me(Me.tableAnunciador.VACE4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACE5Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACE5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACE5Null()
            Me(Me.tableAnunciador.VACE5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACE6Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACE6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACE6Null()
            Me(Me.tableAnunciador.VACE6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACE7Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACE7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACE7Null()
            Me(Me.tableAnunciador.VACE7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACE8Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACE8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVACE8Null()
            Me(Me.tableAnunciador.VACE8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVACE9Null() As Boolean
            Return Me.IsNull(Me.tableAnunciador.VACE9Column)
        End Function
        
    End Class
    
End Class
