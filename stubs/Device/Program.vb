' Starts the module's stand-in: Device.exe TCP-PORT MODBUS-ADDRESS [REGISTER=VALUE ...]
Module Program

    Sub Main(ByVal args As String())
        Dim modulo As New Modulo(CInt(args(0)), CInt(args(1)))
        For Each setting As String In args.Skip(2)
            Dim parts As String() = setting.Split("="c)
            modulo.Registers(CInt(parts(0))) = CInt(parts(1)) And &HFFFF
        Next
        modulo.Start()
        Console.WriteLine("Module stand-in at 127.0.0.1:{0}, Modbus address {1}", args(0), args(1))
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
