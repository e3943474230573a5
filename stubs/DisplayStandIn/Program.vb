''' <summary>
''' Starts the display stand-in: DisplayStandIn.exe PORT [SERIAL-PATH]. The program reaches it with
''' the Ethernet text 127.0.0.1:PORT, or over the serial line whose device end is SERIAL-PATH.
''' </summary>
Module Program
    Sub Main(args As String())
        Dim display As New Display
        display.Listen(CInt(args(0)))
        Console.WriteLine("display stand-in listening on 127.0.0.1:" & args(0))
        If args.Length > 1 Then
            Dim line As New FileStream(args(1), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            Display.Background(Sub() display.Serve(line))
            Console.WriteLine("and on the serial line " & args(1))
        End If
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
