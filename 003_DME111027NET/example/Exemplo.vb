' Example of the library's panel-array calls: two panels on one port (ME3011 stand-in), a Mauell and
' a Modbus exchange, replies printed. Start: mono Exemplo.exe [COMn]   (default COM1)

Module Exemplo

    ' A panel as the library reads it (late bound).
    Public Class Painel
        Public PortaComunicacao As String
        Public VelocidadePorta As Integer = 9600
        Public BitsDadosPorta As Integer = 8
        Public BitsParadaPorta As Integer = 1
        Public ParidadePorta As Integer = 0
        Public Protocolo As String
        Public Modelo As String
        Public QtdePontos As Integer = 60
    End Class

    Function Main(ByVal args() As String) As Integer
        Dim stPorta As String = If(args.Length > 0, args(0), "COM1")
        ' Panel 0: Modbus, generic request (Modelo "2"), slave address 1; panel 1: Mauell.
        Dim vetPaineis() As Object = {New Painel With {.PortaComunicacao = stPorta, .Protocolo = "SELBEVIO", .Modelo = "2"}, _
                                      New Painel With {.PortaComunicacao = stPorta, .Protocolo = "MAUELL", .Modelo = "1"}}
        Try
            DLLME3011NET_111027.AbrirPortaComunicacao(vetPaineis)

            ' Mauell 51 writes eight bytes (the panel's registers 0 to 3).
            Mostra("Mauell 51 write 11..88", DLLME3011NET_111027.TransmiteDadosMAUELL(0, False, 51, &H11, &H22, &H33, &H44, &H55, &H66, &H77, &H88))
            ' Modbus: read holding registers 0 to 3 back from panel 0.
            Mostra("Modbus FC3 read 0..3", DLLME3011NET_111027.TransmiteDados(0, False, 0, 0, 0, 0, 0, 0, 0, 0, 0, 3, 0, 4))
            ' Panel 1 goes the Mauell path by its Protocolo: 53 sets coil 0x3C (byte8 16).
            Mostra("Mauell 53 set SINC", DLLME3011NET_111027.TransmiteDados(1, False, 53, 0, 0, 0, 0, 0, 0, 0, 16))
            ' Modbus: read coils 0x3C to 0x3E from panel 0.
            Mostra("Modbus FC1 read coils 3C..3E", DLLME3011NET_111027.TransmiteDados(0, False, 0, 0, 0, 0, 0, 0, 0, 0, 0, 1, &H3C, 3))

            DLLME3011NET_111027.FecharPortaComunicacao()
            Return 0
        Catch ex As Exception
            Console.WriteLine("error " & ex.Message & If(ex.HelpLink Is Nothing, "", " (" & ex.HelpLink & ")"))
            DLLME3011NET_111027.FecharPortaComunicacao()
            Return 1
        End Try
    End Function

    Private Sub Mostra(ByVal stPedido As String, ByVal vetResposta() As Byte)
        Console.WriteLine(stPedido & ": " & If(vetResposta Is Nothing, "(nothing)", BitConverter.ToString(vetResposta)))
    End Sub

End Module
