Partial Public Class dsAnunciador
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AnunciadorDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNomeProjeto = New Global.System.Data.DataColumn("NomeProjeto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomeProjeto)
            Me.columnIDAnunciador = New Global.System.Data.DataColumn("IDAnunciador", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDAnunciador)
            Me.columnNomeAnunciador = New Global.System.Data.DataColumn("NomeAnunciador", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomeAnunciador)
            Me.columnModelo = New Global.System.Data.DataColumn("Modelo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnModelo)
            Me.columnQtdePontos = New Global.System.Data.DataColumn("QtdePontos", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtdePontos)
            Me.columnFormacao = New Global.System.Data.DataColumn("Formacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFormacao)
            Me.columnFormacaoV = New Global.System.Data.DataColumn("FormacaoV", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFormacaoV)
            Me.columnFormacaoH = New Global.System.Data.DataColumn("FormacaoH", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFormacaoH)
            Me.columnConfigTeclado = New Global.System.Data.DataColumn("ConfigTeclado", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConfigTeclado)
            Me.columnSLAutomatica = New Global.System.Data.DataColumn("SLAutomatica", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSLAutomatica)
            Me.columnSLSimultanea = New Global.System.Data.DataColumn("SLSimultanea", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSLSimultanea)
            Me.columnTesteLuminoso = New Global.System.Data.DataColumn("TesteLuminoso", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTesteLuminoso)
            Me.columnTesteFuncional = New Global.System.Data.DataColumn("TesteFuncional", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTesteFuncional)
            Me.columnTesteLuminosoSonoro = New Global.System.Data.DataColumn("TesteLuminosoSonoro", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTesteLuminosoSonoro)
            Me.columnSleepSonoro = New Global.System.Data.DataColumn("SleepSonoro", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSleepSonoro)
            Me.columnSleepLuminoso = New Global.System.Data.DataColumn("SleepLuminoso", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSleepLuminoso)
            Me.columnSleepRemoto = New Global.System.Data.DataColumn("SleepRemoto", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSleepRemoto)
            Me.columnSireneInterna = New Global.System.Data.DataColumn("SireneInterna", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSireneInterna)
            Me.columnEntradaLogica = New Global.System.Data.DataColumn("EntradaLogica", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEntradaLogica)
            Me.columnMestreSincLeds = New Global.System.Data.DataColumn("MestreSincLeds", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMestreSincLeds)
            Me.columnRCX4Energ = New Global.System.Data.DataColumn("RCX4Energ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRCX4Energ)
            Me.columnRCX5Energ = New Global.System.Data.DataColumn("RCX5Energ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRCX5Energ)
            Me.columnRCX6Energ = New Global.System.Data.DataColumn("RCX6Energ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRCX6Energ)
            Me.columnE1Energ = New Global.System.Data.DataColumn("E1Energ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE1Energ)
            Me.columnE2Energ = New Global.System.Data.DataColumn("E2Energ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE2Energ)
            Me.columnE3Energ = New Global.System.Data.DataColumn("E3Energ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE3Energ)
            Me.columnE4Energ = New Global.System.Data.DataColumn("E4Energ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE4Energ)
            Me.columnE5Energ = New Global.System.Data.DataColumn("E5Energ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE5Energ)
            Me.columnE6Energ = New Global.System.Data.DataColumn("E6Energ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE6Energ)
            Me.columnE7Energ = New Global.System.Data.DataColumn("E7Energ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE7Energ)
            Me.columnE8Energ = New Global.System.Data.DataColumn("E8Energ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE8Energ)
            Me.columnE9Energ = New Global.System.Data.DataColumn("E9Energ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE9Energ)
            Me.columnRCX4Q = New Global.System.Data.DataColumn("RCX4Q", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRCX4Q)
            Me.columnRCX4QLQS = New Global.System.Data.DataColumn("RCX4QLQS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRCX4QLQS)
            Me.columnRCX4RE = New Global.System.Data.DataColumn("RCX4RE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRCX4RE)
            Me.columnRCX5Q = New Global.System.Data.DataColumn("RCX5Q", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRCX5Q)
            Me.columnRCX5QLQS = New Global.System.Data.DataColumn("RCX5QLQS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRCX5QLQS)
            Me.columnRCX5RE = New Global.System.Data.DataColumn("RCX5RE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRCX5RE)
            Me.columnRCX6Q = New Global.System.Data.DataColumn("RCX6Q", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRCX6Q)
            Me.columnRCX6QLQS = New Global.System.Data.DataColumn("RCX6QLQS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRCX6QLQS)
            Me.columnRCX6RE = New Global.System.Data.DataColumn("RCX6RE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRCX6RE)
            Me.columnE1Q = New Global.System.Data.DataColumn("E1Q", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE1Q)
            Me.columnE1QLQS = New Global.System.Data.DataColumn("E1QLQS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE1QLQS)
            Me.columnE2Q = New Global.System.Data.DataColumn("E2Q", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE2Q)
            Me.columnE2QLQS = New Global.System.Data.DataColumn("E2QLQS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE2QLQS)
            Me.columnE3Q = New Global.System.Data.DataColumn("E3Q", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE3Q)
            Me.columnE3QLQS = New Global.System.Data.DataColumn("E3QLQS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE3QLQS)
            Me.columnE4Q = New Global.System.Data.DataColumn("E4Q", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE4Q)
            Me.columnE4QLQS = New Global.System.Data.DataColumn("E4QLQS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE4QLQS)
            Me.columnE5Q = New Global.System.Data.DataColumn("E5Q", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE5Q)
            Me.columnE5QLQS = New Global.System.Data.DataColumn("E5QLQS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE5QLQS)
            Me.columnE6Q = New Global.System.Data.DataColumn("E6Q", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE6Q)
            Me.columnE6QLQS = New Global.System.Data.DataColumn("E6QLQS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE6QLQS)
            Me.columnE7Q = New Global.System.Data.DataColumn("E7Q", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE7Q)
            Me.columnE7QLQS = New Global.System.Data.DataColumn("E7QLQS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE7QLQS)
            Me.columnE8Q = New Global.System.Data.DataColumn("E8Q", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE8Q)
            Me.columnE8QLQS = New Global.System.Data.DataColumn("E8QLQS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE8QLQS)
            Me.columnE9Q = New Global.System.Data.DataColumn("E9Q", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE9Q)
            Me.columnE9QLQS = New Global.System.Data.DataColumn("E9QLQS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE9QLQS)
            Me.columnAlarmeQuitante = New Global.System.Data.DataColumn("AlarmeQuitante", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAlarmeQuitante)
            Me.columnRegistroEventos = New Global.System.Data.DataColumn("RegistroEventos", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistroEventos)
            Me.columnRTC = New Global.System.Data.DataColumn("RTC", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTC)
            Me.columnRTCSinc = New Global.System.Data.DataColumn("RTCSinc", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTCSinc)
            Me.columnIRIGB = New Global.System.Data.DataColumn("IRIGB", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIRIGB)
            Me.columnLedFalha = New Global.System.Data.DataColumn("LedFalha", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLedFalha)
            Me.columnTempoQS = New Global.System.Data.DataColumn("TempoQS", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTempoQS)
            Me.columnTempoQL = New Global.System.Data.DataColumn("TempoQL", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTempoQL)
            Me.columnModbus = New Global.System.Data.DataColumn("Modbus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnModbus)
            Me.columnDelay485 = New Global.System.Data.DataColumn("Delay485", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelay485)
            Me.columnEnderecoModbus = New Global.System.Data.DataColumn("EnderecoModbus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEnderecoModbus)
            Me.columnVelocidadeModbus = New Global.System.Data.DataColumn("VelocidadeModbus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVelocidadeModbus)
            Me.columnParidadeModbus = New Global.System.Data.DataColumn("ParidadeModbus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParidadeModbus)
            Me.columnBitsDadosModbus = New Global.System.Data.DataColumn("BitsDadosModbus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBitsDadosModbus)
            Me.columnStopBitsModbus = New Global.System.Data.DataColumn("StopBitsModbus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStopBitsModbus)
            Me.columnVDCModoISA = New Global.System.Data.DataColumn("VDCModoISA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCModoISA)
            Me.columnVDCAtividade = New Global.System.Data.DataColumn("VDCAtividade", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCAtividade)
            Me.columnVDCSireneInterna = New Global.System.Data.DataColumn("VDCSireneInterna", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCSireneInterna)
            Me.columnVDCFiltro = New Global.System.Data.DataColumn("VDCFiltro", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCFiltro)
            Me.columnVDCPrescaler = New Global.System.Data.DataColumn("VDCPrescaler", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCPrescaler)
            Me.columnVDCTon = New Global.System.Data.DataColumn("VDCTon", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCTon)
            Me.columnVDCToff = New Global.System.Data.DataColumn("VDCToff", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCToff)
            Me.columnVDCRCX4 = New Global.System.Data.DataColumn("VDCRCX4", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCRCX4)
            Me.columnVDCRCX5 = New Global.System.Data.DataColumn("VDCRCX5", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCRCX5)
            Me.columnVDCRCX6 = New Global.System.Data.DataColumn("VDCRCX6", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCRCX6)
            Me.columnVDCE1 = New Global.System.Data.DataColumn("VDCE1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCE1)
            Me.columnVDCE2 = New Global.System.Data.DataColumn("VDCE2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCE2)
            Me.columnVDCE3 = New Global.System.Data.DataColumn("VDCE3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCE3)
            Me.columnVDCE4 = New Global.System.Data.DataColumn("VDCE4", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCE4)
            Me.columnVDCE5 = New Global.System.Data.DataColumn("VDCE5", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCE5)
            Me.columnVDCE6 = New Global.System.Data.DataColumn("VDCE6", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCE6)
            Me.columnVDCE7 = New Global.System.Data.DataColumn("VDCE7", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCE7)
            Me.columnVDCE8 = New Global.System.Data.DataColumn("VDCE8", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCE8)
            Me.columnVDCE9 = New Global.System.Data.DataColumn("VDCE9", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCE9)
            Me.columnVDCJanelaTeclado = New Global.System.Data.DataColumn("VDCJanelaTeclado", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCJanelaTeclado)
            Me.columnVDCHabilitado = New Global.System.Data.DataColumn("VDCHabilitado", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDCHabilitado)
            Me.columnVACModoISA = New Global.System.Data.DataColumn("VACModoISA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACModoISA)
            Me.columnVACAtividade = New Global.System.Data.DataColumn("VACAtividade", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACAtividade)
            Me.columnVACSireneInterna = New Global.System.Data.DataColumn("VACSireneInterna", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACSireneInterna)
            Me.columnVACFiltro = New Global.System.Data.DataColumn("VACFiltro", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACFiltro)
            Me.columnVACPrescaler = New Global.System.Data.DataColumn("VACPrescaler", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACPrescaler)
            Me.columnVACTon = New Global.System.Data.DataColumn("VACTon", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACTon)
            Me.columnVACToff = New Global.System.Data.DataColumn("VACToff", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACToff)
            Me.columnVACRCX4 = New Global.System.Data.DataColumn("VACRCX4", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACRCX4)
            Me.columnVACRCX5 = New Global.System.Data.DataColumn("VACRCX5", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACRCX5)
            Me.columnVACRCX6 = New Global.System.Data.DataColumn("VACRCX6", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACRCX6)
            Me.columnVACE1 = New Global.System.Data.DataColumn("VACE1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACE1)
            Me.columnVACE2 = New Global.System.Data.DataColumn("VACE2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACE2)
            Me.columnVACE3 = New Global.System.Data.DataColumn("VACE3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACE3)
            Me.columnVACE4 = New Global.System.Data.DataColumn("VACE4", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACE4)
            Me.columnVACE5 = New Global.System.Data.DataColumn("VACE5", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACE5)
            Me.columnVACE6 = New Global.System.Data.DataColumn("VACE6", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACE6)
            Me.columnVACE7 = New Global.System.Data.DataColumn("VACE7", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACE7)
            Me.columnVACE8 = New Global.System.Data.DataColumn("VACE8", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACE8)
            Me.columnVACE9 = New Global.System.Data.DataColumn("VACE9", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACE9)
            Me.columnVACJanelaTeclado = New Global.System.Data.DataColumn("VACJanelaTeclado", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACJanelaTeclado)
            Me.columnVACHabilitado = New Global.System.Data.DataColumn("VACHabilitado", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVACHabilitado)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsAnunciadorKey1", New Global.System.Data.DataColumn() {Me.columnNomeAnunciador}, false))
            Me.columnNomeAnunciador.AllowDBNull = false
            Me.columnNomeAnunciador.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewAnunciadorRow() As AnunciadorRow
            Return CType(Me.NewRow,AnunciadorRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AnunciadorRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AnunciadorRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AnunciadorRowChanged(Me, New AnunciadorRowChangeEvent(CType(e.Row,AnunciadorRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AnunciadorRowChanging(Me, New AnunciadorRowChangeEvent(CType(e.Row,AnunciadorRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AnunciadorRowDeleted(Me, New AnunciadorRowChangeEvent(CType(e.Row,AnunciadorRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AnunciadorRowDeleting(Me, New AnunciadorRowChangeEvent(CType(e.Row,AnunciadorRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveAnunciadorRow(ByVal row As AnunciadorRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsAnunciador = New dsAnunciador()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "AnunciadorDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class AnunciadorRow
        Inherits Global.System.Data.DataRow
        
        Private tableAnunciador As AnunciadorDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAnunciador = CType(Me.Table,AnunciadorDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomeProjeto() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.NomeProjetoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NomeProjeto' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.NomeProjetoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDAnunciador() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.IDAnunciadorColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IDAnunciador' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.IDAnunciadorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomeAnunciador() As String
            Get
                Return CType(Me(Me.tableAnunciador.NomeAnunciadorColumn),String)
            End Get
            Set
                Me(Me.tableAnunciador.NomeAnunciadorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Modelo() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.ModeloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Modelo' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.ModeloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtdePontos() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.QtdePontosColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtdePontos' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.QtdePontosColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
