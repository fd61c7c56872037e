Option Strict Off
Option Explicit On

Partial Public Class dsAnunciador
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AnunciadorRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Formacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.FormacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Formacao' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.FormacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FormacaoV() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.FormacaoVColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FormacaoV' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.FormacaoVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FormacaoH() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.FormacaoHColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FormacaoH' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.FormacaoHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConfigTeclado() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.ConfigTecladoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConfigTeclado' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.ConfigTecladoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SLAutomatica() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.SLAutomaticaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SLAutomatica' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.SLAutomaticaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SLSimultanea() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.SLSimultaneaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SLSimultanea' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.SLSimultaneaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TesteLuminoso() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.TesteLuminosoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TesteLuminoso' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.TesteLuminosoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TesteFuncional() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.TesteFuncionalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TesteFuncional' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.TesteFuncionalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TesteLuminosoSonoro() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.TesteLuminosoSonoroColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TesteLuminosoSonoro' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.TesteLuminosoSonoroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SleepSonoro() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.SleepSonoroColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SleepSonoro' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.SleepSonoroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SleepLuminoso() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.SleepLuminosoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SleepLuminoso' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.SleepLuminosoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SleepRemoto() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.SleepRemotoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SleepRemoto' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.SleepRemotoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SireneInterna() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.SireneInternaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SireneInterna' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.SireneInternaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EntradaLogica() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.EntradaLogicaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EntradaLogica' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.EntradaLogicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MestreSincLeds() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.MestreSincLedsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MestreSincLeds' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.MestreSincLedsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RCX4Energ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RCX4EnergColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RCX4Energ' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RCX4EnergColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RCX5Energ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RCX5EnergColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RCX5Energ' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RCX5EnergColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RCX6Energ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RCX6EnergColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RCX6Energ' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RCX6EnergColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E1Energ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E1EnergColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E1Energ' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E1EnergColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E2Energ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E2EnergColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E2Energ' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E2EnergColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E3Energ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E3EnergColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E3Energ' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E3EnergColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E4Energ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E4EnergColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E4Energ' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E4EnergColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E5Energ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E5EnergColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E5Energ' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E5EnergColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E6Energ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E6EnergColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E6Energ' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E6EnergColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E7Energ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E7EnergColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E7Energ' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E7EnergColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E8Energ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E8EnergColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E8Energ' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E8EnergColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E9Energ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E9EnergColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E9Energ' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E9EnergColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RCX4Q() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RCX4QColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RCX4Q' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RCX4QColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RCX4QLQS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RCX4QLQSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RCX4QLQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RCX4QLQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RCX4RE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RCX4REColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RCX4RE' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RCX4REColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RCX5Q() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RCX5QColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RCX5Q' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RCX5QColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RCX5QLQS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RCX5QLQSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RCX5QLQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RCX5QLQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RCX5RE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RCX5REColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RCX5RE' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RCX5REColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RCX6Q() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RCX6QColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RCX6Q' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RCX6QColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RCX6QLQS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RCX6QLQSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RCX6QLQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RCX6QLQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RCX6RE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.RCX6REColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RCX6RE' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.RCX6REColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E1Q() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E1QColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E1Q' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E1QColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E1QLQS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E1QLQSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E1QLQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E1QLQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E2Q() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E2QColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E2Q' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E2QColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E2QLQS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E2QLQSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E2QLQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E2QLQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E3Q() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E3QColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E3Q' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E3QColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E3QLQS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E3QLQSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E3QLQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E3QLQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E4Q() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E4QColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E4Q' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E4QColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E4QLQS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E4QLQSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E4QLQS' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E4QLQSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E5Q() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAnunciador.E5QColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E5Q' in table 'Anunciador' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnunciador.E5QColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
