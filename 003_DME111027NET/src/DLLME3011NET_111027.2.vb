' The library's missing senders: config letters (TransmiteDadosConfig), Mauell, Modbus (ME3011B
' frames and the generic request), and the exchange on moRS232Temp they share.
Partial Public Class DLLME3011NET_111027

#Region "  Envio  "

    ''' <summary>
    ''' Config letter to the panel: [letra, P1, P2, P3, crcLo, crcHi]; the reply has the same shape,
    ''' [letra, d1, d2, d3, crcLo, crcHi]. Returns Nothing when the port is not open.
    ''' </summary>
    Public Shared Function TransmiteDadosConfig(ByVal Anunciador As Integer, ByVal Comando As Char, _
                                                ByVal Parametro1 As Integer, ByVal Parametro2 As Integer, _
                                                ByVal Parametro3 As Integer) As Byte()
        Dim vetResposta() As Byte = Nothing
        Try
            moRS232Temp = vetRS232(vetIndicePortas(Anunciador))
            If moRS232Temp.IsOpen Then
                Dim vetEnvio(5) As Byte
                vetEnvio(0) = Convert.ToByte(AscW(Comando))
                vetEnvio(1) = Convert.ToByte(Parametro1)
                vetEnvio(2) = Convert.ToByte(Parametro2)
                vetEnvio(3) = Convert.ToByte(Parametro3)
                fcME3011BModbus_RecalculaCRC(vetEnvio)

                vetResposta = fcEnviaRecebe(vetEnvio, 6)
                fcConfereResposta(vetEnvio, vetResposta, 6)
            End If
            Return vetResposta

        Catch exp As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The Modbus path of a SELBEVIO panel: the generic request, whatever the panel's Modelo (Broadcast,
    ''' Comando and Byte1..byte8 have no place in it). It reads no panel array, so it works after the
    ''' single-port open. Returns Nothing when the port is not open.
    ''' </summary>
    Public Shared Function TransmiteDadosSELBEVIO(ByVal Anunciador As Integer, _
                                          ByVal Broadcast As Boolean, _
                                          ByVal Comando As Integer, _
                                          ByVal Byte1 As Integer, _
                                          ByVal Byte2 As Integer, _
                                          ByVal Byte3 As Integer, _
                                          ByVal Byte4 As Integer, _
                                          ByVal Byte5 As Integer, _
                                          ByVal Byte6 As Integer, _
                                          ByVal Byte7 As Integer, _
                                          ByVal byte8 As Integer, _
                                          Optional ByVal FunctionCode As Integer = 4, _
                                          Optional ByVal DataAddress As Integer = 0, _
                                          Optional ByVal RegistryQuantity As Integer = 3) As Byte()
        Dim vetResposta() As Byte = Nothing
        Try
            moRS232Temp = vetRS232(vetIndicePortas(Anunciador))
            If moRS232Temp.IsOpen Then
                vetResposta = EnvioMODBUS_Gen(Anunciador, FunctionCode, DataAddress, RegistryQuantity)
            End If
            Return vetResposta

        Catch exp As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Mauell telegram: [Comando, Byte1..byte8, crcLo, crcHi]; the reply has the same shape,
    ''' [Comando, eight data bytes, crcLo, crcHi].
    ''' </summary>
    Private Shared Function EnvioMAUELL(ByVal Comando As Integer, ByVal Byte1 As Integer, ByVal Byte2 As Integer, _
                                        ByVal Byte3 As Integer, ByVal Byte4 As Integer, ByVal Byte5 As Integer, _
                                        ByVal Byte6 As Integer, ByVal Byte7 As Integer, ByVal byte8 As Integer) As Byte()
        Dim vetResposta() As Byte
        Try
            Dim vetEnvio() As Byte = {Convert.ToByte(Comando), Convert.ToByte(Byte1), Convert.ToByte(Byte2), _
                                      Convert.ToByte(Byte3), Convert.ToByte(Byte4), Convert.ToByte(Byte5), _
                                      Convert.ToByte(Byte6), Convert.ToByte(Byte7), Convert.ToByte(byte8), 0, 0}
            fcME3011BModbus_RecalculaCRC(vetEnvio)

            vetResposta = fcEnviaRecebe(vetEnvio, 11)
            fcConfereResposta(vetEnvio, vetResposta, 11)
            Return vetResposta

        Catch exp As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Modelo "0" has no frames of its own in the code; it is sent with the ME3011B frames.
    ''' </summary>
    Private Shared Function EnvioMODBUS_a(ByVal Anunciador As Integer, ByVal Broadcast As Boolean, ByVal Comando As Integer, _
                                          ByVal Byte1 As Integer, ByVal Byte2 As Integer, ByVal Byte3 As Integer, _
                                          ByVal Byte4 As Integer, ByVal Byte5 As Integer, ByVal Byte6 As Integer, _
                                          ByVal Byte7 As Integer, ByVal byte8 As Integer) As Byte()
        Return EnvioMODBUS_b(Anunciador, Broadcast, Comando, Byte1, Byte2, Byte3, Byte4, Byte5, Byte6, Byte7, byte8)
    End Function

    ''' <summary>
    ''' ME3011B frames, slave address Anunciador + 1 (0 when Broadcast: sent, no reply awaited, Nothing
    ''' returned). A Comando with no frame throws "008".
    ''' </summary>
    Private Shared Function EnvioMODBUS_b(ByVal Anunciador As Integer, ByVal Broadcast As Boolean, ByVal Comando As Integer, _
                                          ByVal Byte1 As Integer, ByVal Byte2 As Integer, ByVal Byte3 As Integer, _
                                          ByVal Byte4 As Integer, ByVal Byte5 As Integer, ByVal Byte6 As Integer, _
                                          ByVal Byte7 As Integer, ByVal byte8 As Integer) As Byte()
        Dim vetEnvio(7) As Byte
        Dim nResposta As Integer

        Try
            vetEnvio(0) = If(Broadcast, 0, Convert.ToByte(Anunciador + 1))

            Select Case Comando
                Case 51
                    fcME3011BModbusComando51(vetEnvio, Byte1, Byte2, Byte3, Byte4, Byte5, Byte6, Byte7, byte8)
                    nResposta = 8
                Case 53, 54
                    fcME3011BModbusComando53_54(vetEnvio, Comando, byte8)
                    nResposta = 8
                Case 55
                    fcME3011BModbusComando55(vetEnvio)
                    nResposta = 13
                Case 60
                    fcME3011BModbusComando60(vetEnvio)
                    nResposta = 13
                Case 57, 121, 185, 249
                    fcME3011BModbusComando57_121_185_249(vetEnvio, Comando)
                    nResposta = 21
                Case 58, 122, 186, 250
                    fcME3011BModbusComando58_122_186_250(vetEnvio, Comando, Byte1)
                    nResposta = 21
                Case 59, 123, 187, 251
                    ' The helper's result is the number of registers the panel's points fill; the
                    ' quantity is patched to it.
                    vetEnvio(5) = Convert.ToByte(fcME3011BModbusComando59_123_187_251(vetEnvio, Comando, _vetAnunciadores(Anunciador).QtdePontos))
                    fcME3011BModbus_RecalculaCRC(vetEnvio)
                    nResposta = 5 + 2 * vetEnvio(5)
                Case Else
                    Throw New Exception("008")
            End Select

            Return fcEnviaRecebeModbus(vetEnvio, nResposta)

        Catch exp As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Generic request [Anunciador + 1, FunctionCode, DataAddress, RegistryQuantity, crc]; the reply
    ''' length follows from the function code.
    ''' </summary>
    Private Shared Function EnvioMODBUS_Gen(ByVal Anunciador As Integer, ByVal FunctionCode As Integer, _
                                            ByVal DataAddress As Integer, ByVal RegistryQuantity As Integer) As Byte()
        Dim nResposta As Integer
        Try
            Dim vetEnvio() As Byte = {Convert.ToByte(Anunciador + 1), Convert.ToByte(FunctionCode), _
                                      Convert.ToByte(DataAddress >> 8), Convert.ToByte(DataAddress And &HFF), _
                                      Convert.ToByte(RegistryQuantity >> 8), Convert.ToByte(RegistryQuantity And &HFF), 0, 0}
            fcME3011BModbus_RecalculaCRC(vetEnvio)

            Select Case FunctionCode
                Case 1, 2
                    nResposta = 5 + (RegistryQuantity + 7) \ 8
                Case 3, 4
                    nResposta = 5 + 2 * RegistryQuantity
                Case Else
                    nResposta = 8
            End Select

            Return fcEnviaRecebeModbus(vetEnvio, nResposta)

        Catch exp As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Modbus exchange: nothing read for the broadcast address 0; an exception reply (FC + 0x80)
    ''' throws "006"; otherwise the reply must echo address and function code.
    ''' </summary>
    Private Shared Function fcEnviaRecebeModbus(ByVal vetEnvio() As Byte, ByVal nResposta As Integer) As Byte()
        Dim vetResposta() As Byte
        Try
            If vetEnvio(0) = 0 Then
                moRS232Temp.ClearAllBuffers()
                moRS232Temp.Write(vetEnvio)
                Return Nothing
            End If

            vetResposta = fcEnviaRecebe(vetEnvio, nResposta)
            If vetResposta.Length = 5 AndAlso vetResposta(1) = (vetEnvio(1) Or &H80) AndAlso fcVerificaCRCRecebido(vetResposta) Then
                Throw New Exception("006")
            End If
            fcConfereResposta(vetEnvio, vetResposta, nResposta)
            If vetResposta(1) <> vetEnvio(1) Then Throw New Exception("002")

            Return vetResposta

        Catch exp As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Writes the frame on moRS232Temp and reads up to nResposta bytes, waiting at most Timeout for
    ''' each; no byte at all throws "001".
    ''' </summary>
    Private Shared Function fcEnviaRecebe(ByVal vetEnvio() As Byte, ByVal nResposta As Integer) As Byte()
        Dim vetResposta() As Byte
        Try
            moRS232Temp.ClearAllBuffers()
            moRS232Temp.Write(vetEnvio)
            vetResposta = moRS232Temp.Read(nResposta)
            If vetResposta.Length = 0 Then Throw New Exception("001")
            Return vetResposta

        Catch exp As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' A short reply, a bad CRC or a first byte other than the request's throws "002".
    ''' </summary>
    Private Shared Sub fcConfereResposta(ByVal vetEnvio() As Byte, ByVal vetResposta() As Byte, ByVal nResposta As Integer)
        If vetResposta.Length < nResposta OrElse Not fcVerificaCRCRecebido(vetResposta) OrElse vetResposta(0) <> vetEnvio(0) Then
            Throw New Exception("002")
        End If
    End Sub

#End Region

End Class
