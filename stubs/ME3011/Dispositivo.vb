' ME3011: stand-in of an ME3011 annunciator (a device that can't be had here). It owns one end of a
' socat pty pair and answers what DLLME3011NET_111027 sends on the other: the config letters, Modbus
' RTU and the Mauell telegram. Every reply is computed from the request and the state kept here.
' Start: mono ME3011.exe DEVICE [c|c+|cr|d|d+|dr|e|b]   (model, default c)

Module Dispositivo

    Private vetBancoA(255) As Byte          ' l / e
    Private vetBancoB(255) As Byte          ' L / E
    Private vetLinhas(255, 255) As Byte     ' point lines: t (line, offset) / T
    Private vetRegistros(255) As Integer    ' Modbus holding registers
    Private vetBobinas(255) As Boolean      ' Modbus coils
    Private nCodigoModelo As Integer        ' the "f" reply
    Private bModoConfiguracao As Boolean    ' C enters, X leaves; e, E, T and A need it
    Private nEventos As Integer             ' event log: config writes since the last A
    Private dtRelogio As DateTime = Now
    Private swRelogio As Stopwatch = Stopwatch.StartNew()

    Private Const LETRAS As String = "lLeEtTfCXAhHdD"

    Function Main(ByVal args() As String) As Integer
        Dim vetModelos() As String = {"c", "c+", "cr", "d", "d+", "dr", "e", "b"}
        Dim vetCodigos() As Integer = {0, 16, 32, 9, 25, 41, 10, 2}
        Dim vetPontos() As Integer = {60, 60, 60, 16, 16, 16, 16, 60}
        Dim i As Integer = Array.IndexOf(vetModelos, If(args.Length > 1, args(1), "c"))
        If args.Length < 1 OrElse i < 0 Then
            Console.Error.WriteLine("usage: mono ME3011.exe DEVICE [c|c+|cr|d|d+|dr|e|b]")
            Return 2
        End If
        nCodigoModelo = vetCodigos(i)
        vetBancoA(2) = vetPontos(i)     ' active points
        vetBancoA(13) = 1               ' Modbus address
        vetBancoA(14) = 5               ' 9600 baud, 8 data bits, 1 stop bit, no parity

        Process.Start("stty", "-F " & args(0) & " raw -echo min 0 time 1").WaitForExit()
        Using fsLinha As New FileStream(args(0), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            Console.WriteLine("ME3011" & vetModelos(i) & " (code " & nCodigoModelo & ") on " & args(0))
            Dim clRecebidos As New List(Of Byte)
            Dim vetLidos(255) As Byte
            Do
                Dim n As Integer = fsLinha.Read(vetLidos, 0, vetLidos.Length)
                ' A pause of 100 ms drops an unfinished frame.
                If n = 0 Then clRecebidos.Clear() : Continue Do
                clRecebidos.AddRange(vetLidos.Take(n))

                Dim nTamanho As Integer = fcTamanhoQuadro(clRecebidos)
                Do While nTamanho > 0
                    Dim vetPedido() As Byte = clRecebidos.GetRange(0, nTamanho).ToArray()
                    clRecebidos.RemoveRange(0, nTamanho)
                    Dim vetResposta() As Byte = Nothing
                    Try
                        If nTamanho = 6 Then
                            vetResposta = fcConfig(vetPedido)
                        ElseIf nTamanho = 11 AndAlso Not (vetPedido(1) = 16 AndAlso vetPedido(6) = 2) Then
                            vetResposta = fcMauell(vetPedido)
                        Else
                            vetResposta = fcModbus(vetPedido)
                        End If
                    Catch ex As Exception
                        Console.WriteLine(ex.Message)
                    End Try
                    If Not vetResposta Is Nothing Then
                        fcPoeCRC(vetResposta)
                        fsLinha.Write(vetResposta, 0, vetResposta.Length)
                        fsLinha.Flush()
                    End If
                    Console.WriteLine(BitConverter.ToString(vetPedido) & " -> " & If(vetResposta Is Nothing, "(none)", BitConverter.ToString(vetResposta)))
                    nTamanho = fcTamanhoQuadro(clRecebidos)
                Loop
            Loop
        End Using
    End Function

    ''' <summary>
    ''' Length of the complete frame at the start of the buffer, 0 if none yet: a config letter frame
    ''' (6), a Modbus request (8, or 9 + byte count for function 16), or a Mauell telegram (11).
    ''' </summary>
    Private Function fcTamanhoQuadro(ByVal clRecebidos As List(Of Byte)) As Integer
        If clRecebidos.Count >= 6 AndAlso LETRAS.IndexOf(ChrW(clRecebidos(0))) >= 0 AndAlso fcCRCConfere(clRecebidos, 6) Then Return 6
        If clRecebidos.Count >= 8 AndAlso fcCRCConfere(clRecebidos, 8) Then Return 8
        If clRecebidos.Count >= 7 AndAlso clRecebidos(1) = 16 AndAlso fcCRCConfere(clRecebidos, 9 + clRecebidos(6)) Then Return 9 + clRecebidos(6)
        If fcCRCConfere(clRecebidos, 11) Then Return 11
        Return 0
    End Function

    ''' <summary>
    ''' [letter, P1, P2, P3] gets [letter, d1, d2, d3]: d1 the byte at P1, d2 the byte at P1 + P2 (for
    ''' t/T: line P1, offsets 0 and P2), d3 = P3; writes store P3 first. Clock letters carry the time
    ''' (h/H: hour, minute, second) or date (d/D: day, month, year - 2000).
    ''' </summary>
    Private Function fcConfig(ByVal vetPedido() As Byte) As Byte()
        Dim chLetra As Char = ChrW(vetPedido(0))
        Dim p1 As Integer = vetPedido(1), p2 As Integer = vetPedido(2), p3 As Integer = vetPedido(3)
        Dim d1 As Integer, d2 As Integer, d3 As Integer = p3
        Dim vetBanco() As Byte = If(chLetra = "l"c Or chLetra = "e"c, vetBancoA, vetBancoB)
        Dim dtAgora As DateTime = dtRelogio + swRelogio.Elapsed

        ' Writes are ignored (no reply) outside configuration mode.
        If "eETA".IndexOf(chLetra) >= 0 AndAlso Not bModoConfiguracao Then Return Nothing
        Select Case chLetra
            Case "e"c, "E"c
                vetBanco((p1 + p2) And 255) = p3
                nEventos += 1
                d1 = vetBanco(p1) : d2 = vetBanco((p1 + p2) And 255)
            Case "l"c, "L"c
                d1 = vetBanco(p1) : d2 = vetBanco((p1 + p2) And 255)
            Case "T"c
                vetLinhas(p1, p2) = p3
                nEventos += 1
                d1 = vetLinhas(p1, 0) : d2 = vetLinhas(p1, p2)
            Case "t"c
                d1 = vetLinhas(p1, 0) : d2 = vetLinhas(p1, p2)
            Case "f"c
                d1 = nCodigoModelo : d2 = nCodigoModelo
            Case "C"c, "X"c
                bModoConfiguracao = (chLetra = "C"c)
                d1 = If(bModoConfiguracao, 1, 0) : d2 = d1
            Case "A"c
                d1 = Math.Min(nEventos, 255) : d2 = d1
                nEventos = 0
            Case "H"c, "h"c
                If chLetra = "H"c Then fcAcertaRelogio(New DateTime(dtAgora.Year, dtAgora.Month, dtAgora.Day, p1, p2, p3))
                dtAgora = dtRelogio + swRelogio.Elapsed
                d1 = dtAgora.Hour : d2 = dtAgora.Minute : d3 = dtAgora.Second
            Case "D"c, "d"c
                If chLetra = "D"c Then fcAcertaRelogio(New DateTime(2000 + p3, p2, p1, dtAgora.Hour, dtAgora.Minute, dtAgora.Second))
                dtAgora = dtRelogio + swRelogio.Elapsed
                d1 = dtAgora.Day : d2 = dtAgora.Month : d3 = dtAgora.Year - 2000
        End Select
        Return New Byte() {vetPedido(0), d1, d2, d3, 0, 0}
    End Function

    Private Sub fcAcertaRelogio(ByVal dtNovo As DateTime)
        dtRelogio = dtNovo
        swRelogio.Restart()
    End Sub

    ''' <summary>
    ''' Input registers show the two banks side by side: bank A byte (address mod 256) high, bank B low.
    ''' </summary>
    Private Function fcRegistroEntrada(ByVal nEndereco As Integer) As Integer
        Return vetBancoA(nEndereco And 255) * 256 + vetBancoB(nEndereco And 255)
    End Function

    ''' <summary>
    ''' Modbus RTU slave at the address in bank A byte 13: functions 1, 3, 4, 5 and 16 on 256 coils,
    ''' 256 holding registers and the input registers; exception 1 (function) / 2 (address) / 3 (value).
    ''' Address 0 is a broadcast: done, not answered.
    ''' </summary>
    Private Function fcModbus(ByVal vetPedido() As Byte) As Byte()
        If vetPedido(0) <> 0 AndAlso vetPedido(0) <> vetBancoA(13) Then Return Nothing
        Dim nFuncao As Integer = vetPedido(1)
        Dim nInicio As Integer = vetPedido(2) * 256 + vetPedido(3)
        Dim nQtde As Integer = vetPedido(4) * 256 + vetPedido(5)
        Dim clResposta As New List(Of Byte) From {vetPedido(0), vetPedido(1)}
        Dim nErro As Integer = 0
        Dim k As Integer

        Select Case nFuncao
            Case 1
                If nQtde < 1 Or nInicio + nQtde > 256 Then
                    nErro = 2
                Else
                    Dim vetBits((nQtde + 7) \ 8 - 1) As Byte
                    For k = 0 To nQtde - 1
                        If vetBobinas(nInicio + k) Then vetBits(k \ 8) = vetBits(k \ 8) Or (1 << (k Mod 8))
                    Next
                    clResposta.Add(vetBits.Length) : clResposta.AddRange(vetBits)
                End If
            Case 3, 4
                If nQtde < 1 Or nQtde > 125 Or nInicio + nQtde > If(nFuncao = 3, 256, 65536) Then
                    nErro = 2
                Else
                    clResposta.Add(2 * nQtde)
                    For k = nInicio To nInicio + nQtde - 1
                        Dim nValor As Integer = If(nFuncao = 3, vetRegistros(k), fcRegistroEntrada(k))
                        clResposta.Add(nValor >> 8) : clResposta.Add(nValor And 255)
                    Next
                End If
            Case 5
                If nInicio > 255 Then
                    nErro = 2
                ElseIf nQtde <> &HFF00 And nQtde <> 0 Then
                    nErro = 3
                Else
                    vetBobinas(nInicio) = (nQtde = &HFF00)
                    clResposta.AddRange(vetPedido.Skip(2).Take(4))
                End If
            Case 16
                If nQtde < 1 Or nInicio + nQtde > 256 Then
                    nErro = 2
                ElseIf vetPedido(6) <> 2 * nQtde Then
                    nErro = 3
                Else
                    For k = 0 To nQtde - 1
                        vetRegistros(nInicio + k) = vetPedido(7 + 2 * k) * 256 + vetPedido(8 + 2 * k)
                    Next
                    clResposta.AddRange(vetPedido.Skip(2).Take(4))
                End If
            Case Else
                nErro = 1
        End Select

        If vetPedido(0) = 0 Then Return Nothing
        If nErro <> 0 Then clResposta = New List(Of Byte) From {vetPedido(0), nFuncao Or &H80, nErro}
        clResposta.Add(0) : clResposta.Add(0)
        Return clResposta.ToArray()
    End Function

    ''' <summary>
    ''' Mauell telegram [Comando, B1..B8] gets [Comando, D1..D8], on the same memory as Modbus, mapped
    ''' as the library's ME3011B frames map each Comando: 51 writes registers 0-3 from B1..B8 (echoed);
    ''' 53/54 set/clear coil 0x3C/3D/3E chosen by B8 (D1 = 255/0, D8 = B8); 55, 60 and 59/123/187/251
    ''' return holding registers 0x50, 0x40, 3/7/B/F (4, high byte first); 57/121/185/249 return input
    ''' registers 0x8010-0x8013 and 58/122/186/250 those at (B1 + 0x10 per series, B2) (first 4).
    ''' Other Comandos are not answered.
    ''' </summary>
    Private Function fcMauell(ByVal vetPedido() As Byte) As Byte()
        Dim nComando As Integer = vetPedido(0)
        Dim nSerie As Integer = nComando >> 6
        Dim vetDados(7) As Integer
        Dim k As Integer

        Select Case nComando
            Case 51
                For k = 0 To 3
                    vetRegistros(k) = vetPedido(1 + 2 * k) * 256 + vetPedido(2 + 2 * k)
                Next
                For k = 0 To 7
                    vetDados(k) = vetPedido(1 + k)
                Next
            Case 53, 54
                Dim nBobina As Integer = 0
                Select Case vetPedido(8)
                    Case 16 : nBobina = &H3C
                    Case 32 : nBobina = &H3D
                    Case 64 : nBobina = &H3E
                End Select
                vetBobinas(nBobina) = (nComando = 53)
                vetDados(0) = If(vetBobinas(nBobina), 255, 0)
                vetDados(7) = vetPedido(8)
            Case 55, 60, 59, 123, 187, 251
                Dim nInicio As Integer = If(nComando = 55, &H50, If(nComando = 60, &H40, 3 + 4 * nSerie))
                For k = 0 To 3
                    vetDados(2 * k) = vetRegistros(nInicio + k) >> 8 : vetDados(2 * k + 1) = vetRegistros(nInicio + k) And 255
                Next
            Case 57, 121, 185, 249, 58, 122, 186, 250
                Dim nInicio As Integer = If((nComando And 63) = 57, &H8010 + nSerie, (vetPedido(1) + &H10 * nSerie) * 256 + vetPedido(2))
                For k = 0 To 3
                    Dim nValor As Integer = fcRegistroEntrada(nInicio + k)
                    vetDados(2 * k) = nValor >> 8 : vetDados(2 * k + 1) = nValor And 255
                Next
            Case Else
                Return Nothing
        End Select

        Dim vetResposta(10) As Byte
        vetResposta(0) = nComando
        For k = 0 To 7
            vetResposta(1 + k) = vetDados(k)
        Next
        Return vetResposta
    End Function

    ' Modbus CRC-16 (start 0xFFFF, polynomial 0xA001) of the first nTamanho bytes.
    Private Function fcCRC(ByVal vetDados As IList(Of Byte), ByVal nTamanho As Integer) As Integer
        Dim nCRC As Integer = &HFFFF
        For i As Integer = 0 To nTamanho - 1
            nCRC = nCRC Xor vetDados(i)
            For j As Integer = 1 To 8
                nCRC = If((nCRC And 1) = 1, (nCRC >> 1) Xor &HA001, nCRC >> 1)
            Next
        Next
        Return nCRC
    End Function

    Private Function fcCRCConfere(ByVal clDados As List(Of Byte), ByVal nTamanho As Integer) As Boolean
        If clDados.Count < nTamanho Then Return False
        Dim nCRC As Integer = fcCRC(clDados, nTamanho - 2)
        Return clDados(nTamanho - 2) = (nCRC And 255) AndAlso clDados(nTamanho - 1) = (nCRC >> 8)
    End Function

    Private Sub fcPoeCRC(ByVal vetDados() As Byte)
        Dim nCRC As Integer = fcCRC(vetDados, vetDados.Length - 2)
        vetDados(vetDados.Length - 2) = nCRC And 255
        vetDados(vetDados.Length - 1) = nCRC >> 8
    End Sub

End Module
