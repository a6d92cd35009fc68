' Stand-in for the geocoding web service (maps.googleapis.com / maps.google.com
' /maps/api/geocode/xml) that view_fondi_soggetto asks for a postal code and a position. It has
' no map data: it answers in the XML shape the code reads (GeocodeResponse/status,
' result/address_component with long_name, short_name, type, result/geometry/location) from the
' address text alone: the comma-separated parts become route and locality, a five-digit number in
' the text becomes the postal_code, and the position is a point inside Italy computed from the
' text (the same text always gives the same point). An empty address gives ZERO_RESULTS.
Imports System.Net
Imports System.Text.RegularExpressions

Friend Module server_geocodifica

    Friend Sub rispondi(ByVal ctx As HttpListenerContext)
        Dim indirizzo As String = (ctx.Request.QueryString("address") & "").Replace("+", " ").Trim()
        Dim parti = indirizzo.Split(","c).Select(Function(p) p.Trim()).Where(Function(p) p <> "").ToList()
        Dim risultato As XElement = Nothing
        If parti.Count > 0 Then
            risultato = New XElement("result", New XElement("formatted_address", String.Join(", ", parti)))
            risultato.Add(componente(parti(0), "route"))
            If parti.Count > 1 Then risultato.Add(componente(parti(1), "locality"))
            Dim cap As Match = Regex.Match(indirizzo, "\b\d{5}\b")
            If cap.Success Then risultato.Add(componente(cap.Value, "postal_code"))
            ' A stable hash of the text picks the point: latitude 37-46.5, longitude 7-18.
            Dim h As Long = 17
            For Each c In indirizzo.ToLowerInvariant()
                h = (h * 31 + AscW(c)) Mod 1000000007L
            Next
            Dim lat As Double = 37 + (h Mod 9500) / 1000.0
            Dim lng As Double = 7 + ((h \ 9500) Mod 11000) / 1000.0
            risultato.Add(New XElement("geometry", New XElement("location",
                New XElement("lat", lat.ToString("0.0000000", Globalization.CultureInfo.InvariantCulture)),
                New XElement("lng", lng.ToString("0.0000000", Globalization.CultureInfo.InvariantCulture)))))
        End If
        Dim risposta As New XElement("GeocodeResponse", New XElement("status", If(IsNothing(risultato), "ZERO_RESULTS", "OK")), risultato)
        scrivi(ctx, 200, "application/xml; charset=UTF-8", "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & risposta.ToString())
    End Sub

    Private Function componente(ByVal testo As String, ByVal tipo As String) As XElement
        Return New XElement("address_component", New XElement("long_name", testo), New XElement("short_name", testo), New XElement("type", tipo))
    End Function

End Module
