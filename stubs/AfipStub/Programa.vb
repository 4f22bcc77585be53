' Stand-in for the tax authority's web services (WSAA, WSFEv1, WSFEXv1): starts Servidor on
' 127.0.0.1 at the port given as the first argument (8765 when none) and serves until killed.
Module Programa
    Sub Main(ByVal args As String())
        Dim puerto As Integer = If(args.Length > 0, CInt(args(0)), 8765)
        Dim servidor As New Servidor(puerto)
        servidor.Iniciar()
        Console.WriteLine("AfipStub escuchando en http://127.0.0.1:" & puerto & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
