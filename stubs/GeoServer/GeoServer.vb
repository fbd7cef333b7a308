' Stand-in for Google's geocoding server, which cannot be reached here. It answers
' /maps/api/geocode/xml?address=... and ?latlng=LAT,LNG on the host:port that GMAPSX_GEOCODER names
' (127.0.0.1:8765 when unset), in the reply shape GMapsX reads, computing every answer from the
' request and gazetteer.txt beside it (latitude;longitude;formatted address).
Module GeoServer
    ''' <summary>
    ''' Every answer carries at most one result, holding only formatted_address and a geometry whose
    ''' location_type is always ROOFTOP. Google's geocoding service can return several results, each
    ''' with address components and a location_type such as RANGE_INTERPOLATED, GEOMETRIC_CENTER or
    ''' APPROXIMATE.
    ''' </summary>
    Private Class Place
        Public Lat, Lng As Double
        Public LatText, LngText, Address As String
        Public Words As String()
    End Class
    Private ReadOnly Places As New List(Of Place)

    Sub Main()
        For Each Line As String In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "gazetteer.txt"), Text.Encoding.UTF8)
            Dim F As String() = Line.Split(New Char() {";"c}, 3)
            If F.Length < 3 Then Continue For
            Places.Add(New Place With {.LatText = F(0), .LngText = F(1), .Address = F(2), .Words = WordsOf(F(2)),
                                       .Lat = Double.Parse(F(0), CultureInfo.InvariantCulture), .Lng = Double.Parse(F(1), CultureInfo.InvariantCulture)})
        Next
        Dim Listener As New HttpListener
        Dim HostPort As String = Environment.GetEnvironmentVariable("GMAPSX_GEOCODER")
        Listener.Prefixes.Add("http://" & If(HostPort > "", HostPort, "127.0.0.1:8765") & "/maps/api/geocode/xml/")
        Listener.Start()
        Console.WriteLine("Geocoding-server stand-in: " & Listener.Prefixes.First() & ", " & Places.Count & " places")
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Dim Reply As XElement = Answer(Context.Request.QueryString)
            Console.WriteLine(Context.Request.Url.Query & " -> " & Reply.Element("status").Value)
            Dim Body As Byte() = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & Reply.ToString)
            Context.Response.ContentType = "text/xml; charset=UTF-8"
            Context.Response.ContentLength64 = Body.Length
            Context.Response.OutputStream.Write(Body, 0, Body.Length)
            Context.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Forward: the place that holds most of the address's words, if it holds more than half of
    ''' them. Reverse: the nearest place within 2 km. Anything else is an invalid request.
    ''' </summary>
    Private Function Answer(ByVal Query As Specialized.NameValueCollection) As XElement
        Dim Found As Place = Nothing, Status As String = "INVALID_REQUEST"
        Dim LatLng As String() = If(Query("latlng"), "").Split(","c)
        Dim Lat, Lng As Double
        If Query("address") > "" Then
            Dim Words As String() = WordsOf(Query("address"))
            Dim Best As Integer = 0
            For Each P As Place In Places
                Dim Score As Integer = Words.Count(Function(W) P.Words.Contains(W))
                If Score > Best Then Best = Score : Found = P
            Next
            If Best * 2 <= Words.Length Then Found = Nothing
            Status = If(Found Is Nothing, "ZERO_RESULTS", "OK")
        ElseIf LatLng.Length = 2 AndAlso Double.TryParse(LatLng(0), NumberStyles.Float, CultureInfo.InvariantCulture, Lat) AndAlso Double.TryParse(LatLng(1), NumberStyles.Float, CultureInfo.InvariantCulture, Lng) Then
            Dim Nearest As Double = 2
            For Each P As Place In Places
                Dim Km As Double = Distance(Lat, Lng, P.Lat, P.Lng)
                If Km <= Nearest Then Nearest = Km : Found = P
            Next
            Status = If(Found Is Nothing, "ZERO_RESULTS", "OK")
        End If
        Dim Response As New XElement("GeocodeResponse", New XElement("status", Status))
        If Found IsNot Nothing Then
            Response.Add(New XElement("result", New XElement("formatted_address", Found.Address),
                New XElement("geometry", New XElement("location", New XElement("lat", Found.LatText), New XElement("lng", Found.LngText)),
                                         New XElement("location_type", "ROOFTOP"))))
        End If
        Return Response
    End Function

    ''' <summary>Upper-case words without accents or punctuation, as GMapsX's PrepFullAddr sends them.</summary>
    Private Function WordsOf(ByVal Text As String) As String()
        Dim Plain As New Text.StringBuilder
        For Each C As Char In Text.Normalize(Global.System.Text.NormalizationForm.FormD).ToUpperInvariant()
            If Char.GetUnicodeCategory(C) = UnicodeCategory.NonSpacingMark Then Continue For
            Plain.Append(If(Char.IsLetterOrDigit(C), C, " "c))
        Next
        Return Plain.ToString.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>Great-circle distance in km.</summary>
    Private Function Distance(ByVal Lat1 As Double, ByVal Lng1 As Double, ByVal Lat2 As Double, ByVal Lng2 As Double) As Double
        Dim R As Double = Math.PI / 180
        Dim A As Double = Math.Sin((Lat2 - Lat1) * R / 2) ^ 2 + Math.Cos(Lat1 * R) * Math.Cos(Lat2 * R) * Math.Sin((Lng2 - Lng1) * R / 2) ^ 2
        Return 12742 * Math.Asin(Math.Sqrt(A))
    End Function
End Module
