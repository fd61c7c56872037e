' Opens and tracks the serial ports used to reach the entries of a device list, sends each
' transmission through the right port and sender routine, and builds Modbus RTU request frames
' with their CRC-16 for the numbered commands. An open call first closes any ports the class
' already holds. It then fills vetRS232 from slot 1 and records in vetIndicePortas which slot each
' entry uses, so entries that share a COM port share one Rs232. Transmit calls find their port
' through that map, so an open call must come before any transmission. The frame builders write
' function code, address and quantity into an array the caller supplies and put the CRC from
' fcCalculoCRC in its last two bytes; fcVerificaCRCRecebido runs the same check on replies.
Imports System.IO.Ports

Partial Public Class DLLME3011NET_111027

#Region "[Variáveis de Classe]"
    ''' <summary>
    ''' Entries passed to the list overload. They are read late-bound for port settings, Protocolo
    ''' and Modelo, and indexed by the same Anunciador number that indexes vetIndicePortas.
    ''' </summary>
    Private Shared _vetAnunciadores() As Object

    ''' <summary>
    ''' For entry i, the vetRS232 slot that holds its port. Values start at 1.
    ''' </summary>
    Private Shared vetIndicePortas() As Integer = Nothing
    ''' <summary>
    ''' Open ports, filled in order from slot 1. Slot 0 is never used, so the first Nothing slot
    ''' marks the end of the opened ports.
    ''' </summary>
    Private Shared vetRS232() As Rs232 = Nothing

    ''' <summary>
    ''' Port chosen by the latest transmit call. It is shared across all calls.
    ''' </summary>
    Private Shared moRS232Temp As Rs232
    ''' <summary>
    ''' Number of ports opened by the current list open, which is also the last filled slot.
    ''' </summary>
    Private Shared indx As Integer = 0
#End Region

#Region "  Funções Gerais  "

    ''' <summary>
    ''' Opens one Rs232 for each distinct COM port among the entries and returns True. On failure it
    ''' closes the ports it already opened, puts the port name in the exception's HelpLink and
    ''' rethrows.
    ''' </summary>
    Public Shared Function AbrirPortaComunicacao(ByRef vetAnunciadores() As Object)
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim strPorta As String

        Try
            indx = 0
            _vetAnunciadores = vetAnunciadores
            ' Ports from an earlier open are flushed and closed first. Errors are ignored so that
            ' a stale or already closed port does not block reopening.
            If Not vetRS232 Is Nothing Then
                For i = 0 To vetRS232.Length - 1
                    If Not vetRS232(i) Is Nothing Then
                        Dim moRS232Antigo As Rs232 = vetRS232(i)
                        Try
                            moRS232Antigo.ClearAllBuffers()
                            moRS232Antigo.Close()
                        Catch ex As Exception
                        End Try
                    End If
                Next i
            End If

            ' Length+1 elements, so slots 1..Length can hold one port per entry if no ports are
            ' shared, while slot 0 stays empty.
            ReDim vetRS232(_vetAnunciadores.Length)

            ReDim vetIndicePortas(_vetAnunciadores.Length - 1)

            Dim moRS232 As Rs232

            For i = 0 To _vetAnunciadores.Length - 1
                For j = 0 To vetIndicePortas.Length - 1
                    ' Slots fill in order, so the first empty slot ends the search of the ports
                    ' opened so far.
                    If vetRS232(j + 1) Is Nothing Then Exit For

                    ' Mid(...,4) drops the first three characters, so "COM3" gives "3", which is
                    ' compared with the numeric Port. On a match the entry reuses that slot and no
                    ' new port is created.
                    If vetRS232(j + 1).Port = Mid(_vetAnunciadores(i).PortaComunicacao, 4) Then
                        vetIndicePortas(i) = j + 1
                        GoTo ProxNavega
                    End If
                Next j

                moRS232 = New Rs232

                vetRS232(indx + 1) = moRS232

                With moRS232
                    .Port = CInt(Mid(_vetAnunciadores(i).PortaComunicacao, 4))
                    .BaudRate = _vetAnunciadores(i).VelocidadePorta
                    .DataBit = _vetAnunciadores(i).BitsDadosPorta

                    ' Stop-bit values other than 1 or 2 leave the Rs232 default in place.
                    Select Case _vetAnunciadores(i).BitsParadaPorta
                        Case 1
                            .StopBit = Rs232.DataStopBit.StopBit_1
                        Case 2
                            .StopBit = Rs232.DataStopBit.StopBit_2
                    End Select

                    ' Parity 0 is none, 1 is odd and 2 is even. Any other value leaves the default
                    ' in place.
                    Select Case _vetAnunciadores(i).ParidadePorta
                        Case 0
                            .Parity = Rs232.DataParity.Parity_None
                        Case 1
                            .Parity = Rs232.DataParity.Parity_Odd
                        Case 2
                            .Parity = Rs232.DataParity.Parity_Even
                    End Select

                    .Timeout = 300
                End With

                ' Kept so the Catch can report which port was being set up when the failure
                ' happened.
                strPorta = _vetAnunciadores(i).PortaComunicacao

                moRS232.Open()

                ' Maps entry i to the new slot. indx counts only the ports whose Open succeeded.
                vetIndicePortas(i) = indx + 1
                indx = indx + 1

