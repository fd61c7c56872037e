Partial Public Class dsAnunciador
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AnunciadorRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACModoISA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACModoISAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACModoISA' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACModoISAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACAtividade() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACAtividadeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACAtividade' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACAtividadeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACSireneInterna() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACSireneInternaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACSireneInterna' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACSireneInternaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACFiltro() As Double
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACFiltroColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACFiltro' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACFiltroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACPrescaler() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACPrescalerColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACPrescaler' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACPrescalerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACTon() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACTonColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACTon' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACTonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACToff() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACToffColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACToff' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACToffColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACRCX4() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACRCX4Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACRCX4' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACRCX4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACRCX5() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACRCX5Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACRCX5' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACRCX5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACRCX6() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACRCX6Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACRCX6' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACRCX6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACE1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACE1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACE1' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACE2() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACE2Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACE2' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACE3() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACE3Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACE3' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACE3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACE4() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACE4Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACE4' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACE4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACE5() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACE5Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACE5' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACE5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACE6() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACE6Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACE6' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACE6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACE7() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACE7Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACE7' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACE7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACE8() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACE8Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACE8' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACE8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACE9() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACE9Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACE9' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACE9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACJanelaTeclado() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACJanelaTecladoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACJanelaTeclado' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACJanelaTecladoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VACHabilitado() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.VACHabilitadoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VACHabilitado' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.VACHabilitadoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomeProjetoNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.NomeProjetoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomeProjetoNull()
            Me(Me.tableAnunciador.NomeProjetoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDAnunciadorNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.IDAnunciadorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDAnunciadorNull()
            Me(Me.tableAnunciador.IDAnunciadorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsModeloNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.ModeloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetModeloNull()
            Me(Me.tableAnunciador.ModeloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtdePontosNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.QtdePontosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtdePontosNull()
            Me(Me.tableAnunciador.QtdePontosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFormacaoNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.FormacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFormacaoNull()
            Me(Me.tableAnunciador.FormacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFormacaoVNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.FormacaoVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFormacaoVNull()
            Me(Me.tableAnunciador.FormacaoVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFormacaoHNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.FormacaoHColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFormacaoHNull()
            Me(Me.tableAnunciador.FormacaoHColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConfigTecladoNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.ConfigTecladoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConfigTecladoNull()
            Me(Me.tableAnunciador.ConfigTecladoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSLAutomaticaNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.SLAutomaticaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSLAutomaticaNull()
            Me(Me.tableAnunciador.SLAutomaticaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSLSimultaneaNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.SLSimultaneaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSLSimultaneaNull()
            Me(Me.tableAnunciador.SLSimultaneaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTesteLuminosoNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.TesteLuminosoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTesteLuminosoNull()
            Me(Me.tableAnunciador.TesteLuminosoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTesteFuncionalNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.TesteFuncionalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTesteFuncionalNull()
            Me(Me.tableAnunciador.TesteFuncionalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTesteLuminosoSonoroNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.TesteLuminosoSonoroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTesteLuminosoSonoroNull()
            Me(Me.tableAnunciador.TesteLuminosoSonoroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSleepSonoroNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.SleepSonoroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSleepSonoroNull()
            Me(Me.tableAnunciador.SleepSonoroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSleepLuminosoNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.SleepLuminosoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSleepLuminosoNull()
            Me(Me.tableAnunciador.SleepLuminosoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSleepRemotoNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.SleepRemotoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSleepRemotoNull()
            Me(Me.tableAnunciador.SleepRemotoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSireneInternaNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.SireneInternaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSireneInternaNull()
            Me(Me.tableAnunciador.SireneInternaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEntradaLogicaNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.EntradaLogicaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEntradaLogicaNull()
            Me(Me.tableAnunciador.EntradaLogicaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMestreSincLedsNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.MestreSincLedsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMestreSincLedsNull()
            Me(Me.tableAnunciador.MestreSincLedsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRCX4EnergNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RCX4EnergColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRCX4EnergNull()
            Me(Me.tableAnunciador.RCX4EnergColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRCX5EnergNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RCX5EnergColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRCX5EnergNull()
            Me(Me.tableAnunciador.RCX5EnergColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRCX6EnergNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RCX6EnergColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRCX6EnergNull()
            Me(Me.tableAnunciador.RCX6EnergColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE1EnergNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E1EnergColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE1EnergNull()
            Me(Me.tableAnunciador.E1EnergColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE2EnergNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E2EnergColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE2EnergNull()
            Me(Me.tableAnunciador.E2EnergColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE3EnergNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E3EnergColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE3EnergNull()
            Me(Me.tableAnunciador.E3EnergColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE4EnergNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E4EnergColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE4EnergNull()
            Me(Me.tableAnunciador.E4EnergColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE5EnergNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E5EnergColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE5EnergNull()
            Me(Me.tableAnunciador.E5EnergColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE6EnergNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E6EnergColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE6EnergNull()
            Me(Me.tableAnunciador.E6EnergColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE7EnergNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E7EnergColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE7EnergNull()
            Me(Me.tableAnunciador.E7EnergColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE8EnergNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E8EnergColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE8EnergNull()
            Me(Me.tableAnunciador.E8EnergColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE9EnergNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.E9EnergColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE9EnergNull()
            Me(Me.tableAnunciador.E9EnergColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRCX4QNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RCX4QColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRCX4QNull()
            Me(Me.tableAnunciador.RCX4QColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRCX4QLQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RCX4QLQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRCX4QLQSNull()
            Me(Me.tableAnunciador.RCX4QLQSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRCX4RENull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RCX4REColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRCX4RENull()
            Me(Me.tableAnunciador.RCX4REColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRCX5QNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RCX5QColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRCX5QNull()
            Me(Me.tableAnunciador.RCX5QColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRCX5QLQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RCX5QLQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRCX5QLQSNull()
            Me(Me.tableAnunciador.RCX5QLQSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRCX5RENull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RCX5REColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRCX5RENull()
            Me(Me.tableAnunciador.RCX5REColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRCX6QNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RCX6QColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRCX6QNull()
            Me(Me.tableAnunciador.RCX6QColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRCX6QLQSNull() As Boolean
            Return Me.IsNull(Me.tableAnunciador.RCX6QLQSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRCX6QLQSNull()
            Me(Me.tableAnunciador.RCX6QLQSColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
