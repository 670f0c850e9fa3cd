' Stands in for the four-input analog module, which these machines don't have: it listens on
' 127.0.0.1 at a TCP port, as a serial device server would, and answers the Modbus RTU requests
' (functions 3, 6 and 16) addressed to its Modbus address from its 16-bit holding registers. It
' stays silent for other addresses and for bad frames.
Public Class Modulo

    ''' <summary>The holding registers. A write to register r of 64 or more stores into r - 64.</summary>
    Public ReadOnly Registers(127) As Integer
    Private ReadOnly address As Integer
    Private ReadOnly listener As TcpListener

    Public Sub New(ByVal port As Integer, ByVal address As Integer)
        Me.address = address
        Registers(0) = 1792
        Registers(1) = 4 * 256 + address
        Registers(2) = 1
        For r As Integer = 3 To 6
            Registers(r) = 3
        Next
        For r As Integer = 7 To 10
            Registers(r) = 10000
            Registers(r + 18) = 10000
        Next
        Registers(34) = 800
        listener = New TcpListener(IPAddress.Loopback, port)
    End Sub

    Public Sub Start()
        listener.Start()
        Dim t As New Thread(AddressOf accept) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Sub [Stop]()
        listener.Stop()
    End Sub

    Private Sub accept()
        Try
            While True
                Dim client As TcpClient = listener.AcceptTcpClient()
                Dim t As New Thread(Sub() serve(client)) With {.IsBackground = True}
                t.Start()
            End While
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Private Sub serve(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim frame As New List(Of Byte)
            Dim buffer(255) As Byte
            Try
                While True
                    Dim n As Integer = stream.Read(buffer, 0, buffer.Length)
                    If n = 0 Then Exit While
                    frame.AddRange(buffer.Take(n))
                    Dim length As Integer = frameLength(frame)
                    If length = 0 Then
                        frame.Clear()
                    ElseIf frame.Count >= length Then
                        Dim reply As List(Of Byte) = answer(frame.GetRange(0, length))
                        frame.Clear()
                        If reply IsNot Nothing Then stream.Write(reply.ToArray(), 0, reply.Count)
                    End If
                End While
            Catch ex As Exception
                ' The master closed the connection.
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The length of the request that frame begins, Integer.MaxValue while that is not known yet,
    ''' or 0 for a function that the module does not know.
    ''' </summary>
    Private Function frameLength(ByVal frame As List(Of Byte)) As Integer
        If frame.Count < 2 Then Return Integer.MaxValue
        Select Case frame(1)
            Case 3, 6
                Return 8
            Case 16
                Return If(frame.Count < 7, Integer.MaxValue, 9 + frame(6))
        End Select
        Return 0
    End Function

    Private Function answer(ByVal request As List(Of Byte)) As List(Of Byte)
        Dim check As List(Of Byte) = request.GetRange(0, request.Count - 2)
        addCrc(check)
        If Not check.SequenceEqual(request) OrElse request(0) <> address Then Return Nothing
        Dim register As Integer = request(2) * 256 + request(3)
        Dim word As Integer = request(4) * 256 + request(5)
        Dim reply As List(Of Byte) = request.GetRange(0, 6)
        SyncLock Registers
            Select Case request(1)
                Case 3
                    If word < 1 OrElse register + word > Registers.Length Then Return exceptionReply(request)
                    reply = New List(Of Byte) From {request(0), 3, CByte(2 * word)}
                    For r As Integer = register To register + word - 1
                        reply.Add(CByte(Registers(r) >> 8 And &HFF))
                        reply.Add(CByte(Registers(r) And &HFF))
                    Next
                Case 6
                    If Not store(register, word) Then Return exceptionReply(request)
                Case 16
                    For i As Integer = 0 To word - 1
                        If Not store(register + i, request(7 + 2 * i) * 256 + request(8 + 2 * i)) Then Return exceptionReply(request)
                    Next
            End Select
        End SyncLock
        addCrc(reply)
        Return reply
    End Function

    Private Function store(ByVal register As Integer, ByVal value As Integer) As Boolean
        If register >= 64 Then register -= 64
        If register >= Registers.Length Then Return False
        Registers(register) = value
        Return True
    End Function

    ''' <summary>Exception 2, illegal data address.</summary>
    Private Function exceptionReply(ByVal request As List(Of Byte)) As List(Of Byte)
        Dim reply As New List(Of Byte) From {request(0), CByte(request(1) Or &H80), 2}
        addCrc(reply)
        Return reply
    End Function

    ''' <summary>Appends the Modbus CRC-16, low byte first.</summary>
    Private Shared Sub addCrc(ByVal frame As List(Of Byte))
        Dim crc As Integer = &HFFFF
        For Each b As Byte In frame
            crc = crc Xor b
            For k As Integer = 1 To 8
                crc = If((crc And 1) <> 0, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        frame.Add(CByte(crc And &HFF))
        frame.Add(CByte(crc >> 8))
    End Sub

End Class
