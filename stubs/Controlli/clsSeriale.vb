' Replaces the Controlli library, which can't be had: a serial port, or a serial device server
' reached over TCP when the port is named host:port.
Public Class clsSeriale

    Private port As SerialPort
    Private client As TcpClient

    ''' <summary>
    ''' The ports listed in CONTROLLI_PORTS (separated by ";") when it is set, else the machine's.
    ''' </summary>
    Public Function Get_Serial() As String()
        Dim list As String = Environment.GetEnvironmentVariable("CONTROLLI_PORTS")
        If list IsNot Nothing Then Return list.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
        Return SerialPort.GetPortNames()
    End Function

    Public Sub Serial_Open(ByVal name As String, ByVal baud As Integer, ByVal parity As Parity, ByVal dataBits As Integer, ByVal stopBits As StopBits, ByVal readTimeoutMs As Integer, ByVal handshake As Handshake)
        Serial_Close()
        Dim tcpPort As Integer
        Dim sep As Integer = name.LastIndexOf(":")
        If sep > 0 AndAlso Integer.TryParse(name.Substring(sep + 1), tcpPort) Then
            client = New TcpClient(name.Substring(0, sep), tcpPort)
            client.NoDelay = True
        Else
            port = New SerialPort(name, baud, parity, dataBits, stopBits)
            port.Handshake = handshake
            port.ReadTimeout = readTimeoutMs
            port.Open()
        End If
    End Sub

    Public Sub Serial_Close()
        If port IsNot Nothing Then port.Close()
        If client IsNot Nothing Then client.Close()
        port = Nothing
        client = Nothing
    End Sub

    Public ReadOnly Property Serial_isOpen As Boolean
        Get
            Return (port IsNot Nothing AndAlso port.IsOpen) OrElse client IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' Drops what arrived unasked, then sends data.
    ''' </summary>
    Friend Sub Send(ByVal data As Byte())
        If Not Serial_isOpen Then Throw New InvalidOperationException("The port is closed.")
        If port IsNot Nothing Then
            port.DiscardInBuffer()
            port.Write(data, 0, data.Length)
        Else
            Dim stream As NetworkStream = client.GetStream()
            While client.Available > 0
                stream.ReadByte()
            End While
            stream.Write(data, 0, data.Length)
        End If
    End Sub

    ''' <summary>
    ''' Up to count bytes, fewer when the time runs out first.
    ''' </summary>
    Friend Function Receive(ByVal count As Integer, ByVal timeoutMs As Integer) As Byte()
        If Not Serial_isOpen Then Throw New InvalidOperationException("The port is closed.")
        Dim buffer(count - 1) As Byte
        Dim got As Integer = 0
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While got < count
            Dim left As Integer = timeoutMs - CInt(clock.ElapsedMilliseconds)
            If left <= 0 Then Exit While
            Dim n As Integer = 0
            If port IsNot Nothing Then
                port.ReadTimeout = left
                Try
                    n = port.Read(buffer, got, count - got)
                Catch ex As TimeoutException
                    Exit While
                End Try
            ElseIf client.Client.Poll(left * 1000, SelectMode.SelectRead) Then
                n = client.GetStream().Read(buffer, got, count - got)
                If n = 0 Then Exit While
            End If
            got += n
        End While
        ReDim Preserve buffer(got - 1)
        Return buffer
    End Function

End Class
