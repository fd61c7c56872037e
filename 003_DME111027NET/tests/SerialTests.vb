' Tests of DLLME3011NET_111027 on a socat pty pair: COM1 in a scratch folder (ME3011_COM_DIR) for the
' library, the other end for the ME3011 stand-in, or for the test itself where it plays the line.

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' A panel as the panel-array calls read it (late bound).
Public Class Painel
    Public PortaComunicacao As String = "COM1"
    Public VelocidadePorta As Integer = 9600
    Public BitsDadosPorta As Integer = 8
    Public BitsParadaPorta As Integer = 1
    Public ParidadePorta As Integer = 0
    Public Protocolo As String = "SELBEVIO"
    Public Modelo As String = "1"
    Public QtdePontos As Integer = 60
End Class

' socat pair (and the stand-in when a model is given), killed on Dispose.
Public Class Linha
    Implements IDisposable

    Public ReadOnly Pasta As String = Path.Combine(Path.GetTempPath(), "me3011-" & Guid.NewGuid().ToString("N"))
    Private prSocat As Process, prDispositivo As Process
    Private fsOutraPonta As FileStream

    Public Sub New(Optional ByVal Modelo As String = Nothing)
        Directory.CreateDirectory(Pasta)
        Environment.SetEnvironmentVariable("ME3011_COM_DIR", Pasta)
        prSocat = Inicia("socat", "pty,raw,echo=0,link=" & Pasta & "/COM1 pty,raw,echo=0,link=" & Pasta & "/ME3011")
        Dim dtLimite As DateTime = Now.AddSeconds(10)
        Do Until File.Exists(Pasta & "/COM1") AndAlso File.Exists(Pasta & "/ME3011")
            If Now > dtLimite Then Throw New TimeoutException("socat")
            Thread.Sleep(20)
        Loop
        If Modelo Is Nothing Then Exit Sub
        Dim evPronto As New ManualResetEventSlim()
        prDispositivo = Inicia("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ME3011.exe") & " " & Pasta & "/ME3011 " & Modelo)
        AddHandler prDispositivo.OutputDataReceived, Sub(s, e) evPronto.Set()
        prDispositivo.BeginOutputReadLine()
        If Not evPronto.Wait(20000) Then Throw New TimeoutException("ME3011")
    End Sub

    Private Function Inicia(ByVal stPrograma As String, ByVal stArgumentos As String) As Process
        Dim psInicio As New ProcessStartInfo(stPrograma, stArgumentos)
        psInicio.UseShellExecute = False
        psInicio.RedirectStandardOutput = True
        Return Process.Start(psInicio)
    End Function

    ' The device end, for tests that play the panel themselves.
    Public Function OutraPonta() As FileStream
        If fsOutraPonta Is Nothing Then
            Process.Start("stty", "-F " & Pasta & "/ME3011 raw -echo min 0 time 1").WaitForExit()
            fsOutraPonta = New FileStream(Pasta & "/ME3011", FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        End If
        Return fsOutraPonta
    End Function

    ' What the library wrote since the last call, as "01-03-...".
    Public Function Recebido() As String
        Dim vetDados(255) As Byte
        Dim n As Integer = OutraPonta().Read(vetDados, 0, vetDados.Length)
        Return BitConverter.ToString(vetDados, 0, n)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            DLLME3011NET_111027.FecharPortaComunicacao()
        Catch
        End Try
        If Not fsOutraPonta Is Nothing Then fsOutraPonta.Close()
        For Each prProcesso As Process In {prDispositivo, prSocat}
            If Not prProcesso Is Nothing AndAlso Not prProcesso.HasExited Then prProcesso.Kill() : prProcesso.WaitForExit(5000)
        Next
        Directory.Delete(Pasta, True)
    End Sub
End Class

Public Class SerialTests

    Private Shared Function Hex(ByVal vetDados() As Byte) As String
        Return If(vetDados Is Nothing, Nothing, BitConverter.ToString(vetDados))
    End Function

    Private Shared Function Codigo(ByVal acao As Action) As String
        Return Assert.ThrowsAny(Of Exception)(acao).Message
    End Function

    Private Shared Function Config(ByVal chLetra As Char, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer) As Byte()
        Return DLLME3011NET_111027.TransmiteDadosConfig(0, chLetra, p1, p2, p3)
    End Function

    <Fact>
    Public Sub AbreEFechaPorta()
        Using l As New Linha("c+")
            Assert.True(DLLME3011NET_111027.AbrirPortaComunicacao("COM1", 19200, 0, 8, 2))
            Assert.Equal(16, Config("f"c, 0, 0, 0)(1))
            Assert.True(DLLME3011NET_111027.FecharPortaComunicacao())
            ' A closed port sends nothing and gives Nothing.
            Assert.Null(Config("f"c, 0, 0, 0))
            ' A port with no device: "003", the port name in HelpLink.
            Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Sub() DLLME3011NET_111027.AbrirPortaComunicacao("COM7", 9600, 0, 8, 1))
            Assert.Equal("003", ex.Message)
            Assert.Equal("COM7", ex.HelpLink)
        End Using
    End Sub

    <Fact>
    Public Sub PortaDisponivel()
        Using l As New Linha()
            Dim vetLivres = Enumerable.Range(1, 50).Where(Function(n) DLLME3011NET_111027.PortaDisponivel(n)).ToArray()
            Assert.Equal({1}, vetLivres)
            DLLME3011NET_111027.AbrirPortaComunicacao("COM1", 9600, 0, 8, 1)
            Assert.False(DLLME3011NET_111027.PortaDisponivel(1))
            DLLME3011NET_111027.FecharPortaComunicacao()
            Assert.True(DLLME3011NET_111027.PortaDisponivel(1))
        End Using
    End Sub

    ' What the program does: enter configuration mode, write, read back; point lines; clock; event log.
    <Fact>
    Public Sub ConfigLeOQueFoiEscrito()
        Using l As New Linha("dr")
            DLLME3011NET_111027.AbrirPortaComunicacao("COM1", 9600, 0, 8, 1)
            ' Writes outside configuration mode get no answer: "001".
            Assert.Equal("001", Codigo(Sub() Config("e"c, 20, 0, 77)))
            Assert.Equal("43-01-01-00", Hex(Config("C"c, 0, 0, 0)).Substring(0, 11))
            Config("e"c, 20, 0, 77)
            Config("E"c, 200, 0, 99)
            Config("T"c, 81, 5, 123)
            Assert.Equal(77, Config("l"c, 20, 0, 0)(1))
            Assert.Equal(0, Config("L"c, 20, 0, 0)(1))
            ' Bank B read as base + offset, the value at index 2.
            Assert.Equal(99, Config("L"c, 196, 4, 0)(2))
            Assert.Equal(123, Config("t"c, 81, 5, 0)(2))
            Assert.Equal(41, Config("f"c, 0, 0, 0)(1))
            ' Clock: date then time set, read back.
            Config("D"c, 29, 2, 24)
            Config("H"c, 12, 34, 56)
            Assert.Equal({29, 2, 24}, Config("d"c, 0, 0, 0).Skip(1).Take(3).Select(Function(b) CInt(b)))
            Assert.Equal({12, 34}, Config("h"c, 0, 0, 0).Skip(1).Take(2).Select(Function(b) CInt(b)))
            ' Erasing the event log reports the 3 writes, then 0.
            Assert.Equal(3, Config("A"c, 0, 0, 0)(1))
            Assert.Equal(0, Config("A"c, 0, 0, 0)(1))
            Assert.Equal(0, Config("X"c, 0, 0, 0)(1))
            ' The program's view request (generic, here FC4 at 20, 1 register) shows banks A and B.
            Assert.Equal("01-04-02-4D-00", Hex(DLLME3011NET_111027.TransmiteDadosSELBEVIO(0, False, 0, 0, 0, 0, 0, 0, 0, 0, 0, 4, 20, 1)).Substring(0, 14))
        End Using
    End Sub

    <Fact>
    Public Sub ModbusEscreveELe()
        Using l As New Linha("c")
            Assert.True(DLLME3011NET_111027.AbrirPortaComunicacao(New Object() {New Painel()}))
            ' 51 writes registers 0-3; 59 reads 3-6, register 3 being Byte7:byte8.
            Assert.StartsWith("01-10-00-00-00-04-", Hex(DLLME3011NET_111027.TransmiteDados(0, False, 51, 1, 2, 3, 4, 5, 6, 7, 8)))
            Assert.StartsWith("01-03-08-07-08-00-00-00-00-00-00-", Hex(DLLME3011NET_111027.TransmiteDados(0, False, 59, 0, 0, 0, 0, 0, 0, 0, 0)))
            ' Broadcast: carried out by the panel, no reply awaited; coil 0x3E is set.
            Assert.Null(DLLME3011NET_111027.TransmiteDados(0, True, 53, 0, 0, 0, 0, 0, 0, 0, 64))
            Assert.StartsWith("01-01-01-04-", Hex(DLLME3011NET_111027.TransmiteDadosSELBEVIO(0, False, 0, 0, 0, 0, 0, 0, 0, 0, 0, 1, &H3C, 3)))
        End Using
    End Sub

    ' Panel 0 Mauell, panel 1 Modbus, one port: both reach the same panel memory.
    <Fact>
    Public Sub MauellTroca()
        Using l As New Linha("b")
            DLLME3011NET_111027.AbrirPortaComunicacao(New Object() {New Painel With {.Protocolo = "MAUELL"}, New Painel With {.Modelo = "3"}})
            Assert.Equal("33-11-22-33-44-55-66-77-88-AB-4A", Hex(DLLME3011NET_111027.TransmiteDados(0, False, 51, &H11, &H22, &H33, &H44, &H55, &H66, &H77, &H88)))
            ' Panel 1 is slave 2: the stand-in (slave 1) stays silent.
            Assert.Equal("001", Codigo(Sub() DLLME3011NET_111027.TransmiteDados(1, False, 59, 0, 0, 0, 0, 0, 0, 0, 0)))
            ' Mauell 59 reads registers 3-6; TransmiteDadosMAUELL takes the Mauell path for any panel.
            Assert.StartsWith("3B-77-88-00-00-00-00-00-00-", Hex(DLLME3011NET_111027.TransmiteDadosMAUELL(1, False, 59, 0, 0, 0, 0, 0, 0, 0, 0)))
            Assert.StartsWith("35-FF-00-00-00-00-00-00-10-", Hex(DLLME3011NET_111027.TransmiteDados(0, False, 53, 0, 0, 0, 0, 0, 0, 0, 16)))
        End Using
    End Sub

    ' The bytes each sender puts on the line (the test plays the panel and does not answer: "001").
    <Fact>
    Public Sub QuadrosNaLinha()
        Using l As New Linha()
            DLLME3011NET_111027.AbrirPortaComunicacao(New Object() {New Painel With {.QtdePontos = 30}, New Painel With {.Modelo = "2"}, New Painel With {.Protocolo = "MAUELL"}})
            l.OutraPonta()
            Dim vetCasos() As Tuple(Of Action, String) = {
                Tuple.Create(Of Action, String)(Sub() DLLME3011NET_111027.TransmiteDadosSELBEVIO(0, False, 0, 0, 0, 0, 0, 0, 0, 0, 0, 3, 0, 10), "01-03-00-00-00-0A-C5-CD"),
                Tuple.Create(Of Action, String)(Sub() DLLME3011NET_111027.TransmiteDados(0, False, 51, &H11, &H22, &H33, &H44, &H55, &H66, &H77, &H88), "01-10-00-00-00-04-08-11-22-33-44-55-66-77-88-57-31"),
                Tuple.Create(Of Action, String)(Sub() DLLME3011NET_111027.TransmiteDados(0, False, 53, 0, 0, 0, 0, 0, 0, 0, 32), "01-05-00-3D-FF-00-1D-F6"),
                Tuple.Create(Of Action, String)(Sub() DLLME3011NET_111027.TransmiteDados(0, False, 54, 0, 0, 0, 0, 0, 0, 0, 16), "01-05-00-3C-00-00-0D-C6"),
                Tuple.Create(Of Action, String)(Sub() DLLME3011NET_111027.TransmiteDados(0, False, 55, 0, 0, 0, 0, 0, 0, 0, 0), "01-03-00-50-00-04-44-18"),
                Tuple.Create(Of Action, String)(Sub() DLLME3011NET_111027.TransmiteDados(0, False, 60, 0, 0, 0, 0, 0, 0, 0, 0), "01-03-00-40-00-04-45-DD"),
                Tuple.Create(Of Action, String)(Sub() DLLME3011NET_111027.TransmiteDados(0, False, 121, 0, 0, 0, 0, 0, 0, 0, 0), "01-04-80-11-00-08-88-09"),
                Tuple.Create(Of Action, String)(Sub() DLLME3011NET_111027.TransmiteDados(0, False, 186, &H123, 0, 0, 0, 0, 0, 0, 0), "01-04-21-23-00-08-0A-3A"),
                Tuple.Create(Of Action, String)(Sub() DLLME3011NET_111027.TransmiteDados(0, False, 59, 0, 0, 0, 0, 0, 0, 0, 0), "01-03-00-03-00-02-34-0B"),
                Tuple.Create(Of Action, String)(Sub() DLLME3011NET_111027.TransmiteDados(2, False, 59, 1, 2, 3, 4, 5, 6, 7, 8), "3B-01-02-03-04-05-06-07-08-DD-05"),
                Tuple.Create(Of Action, String)(Sub() DLLME3011NET_111027.TransmiteDadosConfig(0, "l"c, 1, 2, 3), "6C-01-02-03-0D-D5")}
            For Each caso In vetCasos
                Assert.Equal("001", Codigo(caso.Item1))
                Assert.Equal(caso.Item2, l.Recebido())
            Next
            ' Panel 1 (generic) is slave 2; a broadcast returns at once.
            Assert.Equal("001", Codigo(Sub() DLLME3011NET_111027.TransmiteDados(1, False, 0, 0, 0, 0, 0, 0, 0, 0, 0)))
            Assert.StartsWith("02-04-00-00-00-03-", l.Recebido())
            Assert.Null(DLLME3011NET_111027.TransmiteDados(0, True, 60, 0, 0, 0, 0, 0, 0, 0, 0))
            Assert.Equal("00-03-00-40-00-04-44-0C", l.Recebido())
        End Using
    End Sub

    ' Wrong replies ("002"), a panel's refusal ("006"), a Comando with no frame ("008"), a block past
    ' the panel's points ("009", nothing sent).
    <Fact>
    Public Sub ErrosCodificados()
        Using l As New Linha()
            DLLME3011NET_111027.AbrirPortaComunicacao(New Object() {New Painel With {.QtdePontos = 4}})
            Dim fsPonta As FileStream = l.OutraPonta()
            Dim Responde = Sub(vetResposta() As Byte)
                               Dim tResposta As New Thread(Sub()
                                                               ' The whole request: bytes, then a 100 ms pause.
                                                               Dim vetPedido(31) As Byte, nLidos As Integer = 0
                                                               For i As Integer = 1 To 50
                                                                   Dim n As Integer = fsPonta.Read(vetPedido, 0, vetPedido.Length)
                                                                   If n = 0 And nLidos > 0 Then Exit For
                                                                   nLidos += n
                                                               Next
                                                               fsPonta.Write(vetResposta, 0, vetResposta.Length)
                                                               fsPonta.Flush()
                                                           End Sub)
                               tResposta.Start()
                           End Sub
            ' Config reply with a corrupted CRC, then a good CRC on another letter.
            Responde({&H66, 9, 9, 0, &H0, &H0})
            Assert.Equal("002", Codigo(Sub() DLLME3011NET_111027.TransmiteDadosConfig(0, "f"c, 0, 0, 0)))
            Responde({&H6C, 1, 2, 3, &HD, &HD5})
            Assert.Equal("002", Codigo(Sub() DLLME3011NET_111027.TransmiteDadosConfig(0, "f"c, 0, 0, 0)))
            ' Modbus exception reply 01 83 02.
            Responde({1, &H83, 2, &HC0, &HF1})
            Assert.Equal("006", Codigo(Sub() DLLME3011NET_111027.TransmiteDados(0, False, 55, 0, 0, 0, 0, 0, 0, 0, 0)))
            Assert.Equal("008", Codigo(Sub() DLLME3011NET_111027.TransmiteDados(0, False, 52, 0, 0, 0, 0, 0, 0, 0, 0)))
            Assert.Equal("009", Codigo(Sub() DLLME3011NET_111027.TransmiteDados(0, False, 251, 0, 0, 0, 0, 0, 0, 0, 0)))
            Assert.Equal("", l.Recebido())
        End Using
    End Sub

End Class
