' Replaces the Controlli library, which can't be had: a Modbus RTU master on a clsSeriale.
Public Class clsModbus

    Private serial As clsSeriale
    ''' <summary>The slave's address.</summary>
    Public Address As Integer
    ''' <summary>How many times a request is sent before it counts as failed.</summary>
    Public nRetry As Integer = 1
    ''' <summary>Milliseconds to wait for a reply.</summary>
    Public Timeout As Integer = 1000

    Public Sub Modbus_setSerial(ByVal s As clsSeriale)
        serial = s
    End Sub

    ''' <summary>
    ''' Function 3: the registers read, or an empty array.
    ''' </summary>
    Public Function Read_Holding_Registers(ByVal start As Integer, ByVal count As Integer) As Integer()
        Dim reply As Byte() = request(New Integer() {3, start, count}, 5 + 2 * count)
        If reply Is Nothing OrElse reply(2) <> 2 * count Then Return New Integer() {}
        Dim values(count - 1) As Integer
        For i As Integer = 0 To count - 1
            values(i) = reply(3 + 2 * i) * 256 + reply(4 + 2 * i)
        Next
        Return values
    End Function

    ''' <summary>
    ''' Function 6: the register and value that the slave echoed, or an empty array.
    ''' </summary>
    Public Function Write_Single_Register(ByVal register As Integer, ByVal value As Integer) As Integer()
        Return echo(request(New Integer() {6, register, value}, 8))
    End Function

    ''' <summary>
    ''' Function 16 with the first count values: the start and count that the slave echoed, or an
    ''' empty array.
    ''' </summary>
    Public Function Write_Multiple_Register(ByVal start As Integer, ByVal count As Integer, ByVal values() As Integer) As Integer()
        Dim words As New List(Of Integer) From {16, start, count, 2 * count}
        For i As Integer = 0 To count - 1
            words.Add(values(i))
        Next
        Return echo(request(words.ToArray(), 8))
    End Function

    Private Function echo(ByVal reply As Byte()) As Integer()
        If reply Is Nothing Then Return New Integer() {}
        Return New Integer() {reply(2) * 256 + reply(3), reply(4) * 256 + reply(5)}
    End Function

    ''' <summary>
    ''' Sends the function code followed by 16-bit words (the byte count of function 16 as one
    ''' byte), and returns the reply when it has the address, function, length and CRC expected,
    ''' else Nothing.
    ''' </summary>
    Private Function request(ByVal words() As Integer, ByVal replyLength As Integer) As Byte()
        Dim frame As New List(Of Byte) From {CByte(Address), CByte(words(0))}
        For i As Integer = 1 To words.Length - 1
            If words(0) = 16 AndAlso i = 3 Then
                frame.Add(CByte(words(i)))
            Else
                frame.Add(CByte((words(i) >> 8) And &HFF))
                frame.Add(CByte(words(i) And &HFF))
            End If
        Next
        addCrc(frame)
        For attempt As Integer = 1 To Math.Max(nRetry, 1)
            serial.Send(frame.ToArray())
            Dim reply As New List(Of Byte)(serial.Receive(2, Timeout))
            If reply.Count = 2 AndAlso reply(0) = frame(0) AndAlso reply(1) = (frame(1) Or &H80) Then Return Nothing
            If reply.Count = 2 AndAlso reply(0) = frame(0) AndAlso reply(1) = frame(1) Then
                reply.AddRange(serial.Receive(replyLength - 2, Timeout))
                Dim check As List(Of Byte) = reply.GetRange(0, reply.Count - 2)
                addCrc(check)
                If reply.Count = replyLength AndAlso check.SequenceEqual(reply) Then Return reply.ToArray()
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Appends the Modbus CRC-16 (polynomial &amp;HA001, start &amp;HFFFF), low byte first.
    ''' </summary>
    Friend Shared Sub addCrc(ByVal frame As List(Of Byte))
        Dim crc As Integer = &HFFFF
        For Each b As Byte In frame
            crc = crc Xor b
            For k As Integer = 1 To 8
                If (crc And 1) <> 0 Then crc = (crc >> 1) Xor &HA001 Else crc = crc >> 1
            Next
        Next
        frame.Add(CByte(crc And &HFF))
        frame.Add(CByte(crc >> 8))
    End Sub

End Class