ProxNavega:
            Next

            Return True

        Catch exp As Exception
            ' Closes slots 1..indx, which are the ports opened successfully in this call. Close
            ' errors are swallowed so that the original exception is the one rethrown.
            For i = 0 To indx - 1
                Dim moRS232 As Rs232 = vetRS232(i + 1)
                Try
                    moRS232.Close()
                Catch ex As Exception
                End Try
            Next i
            ' HelpLink carries the port text, such as "COM3", to the caller.
            exp.HelpLink = strPorta
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Opens a single port from explicit settings and replaces any ports held. Afterwards the map
    ''' has one element, so only Anunciador 0 is valid. _vetAnunciadores is not changed, so
    ''' TransmiteDados still reads Protocolo and Modelo from the list given to the other overload.
    ''' </summary>
    Public Shared Function AbrirPortaComunicacao(ByVal Porta As String, ByVal Velocidade As Integer, ByVal Paridade As Integer, ByVal BitsDados As Integer, ByVal StopBits As Integer)
        Dim i As Integer = 0

        Try
            indx = 0
            If Not vetRS232 Is Nothing Then
                For i = 0 To vetRS232.Length - 1
                    If Not vetRS232(i) Is Nothing Then
                        Dim moRS232Antigo As Rs232 = vetRS232(i)
                        Try
                            moRS232Antigo.ClearAllBuffers()
                            moRS232Antigo.Close()
                        Catch exp As Exception
                        End Try
                    End If
                Next i
            End If

            ' Two elements keep the 1-based layout: the port goes in slot 1 and entry 0 points to
            ' it.
            ReDim vetRS232(1)
            ReDim vetIndicePortas(0)

            vetIndicePortas(0) = 1

            Dim moRS232 As New Rs232

            vetRS232(1) = moRS232

            With moRS232
                ' Porta uses the same "COMn" form. CInt throws if the text after the third
                ' character is not a number.
                .Port = CInt(Mid(Porta, 4))
                .BaudRate = Velocidade
                .DataBit = BitsDados

                Select Case StopBits
                    Case 1
                        .StopBit = Rs232.DataStopBit.StopBit_1
                    Case 2
                        .StopBit = Rs232.DataStopBit.StopBit_2
                End Select

                Select Case Paridade
                    Case 0
                        .Parity = Rs232.DataParity.Parity_None
                    Case 1
                        .Parity = Rs232.DataParity.Parity_Odd
                    Case 2
                        .Parity = Rs232.DataParity.Parity_Even
                End Select

                .Timeout = 300
            End With

            moRS232.Open()

            Return True

        Catch exp As Exception
            For i = 0 To indx - 1
                Dim moRS232 As Rs232 = vetRS232(i + 1)

                Try
                    moRS232.Close()
                Catch ex As Exception
                End Try
            Next i
            exp.HelpLink = Porta
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Closes every port in slots 1..Length-1, calling Close until IsOpen is false, and returns
    ''' True. If a Close throws, it makes two more attempts and then rethrows the first exception,
    ''' and any later ports are not processed. The array is kept, so a later open tries to close
    ''' these objects again and ignores the errors.
    ''' </summary>
    Public Shared Function FecharPortaComunicacao()
        Dim j As Integer

        Try
            If Not vetRS232 Is Nothing Then
                ' An upper bound of Length-2 with j+1 covers slots 1..Length-1. Slot 0 is skipped,
                ' as in the open routines.
                For j = 0 To vetRS232.Length - 2
                    If Not vetRS232(j + 1) Is Nothing Then
                        Dim moRS232 As Rs232 = vetRS232(j + 1)
                        Try
                            Do While moRS232.IsOpen
                                moRS232.Close()
                            Loop

                        Catch exp As Exception
                            Try
                                Do While moRS232.IsOpen
                                    moRS232.Close()
                                Loop

                                ' The inner Catch catches this throw, makes one more close attempt
                                ' and rethrows the same exception outward.
                                Throw exp
                            Catch exp2 As Exception
                                Do While moRS232.IsOpen
                                    moRS232.Close()
                                Loop

                                Throw exp2
                            End Try
                        End Try
                    End If
                Next j
            End If

            Return True
        Catch exp As Exception
            Throw
        End Try

    End Function


    ''' <summary>
    ''' Returns the result of the shared Rs232.IsPortAvailable check for the port number. Any
    ''' exception propagates.
    ''' </summary>
    Public Shared Function PortaDisponivel(ByVal Porta As Integer) As Boolean
        Try
            Dim moRS232 As New Rs232

            PortaDisponivel = False

            PortaDisponivel = Rs232.IsPortAvailable(Porta)
            moRS232 = Nothing
            Exit Try

        Catch ex As Exception

            Throw
        End Try

    End Function


    ''' <summary>
    ''' Always sends through EnvioMAUELL whatever the entry's Protocolo, forwarding only Comando and
    ''' the eight data bytes. If the mapped port is closed, nothing is sent and Nothing is returned.
    ''' </summary>
    Public Shared Function TransmiteDadosMAUELL(ByVal Anunciador As Integer, _
                                          ByVal Broadcast As Boolean, _
                                          ByVal Comando As Integer, _
                                          ByVal Byte1 As Integer, _
                                          ByVal Byte2 As Integer, _
                                          ByVal Byte3 As Integer, _
                                          ByVal Byte4 As Integer, _
                                          ByVal Byte5 As Integer, _
                                          ByVal Byte6 As Integer, _
                                          ByVal Byte7 As Integer,
                                          ByVal byte8 As Integer,
                                          Optional ByVal FunctionCode As Integer = 4,
                                          Optional ByVal DataAddress As Integer = 0,
                                          Optional ByVal RegistryQuantity As Integer = 3)

        Dim vetResposta() As Byte
        Try
            ' Throws if no open call has run or if Anunciador is outside the map.
            moRS232Temp = vetRS232(vetIndicePortas(Anunciador))
            If moRS232Temp.IsOpen Then

                vetResposta = EnvioMAUELL(Comando, Byte1, Byte2, Byte3, Byte4, Byte5,
                                                        Byte6, Byte7, byte8)

            End If
            Return vetResposta

        Catch exp As Exception
            Throw
        End Try

    End Function


    ''' <summary>
    ''' Picks the sender from the entry. Protocolo "MAUELL" is checked first. Otherwise Modelo "0"
    ''' uses EnvioMODBUS_a, "1" or "3" uses EnvioMODBUS_b, and any other model goes to
    ''' EnvioMODBUS_Gen with FunctionCode, DataAddress and RegistryQuantity (defaults 4, 0, 3)
    ''' instead of the command bytes. A closed port returns Nothing.
    ''' </summary>
    Public Shared Function TransmiteDados(ByVal Anunciador As Integer, _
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
                                          Optional ByVal RegistryQuantity As Integer = 3)

        Dim vetResposta() As Byte

        Try
            ' The port is stored in moRS232Temp before any sender routine runs.
            moRS232Temp = vetRS232(vetIndicePortas(Anunciador))
            If moRS232Temp.IsOpen Then

                With _vetAnunciadores(Anunciador)

                    If .Protocolo = "MAUELL" Then

                        vetResposta = EnvioMAUELL(Comando, Byte1, Byte2, Byte3, Byte4, Byte5, _
                                                        Byte6, Byte7, byte8)
                    ElseIf .Modelo = "0" Then

                        vetResposta = EnvioMODBUS_a(Anunciador, Broadcast, Comando, Byte1, Byte2, Byte3, Byte4, Byte5, Byte6, Byte7, byte8)

                    ElseIf .Modelo = "1" Or .Modelo = "3" Then

                        vetResposta = EnvioMODBUS_b(Anunciador, Broadcast, Comando, Byte1, Byte2, Byte3, Byte4, Byte5, Byte6, Byte7, byte8)

                    Else
                        vetResposta = EnvioMODBUS_Gen(Anunciador, FunctionCode, DataAddress, RegistryQuantity)
                    End If
                End With
            End If

            Return vetResposta

        Catch exp As Exception
            Throw
        End Try
    End Function


#End Region

#Region "  Comandos ME3011B  "


    ''' <summary>
    ''' Builds a Modbus write-multiple-registers request (function 0x10) that writes the eight bytes
    ''' as four registers starting at address 0. Slot 0 keeps whatever the caller put there. Each
    ''' ByteN must be in 0..255, or Convert.ToByte throws OverflowException.
    ''' </summary>
    Private Shared Sub fcME3011BModbusComando51(ByRef vetEnvio() As Byte, _
        ByVal Byte1 As Integer, _
        ByVal Byte2 As Integer, _
        ByVal Byte3 As Integer, _
        ByVal Byte4 As Integer, _
        ByVal Byte5 As Integer, _
        ByVal Byte6 As Integer, _
        ByVal Byte7 As Integer, _
        ByVal byte8 As Integer)

        '   EFETUA A descompressao D2L1Y1F1L2Y2F6
        '   Byte1 ..... D2     DE2
        '   Byte2 ..... L1     DE1
        '   Byte3 ..... Y1     DE4
        '   Byte4 ..... F1     DE3
        '   Byte5 ..... L2     DE1
        '   Byte6 ..... Y2     AZ1
        '   Byte7 ..... F6     DE5

        Try
            Dim mvetRespostaCRC(1) As Byte

            ' 17 bytes: slot 0, function, 2-byte address, 2-byte quantity, byte count, 8 data
            ' bytes and a 2-byte CRC in slots 15 and 16.
            ReDim Preserve vetEnvio(16)

            vetEnvio(1) = Convert.ToByte(&H10)
            vetEnvio(2) = Convert.ToByte(&H0)
            vetEnvio(3) = Convert.ToByte(&H0)
            vetEnvio(4) = Convert.ToByte(&H0)
            ' A quantity of 4 registers is followed by a byte count of 8, two bytes per register.
            vetEnvio(5) = Convert.ToByte(&H4)
            vetEnvio(6) = Convert.ToByte(&H8)
            vetEnvio(7) = Convert.ToByte(Byte1)
            vetEnvio(8) = Convert.ToByte(Byte2)
            vetEnvio(9) = Convert.ToByte(Byte3)
            vetEnvio(10) = Convert.ToByte(Byte4)
            vetEnvio(11) = Convert.ToByte(Byte5)
            vetEnvio(12) = Convert.ToByte(Byte6)
            vetEnvio(13) = Convert.ToByte(Byte7)
            vetEnvio(14) = Convert.ToByte(byte8)

            ' fcCalculoCRC skips the last two bytes, so the CRC slots do not need to be cleared
            ' first.
            mvetRespostaCRC = fcCalculoCRC(vetEnvio)

            vetEnvio(vetEnvio.Length - 2) = mvetRespostaCRC(0)
            vetEnvio(vetEnvio.Length - 1) = mvetRespostaCRC(1)

        Catch exp As Exception
            Throw exp
        End Try

    End Sub


    ''' <summary>
    ''' Builds a Modbus write-single-coil request (function 0x05) for coil 0x003C, 0x003D or 0x003E
    ''' when byte8 is 16, 32 or 64. Comando 53 writes 0xFF00 (on) and 54 writes 0x0000 (off). The
    ''' array is not resized, so its length decides where the CRC goes: with 8 bytes it lands in
    ''' slots 6 and 7. An unlisted byte8 or Comando leaves that slot as it was.
    ''' </summary>
    Private Shared Sub fcME3011BModbusComando53_54(ByRef vetEnvio() As Byte, _
        ByVal Comando As Integer, _
        ByVal byte8 As Integer)
        Try

            Dim mvetRespostaCRC(1) As Byte
            ' ------Comando  53
            ' -----Resposta do comando 54 a 64 bits
            ' -------------Códigos de função, dados de SINC e Z-AZ2
            ' -------------Resposta do comando 53    255
            '              do comando 54      0

            vetEnvio(1) = Convert.ToByte(&H5)
            vetEnvio(2) = Convert.ToByte(&H0)

            If byte8 = 16 Then
                vetEnvio(3) = Convert.ToByte(&H3C)  'funcioncode
            End If

            If byte8 = 32 Then
                vetEnvio(3) = Convert.ToByte(&H3D)
            End If

            If byte8 = 64 Then
                vetEnvio(3) = Convert.ToByte(&H3E)
            End If

            If Comando = 53 Then
                vetEnvio(4) = Convert.ToByte(&HFF)
            ElseIf Comando = 54 Then
                vetEnvio(4) = Convert.ToByte(&H0)
            End If

            vetEnvio(5) = Convert.ToByte(&H0)

            mvetRespostaCRC = fcCalculoCRC(vetEnvio)

            vetEnvio(vetEnvio.Length - 2) = mvetRespostaCRC(0)
            vetEnvio(vetEnvio.Length - 1) = mvetRespostaCRC(1)

        Catch exp As Exception
            Throw exp
        End Try
    End Sub


    ''' <summary>
    ''' Builds a read-holding-registers request (function 0x03) for 4 registers from address 0x0050.
    ''' The CRC position depends on the caller's array length.
    ''' </summary>
    Private Shared Sub fcME3011BModbusComando55(ByRef vetEnvio() As Byte)
        Try

            Dim mvetRespostaCRC(1) As Byte
            ' -------comando 55
            ' -----------------comando DOWN-LINE.
            ' ---------------------Códigos de funão ,enderecos e dados  do comando 05

            vetEnvio(1) = Convert.ToByte(&H3)
            vetEnvio(2) = Convert.ToByte(&H0)
            vetEnvio(3) = Convert.ToByte(&H50)
            vetEnvio(4) = Convert.ToByte(&H0)
            vetEnvio(5) = Convert.ToByte(&H4)

            mvetRespostaCRC = fcCalculoCRC(vetEnvio)

            vetEnvio(vetEnvio.Length - 2) = mvetRespostaCRC(0)
            vetEnvio(vetEnvio.Length - 1) = mvetRespostaCRC(1)

        Catch exp As Exception
            Throw exp
        End Try
    End Sub

    ''' <summary>
    ''' Same frame shape as the 0x0050 read, but starting at address 0x0040: function 0x03, 4
    ''' registers.
    ''' </summary>
    Private Shared Sub fcME3011BModbusComando60(ByRef vetEnvio() As Byte)

        Try

            Dim mvetRespostaCRC(1) As Byte

            '*** Byte 01 e 02 = Codigo de funcao e Endereco dos dados ***
            vetEnvio(1) = Convert.ToByte(&H3)
            vetEnvio(2) = Convert.ToByte(&H0)

            vetEnvio(3) = Convert.ToByte(&H40)

            vetEnvio(4) = Convert.ToByte(&H0)           'dataaddress

            vetEnvio(5) = Convert.ToByte(4)             'QueryRegistry

            mvetRespostaCRC = fcCalculoCRC(vetEnvio)

            vetEnvio(vetEnvio.Length - 2) = mvetRespostaCRC(0)
            vetEnvio(vetEnvio.Length - 1) = mvetRespostaCRC(1)

        Catch exp As Exception
            Throw exp
        End Try
    End Sub


    ''' <summary>
    ''' Builds a read-input-registers request (function 0x04) for 8 registers at 0x8010, 0x8011,
    ''' 0x8012 or 0x8013 for Comando 57, 121, 185 or 249. Any other Comando leaves the low address
    ''' byte unchanged.
    ''' </summary>
    Private Shared Sub fcME3011BModbusComando57_121_185_249(ByRef vetEnvio() As Byte, _
                        ByVal Comando As Integer)

        Try

            Dim mvetRespostaCRC(1) As Byte

            vetEnvio(1) = Convert.ToByte(&H4)
            vetEnvio(2) = Convert.ToByte(&H80)

            ' ------------------------Localizacao logica dos códigos de quatro digitos
            ' -----------------------------------------Comando DOWN-LINE
            ' ----------------------------------------------Resposta Comando 57 codigo 16
            '                          do comando  121        "      17
            '                          do comando  185        "      18
            '                          do comando  249        "      19

            If Comando = 57 Then
                vetEnvio(3) = Convert.ToByte(&H10)
            End If
            If Comando = 121 Then
                vetEnvio(3) = Convert.ToByte(&H11)
            End If
            If Comando = 185 Then
                vetEnvio(3) = Convert.ToByte(&H12)
            End If
            If Comando = 249 Then
                vetEnvio(3) = Convert.ToByte(&H13)
            End If
            vetEnvio(4) = Convert.ToByte(&H0)
            vetEnvio(5) = Convert.ToByte(&H8)

            mvetRespostaCRC = fcCalculoCRC(vetEnvio)

            vetEnvio(vetEnvio.Length - 2) = mvetRespostaCRC(0)
            vetEnvio(vetEnvio.Length - 1) = mvetRespostaCRC(1)

        Catch exp As Exception
            Throw exp
        End Try

    End Sub

    ''' <summary>
    ''' Builds a function 0x04 request for 8 registers at an address taken from Byte1, with 0x00,
    ''' 0x10, 0x20 or 0x30 added to the high byte for Comando 58, 122, 186 or 250. Example: Byte1
    ''' 0x0123 with Comando 122 gives high byte 0x01+0x10 = 0x11 and low byte 0x23, so the address
    ''' is 0x1123. If the high byte exceeds 255 after the offset, Convert.ToByte throws.
    ''' </summary>
    Private Shared Sub fcME3011BModbusComando58_122_186_250(ByRef vetEnvio() As Byte, _
                        ByVal Comando As Integer, _
                        ByVal Byte1 As Integer)
        Try

            Dim mvetRespostaCRC(1) As Byte

            vetEnvio(1) = Convert.ToByte(&H4)

            ' -----------------------------------------------------------------
            ' ---------------Comando U-LINE
            ' ------------------------------------localizacao logica nos dados
            ' -------------------------------------------------------------------
            ' ------------------------------------------------------------------------------
            ' ----------------------------------------------------------byte2=u
            '                                                                  byte3=l
            ' ---------------U-LINE dados de AZ de 58
            '                        "       122 AZ2
            '                        "       186 AZ3
            '                        "       250 AZ1
            If Comando = 58 Then
                vetEnvio(2) = Convert.ToByte((Byte1 And &HFF00) >> 8)
            End If
            If Comando = 122 Then
                vetEnvio(2) = Convert.ToByte(((Byte1 And &HFF00) >> 8) + &H10)
            End If
            If Comando = 186 Then
                vetEnvio(2) = Convert.ToByte(((Byte1 And &HFF00) >> 8) + &H20)
            End If
            If Comando = 250 Then
                vetEnvio(2) = Convert.ToByte(((Byte1 And &HFF00) >> 8) + &H30)
            End If
            vetEnvio(3) = Convert.ToByte(Byte1 And &HFF)
            vetEnvio(4) = Convert.ToByte(&H0)
            vetEnvio(5) = Convert.ToByte(&H8)

            mvetRespostaCRC = fcCalculoCRC(vetEnvio)

            vetEnvio(vetEnvio.Length - 2) = mvetRespostaCRC(0)
            vetEnvio(vetEnvio.Length - 1) = mvetRespostaCRC(1)

        Catch exp As Exception
            Throw exp
        End Try

    End Sub

    ''' <summary>
    ''' Builds a function 0x03 request for 4 registers at 0x0003, 0x0007, 0x000B or 0x000F for
    ''' Comando 59, 123, 187 or 251. It also returns mintFunCode, a separate count that is not
    ''' written into the frame.
    ''' </summary>
    Private Shared Function fcME3011BModbusComando59_123_187_251(ByRef vetEnvio() As Byte, _
                        ByVal Comando As Integer, _
                        ByVal QtdePontos As Integer) As Integer
        Dim mintFunCode As Integer
        Dim mvetRespostaCRC(1) As Byte

        Try

            mintFunCode = 4

            ' When QtdePontos is below Comando+1, the shortfall d is reduced in steps of 16 while
            ' it is above 8, and each step takes one off a start of 4. So d of 1..8 gives 4, 9..24
            ' gives 3, 25..40 gives 2 and 41..56 gives 1; above 56 the call throws "009". Example:
            ' Comando 59 with QtdePontos 40 gives d = 20, one step, result 3.
            If QtdePontos < Comando + 1 Then
                Dim mintQtdPontos As Integer = Comando + 1 - QtdePontos

                If mintQtdPontos > 56 Then
                    Throw New Exception("009")
                End If

                Do While mintQtdPontos > 8
                    mintFunCode -= 1
                    mintQtdPontos -= 16
                Loop

            End If

            vetEnvio(1) = Convert.ToByte(&H3)
            vetEnvio(2) = Convert.ToByte(&H0)

            ' -------------------------------------------------------------------
            ' --------------Comando DOWN-LINE. SETPOINT 1 de 59 a 3
            ' --------------                            "       123 a 7
            ' --------------                            "       187 a B
            ' --------------                            "       251 a F

            If Comando = 59 Then
                vetEnvio(3) = Convert.ToByte(&H3)   'datadddress
            End If
            If Comando = 123 Then
                vetEnvio(3) = Convert.ToByte(&H7)
            End If
            If Comando = 187 Then
                vetEnvio(3) = Convert.ToByte(&HB)
            End If
            If Comando = 251 Then
                vetEnvio(3) = Convert.ToByte(&HF)
            End If

            vetEnvio(4) = Convert.ToByte(&H0)
            vetEnvio(5) = Convert.ToByte(&H4)   ' QueryCodes

            mvetRespostaCRC = fcCalculoCRC(vetEnvio)

            vetEnvio(vetEnvio.Length - 2) = mvetRespostaCRC(0)
            vetEnvio(vetEnvio.Length - 1) = mvetRespostaCRC(1)

            Return mintFunCode

        Catch exp As Exception
            Throw exp
        End Try

    End Function


    ''' <summary>
    ''' Rewrites the trailing CRC of a frame whose body has changed, using the same two-byte layout
    ''' as the builders.
    ''' </summary>
    Private Shared Sub fcME3011BModbus_RecalculaCRC(ByRef vetEnvio() As Byte)
        Try

            Dim mvetRespostaCRC(1) As Byte

            mvetRespostaCRC = fcCalculoCRC(vetEnvio)

            vetEnvio(vetEnvio.Length - 2) = mvetRespostaCRC(0)
            vetEnvio(vetEnvio.Length - 1) = mvetRespostaCRC(1)

        Catch exp As Exception
            Throw exp
        End Try
    End Sub


    ''' <summary>
    ''' Computes the Modbus RTU CRC-16 (start value 0xFFFF, reflected polynomial 0xA001) over every
    ''' byte except the last two, so it works on a frame that already reserves its CRC slots. It
    ''' returns the low byte first, the order Modbus RTU sends. A message of two bytes or fewer
    ''' gives 0xFF, 0xFF.
    ''' </summary>
    Private Shared Function fcCalculoCRC(ByVal vetMessage() As Byte)
        Dim CRC As Integer
        Dim ACRC As Integer
        Dim CorrentBit As Integer
        Dim i As Integer
        Dim Polynomial As Integer
        Dim vetCRC(1) As Byte
        Dim j As Integer

        Try
            CRC = &HFFFF
            Polynomial = &HA001
            CorrentBit = 0
            ReDim vetCRC(1)
            j = 0

            For i = 0 To vetMessage.Length - 3
                CRC = CRC Xor vetMessage(i)

                For j = 0 To 7
                    CorrentBit = CRC And &H1

                    ' For the non-negative 16-bit value held here, halving and flooring is the
                    ' same as a one-bit right shift.
                    CRC = Math.Floor(CRC / 2)

                    If CorrentBit = 1 Then
                        CRC = CRC Xor Polynomial
                    End If
                Next j
            Next i
            vetCRC(0) = CByte(CRC And &HFF)
            vetCRC(1) = CByte((CRC And &HFF00) >> 8)

            Return vetCRC
        Catch exp As Exception
            Throw exp
        End Try
    End Function


    ''' <summary>
    ''' Recomputes the CRC over all but the last two bytes of a reply and compares it, low byte
    ''' first, with those two bytes. A reply shorter than two bytes raises an index exception.
    ''' </summary>
    Private Shared Function fcVerificaCRCRecebido(ByVal vetResposta() As Byte) As Boolean
        Dim mvetCRC(1) As Byte

        Try
            ReDim mvetCRC(1)
            mvetCRC = fcCalculoCRC(vetResposta)

            If mvetCRC(0) = vetResposta(vetResposta.Length - 2) And _
                mvetCRC(1) = vetResposta(vetResposta.Length - 1) Then
                Return True
            Else
                Return False
            End If
        Catch exp As Exception
            Throw exp
        End Try
    End Function

#End Region


End Class
