' Wraps the port and transmit calls of DLLME3011NET_111027 and mirrors each outcome in the main
' form's menu items, toolbar button and status bar. Opening and closing toggle boolIsOpened and
' enable menu items according to the current user's permissions. The two send methods store the
' reply bytes in BytesRx. The library signals failures through exception messages that hold codes.
' Some codes become status-bar text, some are ignored, and the rest are shown in a message box and
' appended to error.log. Each method except fcPortaDisponivel returns False on failure instead of
' throwing.
Imports DME111027NET
Public Class Envio

    ''' <summary>
    ''' Assigned only when a send returns normally, so after a failed send it still holds the
    ''' previous reply.
    ''' </summary>
    Public BytesRx() As Byte
    ''' <summary>
    ''' Set by fcAbrirPortaComunicacao and cleared by fcFecharPortaComunicacao.
    ''' </summary>
    Private boolIsOpened As Boolean = False

    ''' <summary>
    ''' Setting this changes only the flag and makes no port call.
    ''' </summary>
    Public Property IsOpened() As Boolean
        Get
            Return boolIsOpened
        End Get
        Set(ByVal Value As Boolean)
            boolIsOpened = Value
        End Set
    End Property

    ''' <summary>
    ''' Opens the port of the saved settings (PortaComunicacao, Velocidade, Paridade, BitsDados,
    ''' StopBits). While it is open the port settings can't change and the clock can be set.
    ''' </summary>
    Public Function fcAbrirPortaComunicacao() As Boolean
        Try
            ' The settings come from the Global module's fields, which must be filled before this
            ' call.
            DLLME3011NET_111027.AbrirPortaComunicacao(PortaComunicacao, Velocidade, Paridade, BitsDados, StopBits)
            ' The flag is set only after the library call returns, so a failed open leaves it
            ' unchanged.
            boolIsOpened = True
            ' The clock menu item is enabled only when the user's AjusteRelogio equals 1. Closing
            ' the port always disables it.
            If UsuarioAtual.AjusteRelogio = 1 Then
                [Global].frmPrincipalEX.mnuItAjusteRelogio.Enabled = True
            Else
                [Global].frmPrincipalEX.mnuItAjusteRelogio.Enabled = False
            End If
            ' The communication settings menu stays disabled while the port is open, so the
            ' settings cannot change under an open port.
            [Global].frmPrincipalEX.mnuItCom.Enabled = False
            ' Image index 4 marks the open state; fcFecharPortaComunicacao sets 5 for closed.
            [Global].frmPrincipalEX.TBBtPortaCom.ImageIndex = 4
            [Global].frmPrincipalEX.TBBtPortaCom.ToolTipText = vetTextosIdioma(126)

            [Global].frmPrincipalEX.SBPAviso.Text = vetTextosIdioma(18) & ": " & vetTextosIdioma(126)

            Return True
        Catch thEx As System.Threading.ThreadAbortException
            Return False
        Catch Ex As Exception
            ' The library's error code arrives as the exception message. For "003" or "004" the
            ' code is appended to the status text after " > ".
            Select Case Ex.Message
                Case "003", "004"
                    [Global].frmPrincipalEX.SBPAviso.Text = vetTextosIdioma(18) & ": " & vetTextosIdioma(200) & " > " & Ex.Message
                Case Else
                    MsgBox(Ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
                    ' Every other error is appended in Unicode to error.log with the current time
                    ' and the full exception text.
                    With New IO.StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
                        .WriteLine(Now() & "  -  " & Ex.ToString)
                        .Close()
                    End With
            End Select

            Return False
        End Try
    End Function

    Public Function fcFecharPortaComunicacao() As Boolean
        Try
            ' boolIsOpened is cleared only if the library close succeeds.
            DLLME3011NET_111027.FecharPortaComunicacao()
            boolIsOpened = False
            [Global].frmPrincipalEX.mnuItAjusteRelogio.Enabled = False
            [Global].frmPrincipalEX.TBBtPortaCom.ImageIndex = 5
            [Global].frmPrincipalEX.TBBtPortaCom.ToolTipText = vetTextosIdioma(127)
            ' Re-enables the communication settings menu only for users whose EditarComunicacao
            ' equals 1.
            If UsuarioAtual.EditarComunicacao = 1 Then
                [Global].frmPrincipalEX.mnuItCom.Enabled = True
            Else
                [Global].frmPrincipalEX.mnuItCom.Enabled = False
            End If

            [Global].frmPrincipalEX.SBPAviso.Text = vetTextosIdioma(18) & ": " & vetTextosIdioma(127)

            Return True
        Catch thEx As System.Threading.ThreadAbortException
            Return False
        Catch Ex As Exception
            Select Case Ex.Message
                Case "003", "004"
                    [Global].frmPrincipalEX.SBPAviso.Text = vetTextosIdioma(18) & ": " & vetTextosIdioma(200) & " > " & Ex.Message
                Case Else
                    MsgBox(Ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
                    With New IO.StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
                        .WriteLine(Now() & "  -  " & Ex.ToString)
                        .Close()
                    End With
            End Select

            Return False
        End Try
    End Function

    Public Function fcEnviarDadosConfig(ByVal Comando As Char, ByVal Parametro1 As Integer, ByVal Parametro2 As Integer, ByVal Parametro3 As Integer) As Boolean
        Try
            ' The reply replaces BytesRx. The status bar shows text 204 only after a normal
            ' return.
            BytesRx = DLLME3011NET_111027.TransmiteDadosConfig(0, Comando, Parametro1, Parametro2, Parametro3)
            [Global].frmPrincipalEX.SBPAviso.Text = vetTextosIdioma(18) & ": " & vetTextosIdioma(204)

            Return True
        Catch thEx As System.Threading.ThreadAbortException
            Return False
        Catch Ex As Exception
            Select Case Ex.Message
                ' "001" and "002" share text 201 in the status bar and differ in the second text
                ' (202 or 203).
                Case "001"
                    [Global].frmPrincipalEX.SBPAviso.Text = vetTextosIdioma(18) & ": " & vetTextosIdioma(201) & " " & vetTextosIdioma(202)
                Case "002"
                    [Global].frmPrincipalEX.SBPAviso.Text = vetTextosIdioma(18) & ": " & vetTextosIdioma(201) & " " & vetTextosIdioma(203)
                ' This empty case swallows codes "008", "009" and "006": the method returns False
                ' with no message, status change or log entry.
                Case "008", "009", "006"
                Case Else
                    MsgBox(Ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
                    With New IO.StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
                        .WriteLine(Now() & "  -  " & Ex.ToString)
                        .Close()
                    End With
            End Select

            Return False
        End Try
    End Function

    Public Function fcEnviarDadosView(ByVal Broadcast As Boolean, ByVal Comando As Integer, ByVal Byte1 As Integer, ByVal Byte2 As Integer, ByVal Byte3 As Integer, ByVal Byte4 As Integer, ByVal Byte5 As Integer, ByVal Byte6 As Integer, ByVal Byte7 As Integer, ByVal Byte8 As Integer) As Boolean
        Try
            ' The leading 0 and the trailing 4, 0, 3 are fixed on every call; only Broadcast,
            ' Comando and the eight byte values vary.
            BytesRx = DLLME3011NET_111027.TransmiteDadosSELBEVIO(0, Broadcast, Comando, Byte1, Byte2, Byte3, Byte4, Byte5, Byte6, Byte7, Byte8, 4, 0, 3)
            [Global].frmPrincipalEX.SBPAviso.Text = vetTextosIdioma(18) & ": " & vetTextosIdioma(204)

            Return True
        Catch thEx As System.Threading.ThreadAbortException
            Return False
        Catch Ex As Exception
            Select Case Ex.Message
                Case "001"
                    [Global].frmPrincipalEX.SBPAviso.Text = vetTextosIdioma(18) & ": " & vetTextosIdioma(201) & " " & vetTextosIdioma(202)
                Case "002"
                    [Global].frmPrincipalEX.SBPAviso.Text = vetTextosIdioma(18) & ": " & vetTextosIdioma(201) & " " & vetTextosIdioma(203)
                ' As in fcEnviarDadosConfig, these three codes fail silently and give False.
                Case "008", "009", "006"
                Case Else
                    MsgBox(Ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
                    With New IO.StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding)
                        .WriteLine(Now() & "  -  " & Ex.ToString)
                        .Close()
                    End With
            End Select

            Return False
        End Try
    End Function

    Public Function fcPortaDisponivel(ByVal Porta As Integer) As Boolean
        ' There is no Try here, so a library exception reaches the caller, unlike the other
        ' methods of this class.
        fcPortaDisponivel = DLLME3011NET_111027.PortaDisponivel(Porta)
    End Function

End Class
