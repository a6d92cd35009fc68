' Console start of the stand-in servers (stubs/servers) for a manual run of the program: it starts
' them on the folder given as first argument (default "server_dati" in the working folder) and
' stops them when Enter is pressed.
Module avvia

    Sub Main(ByVal argomenti As String())
        Dim cartella As String = If(argomenti.Length > 0, argomenti(0), "server_dati")
        servers.Server_stand_in.Avvia(cartella)
        Console.WriteLine("Server sostitutivi avviati su " & IO.Path.GetFullPath(cartella) & ". Invio per fermarli.")
        ' Started without a console (stdin closed), it keeps serving until the process is ended.
        If Console.ReadLine() Is Nothing Then Threading.Thread.Sleep(Threading.Timeout.Infinite)
        servers.Server_stand_in.Ferma()
    End Sub

End Module
