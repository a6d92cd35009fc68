' Stand-in for the vendor's update host (www.updates.example), from which the start screen reads
' app/versionecorrente.txt (and app/aggiornamento.zip) over HTTP: a static file server answering
' GET with the files placed under <folder>/aggiornamenti (so <folder>/aggiornamenti/app/
' versionecorrente.txt), 404 for any other path.
Imports System.IO
Imports System.Net

Friend Module server_aggiornamenti

    Friend Sub rispondi(ByVal ctx As HttpListenerContext)
        Dim radice As String = Path.Combine(cartella_dati, "aggiornamenti")
        Dim locale As String = Path.GetFullPath(Path.Combine(radice, Uri.UnescapeDataString(ctx.Request.Url.AbsolutePath).TrimStart("/"c)))
        If locale.StartsWith(radice & "/") AndAlso File.Exists(locale) Then
            scrivi(ctx, 200, "application/octet-stream", File.ReadAllBytes(locale))
        Else
            scrivi(ctx, 404, "text/plain; charset=utf-8", "Non trovato")
        End If
    End Sub

End Module
