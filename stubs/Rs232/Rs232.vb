' Rs232: replacement of the serial-port class the library was built on (outside code, not to be had),
' with the members the library calls. COMn is the file COMn in the folder named by the environment
' variable ME3011_COM_DIR (default /tmp/ME3011); the line is set with stty, bytes go through a
' FileStream, and a read gives up when no byte comes within Timeout ms.

Public Class Rs232

    Public Enum DataStopBit
        StopBit_1
        StopBit_2
    End Enum

    Public Enum DataParity
        Parity_None
        Parity_Odd
        Parity_Even
    End Enum

    Public Property Port As Integer = 1
    Public Property BaudRate As Integer = 9600
    Public Property DataBit As Integer = 8
    Public Property StopBit As DataStopBit = DataStopBit.StopBit_1
    Public Property Parity As DataParity = DataParity.Parity_None
    ' Read timeout in ms.
    Public Property Timeout As Integer = 300

    Private moFluxo As FileStream

    ' Ports open in this process, so that a busy port counts as unavailable.
    Private Shared clPortasAbertas As New List(Of Integer)

    <DllImport("libc")>
    Private Shared Function tcflush(ByVal fd As Integer, ByVal queue As Integer) As Integer
    End Function

    ''' <summary>
    ''' Device path of COMn: the folder in ME3011_COM_DIR, or /tmp/ME3011, plus "COMn".
    ''' </summary>
    Public Shared Function fcCaminhoPorta(ByVal Porta As Integer) As String
        Dim stPasta As String = Environment.GetEnvironmentVariable("ME3011_COM_DIR")
        If String.IsNullOrEmpty(stPasta) Then stPasta = "/tmp/ME3011"
        Return Path.Combine(stPasta, "COM" & Porta)
    End Function

    Public ReadOnly Property IsOpen As Boolean
        Get
            Return Not moFluxo Is Nothing
        End Get
    End Property

    ''' <summary>
    ''' Sets the line with stty and opens the device; any failure throws "003".
    ''' </summary>
    Public Sub Open()
        Try
            If IsOpen Then Throw New IOException("COM" & Port & " is already open")
            ' "raw" comes first, since it sets cs8 -parenb itself.
            Dim stLinha As String = "raw -echo clocal min 0 time " & Math.Max(1, Timeout \ 100) & " " & BaudRate & " cs" & DataBit & _
                If(Parity = DataParity.Parity_None, " -parenb", " parenb" & If(Parity = DataParity.Parity_Odd, " parodd", " -parodd")) & _
                If(StopBit = DataStopBit.StopBit_2, " cstopb", " -cstopb")
            Dim stPorta As String = fcCaminhoPorta(Port)
            Dim psStty As New ProcessStartInfo("stty", "-F " & stPorta & " " & stLinha)
            psStty.UseShellExecute = False
            psStty.RedirectStandardError = True
            Using prStty As Process = Process.Start(psStty)
                Dim stErro As String = prStty.StandardError.ReadToEnd()
                prStty.WaitForExit()
                If prStty.ExitCode <> 0 Then Throw New IOException(stErro)
            End Using
            moFluxo = New FileStream(stPorta, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            SyncLock clPortasAbertas
                clPortasAbertas.Add(Port)
            End SyncLock
        Catch exp As Exception
            Throw New Exception("003", exp)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the device; harmless when already closed. A failure throws "004".
    ''' </summary>
    Public Sub Close()
        If moFluxo Is Nothing Then Exit Sub
        Dim fsFluxo As FileStream = moFluxo
        moFluxo = Nothing
        SyncLock clPortasAbertas
            clPortasAbertas.Remove(Port)
        End SyncLock
        Try
            fsFluxo.Close()
        Catch exp As Exception
            Throw New Exception("004", exp)
        End Try
    End Sub

    ''' <summary>
    ''' Drops what waits in the line's input queue (Write keeps nothing back, so there is no output
    ''' to drop); never throws.
    ''' </summary>
    Public Sub ClearAllBuffers()
        Try
            If IsOpen Then tcflush(moFluxo.SafeFileHandle.DangerousGetHandle().ToInt32(), 0)
        Catch
        End Try
    End Sub

    Public Sub Write(ByVal vetDados() As Byte)
        moFluxo.Write(vetDados, 0, vetDados.Length)
        moFluxo.Flush()
    End Sub

    ''' <summary>
    ''' Reads up to Quantidade bytes; stops early when no byte comes within Timeout, so the result
    ''' may be shorter, or empty.
    ''' </summary>
    Public Function Read(ByVal Quantidade As Integer) As Byte()
        Dim vetDados(Quantidade - 1) As Byte
        Dim nLidos As Integer = 0
        Do While nLidos < Quantidade
            Dim n As Integer = moFluxo.Read(vetDados, nLidos, Quantidade - nLidos)
            If n <= 0 Then Exit Do
            nLidos += n
        Loop
        ReDim Preserve vetDados(nLidos - 1)
        Return vetDados
    End Function

    ''' <summary>
    ''' True when COMn exists and no Rs232 of this program holds it; never throws.
    ''' </summary>
    Public Shared Function IsPortAvailable(ByVal Porta As Integer) As Boolean
        Try
            SyncLock clPortasAbertas
                If clPortasAbertas.Contains(Porta) Then Return False
            End SyncLock
            Return File.Exists(fcCaminhoPorta(Porta))
        Catch
            Return False
        End Try
    End Function

End Class
