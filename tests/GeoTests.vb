''' <summary>Geocoding through the MSXML stand-in against the geocoding-server stand-in.</summary>
Public Class GeoTests
    ''' <summary>
    ''' Each GeoResults event, as one "|"-joined line in the order it was raised; the first test
    ''' compares the whole list, so one extra or missing event fails it.
    ''' </summary>
    Private ReadOnly Reported As New List(Of String)

    Private Function NewControl() As GMapsX
        Dim G As New GMapsX
        ' String.Join turns the Boolean, Byte and Integer arguments into text, giving lines such
        ' as "False|1|-1|...".
        AddHandler G.GeoResults, Sub(Adjusted, Type, IndexWP, Address, Lat, Lng, Accuracy) Reported.Add(String.Join("|", Adjusted, Type, IndexWP, Address, Lat, Lng, Accuracy))
        Return G
    End Function

    <Fact>
    Public Sub LoadPlace_ByAddressAndByCoordinates_StoresAndReports()
        Using G As GMapsX = NewControl()
            ' The six strings the test expects back are a result code, the server status, the
            ' location type, the formatted address, the latitude and the longitude.
            Dim R As String() = G.LoadPlace(1, "Home", "PRACA DO COMERCIO, LISBOA")
            Assert.Equal({"0", "OK", "ROOFTOP", "Praça do Comércio, 1100-148 Lisboa, Portugal", "38.7075840", "-9.1364140"}, R)
            ' With the address argument left out and coordinates given, the place comes from a
            ' reverse lookup; the report shows Campo Pequeno for 38.7430,-9.1450.
            Assert.Equal("0", G.LoadPlace(2, "Work", , "38.7430", "-9.1450")(0))
            Assert.Equal("0", G.LoadPlace(0, "Stop", "TORRE DE BELEM")(0))
            ' MyPlace (type 1) and Place2 (type 2) report IndexWP -1, while the first waypoint
            ' (type 0) reports 0.
            Assert.Equal({"False|1|-1|Praça do Comércio, 1100-148 Lisboa, Portugal|38.7075840|-9.1364140|ROOFTOP",
                          "False|2|-1|Campo Pequeno, 1000-082 Lisboa, Portugal|38.7424860|-9.1453440|ROOFTOP",
                          "False|0|0|Torre de Belém, Av. Brasília, 1400-038 Lisboa, Portugal|38.6915997|-9.2159689|ROOFTOP"}, Reported)
        End Using
    End Sub

    <Fact>
    Public Sub LoadPlace_ResultCodes()
        Dim Code = Function(G As GMapsX, Type As Byte, Name As String, Addr As String, Lat As String, Lng As String) G.LoadPlace(Type, Name, Addr, Lat, Lng)(0)
        ' ModalBox closes each message box that a refused call opens, so the test does not block
        ' and can count the boxes afterwards.
        Using Box As New ModalBox, G As GMapsX = NewControl()
            Assert.Equal("1", Code(G, 3, "X", "LISBOA", "", ""))
            ' Read in order: this waypoint gives 4 while no MyPlace or Place2 is stored, yet the
            ' same waypoint gives 0 in the loop further down, once both are stored.
            Assert.Equal("4", Code(G, 0, "X", "TORRE DE BELEM", "", ""))
            Assert.Equal("0", Code(G, 1, "Home", "PRACA DO COMERCIO, LISBOA", "", ""))
            Assert.Equal("2", Code(G, 2, "Home", "CAMPO PEQUENO", "", ""))
            Assert.Equal("3", Code(G, 2, "Work", "", "38.7076", "-9.1365"))
            Assert.Equal("5", Code(G, 2, "Work", "", "", "-9.1365"))
            Assert.Equal("6", Code(G, 2, "Work", "", "38.7076", ""))
            Assert.Equal("7", Code(G, 2, "Work", "", "", ""))
            Assert.Equal("9", Code(G, 2, "Work", "", "0", "0"))
            Assert.Equal("10", Code(G, 2, "Work", "UNKNOWN PLACE, LISBOA", "", ""))
            Assert.Equal("12", Code(G, 2, "Work", "", "north", "west"))
            Dim Geocoder As String = Environment.GetEnvironmentVariable("GMAPSX_GEOCODER")
            Environment.SetEnvironmentVariable("GMAPSX_GEOCODER", "127.0.0.1:9")
            Try
                Assert.Equal("11", Code(G, 2, "Work", "CAMPO PEQUENO", "", ""))
            Finally
                Environment.SetEnvironmentVariable("GMAPSX_GEOCODER", Geocoder)
            End Try
            ' Eleven of the twelve calls above return a code other than 0, and each of those opens
            ' one box. In call order that puts the 0,0 coordinates (code 9) at index 7, the
            ' unknown address (10) at 8, "north","west" (12) at 9 and the unreachable server (11)
            ' at 10.
            Assert.Equal(11, Box.Texts.Count)
            Assert.StartsWith("Exception Error, Status=ZERO_RESULTS" & vbLf & "Incorrect Data." & vbCr & "Verify Latitude", Box.Texts(7))
            Assert.StartsWith("Exception Error, Status=ZERO_RESULTS" & vbLf & "Incorrect Data." & vbCr & "Verify Address", Box.Texts(8))
            Assert.StartsWith("Exception Error, Status=INVALID_REQUEST", Box.Texts(9))
            Assert.StartsWith("Exception Error, Status=Nothing", Box.Texts(10))

            ' With the variable restored, the same Place2 call succeeds, so code 11 came only from
            ' the failed request.
            Assert.Equal("0", Code(G, 2, "Work", "CAMPO PEQUENO", "", ""))
            For Each Place As String In {"TORRE DE BELEM", "JERONIMOS", "CASTELO DE SAO JORGE", "MARQUES DE POMBAL", "ESTACAO DO ORIENTE", "AEROPORTO", "PALACIO DA PENA", "CABO DA ROCA"}
                Assert.Equal("0", Code(G, 0, Place, Place, "", ""))
            Next
            ' The loop stored eight waypoints; a ninth gives 8, which matches the eight WayPoint
            ' rows that the list of points shows.
            Assert.Equal("8", Code(G, 0, "Porto", "TORRE DOS CLERIGOS", "", ""))
        End Using
    End Sub

    <Fact>
    Public Sub GeoCoding_And_GeoReverse_ReturnSixStrings()
        Using G As New GMapsX
            ' GeoCoding and GeoReverse return the same six-string shape as LoadPlace. No
            ' GeoResults handler is attached here.
            Assert.Equal({"0", "OK", "ROOFTOP", "Tokyo Tower, 4 Chome-2-8 Shibakoen, Minato City, Tokyo 105-0011, Japan", "35.6585805", "139.7454329"}, G.GeoCoding("TOKYO TOWER"))
            Assert.Equal({"0", "OK", "ROOFTOP", "Sydney Opera House, Bennelong Point, Sydney NSW 2000, Australia", "-33.8567844", "151.2152967"}, G.GeoReverse("-33.857", "151.215"))
        End Using
    End Sub
End Class
