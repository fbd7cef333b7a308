<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ToolsTests
    ''' <summary>
    ''' Restoring the saved culture in Finally matters because a failed assertion throws, and
    ''' without it later tests would run in the wrong culture.
    ''' </summary>
    Private Shared Sub InCulture(ByVal Name As String, ByVal Work As Action)
        Dim Saved = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(Name)
        Try
            Work()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Saved
        End Try
    End Sub

    <Fact>
    Public Sub PrepFullAddr_SkipsEmptyParts_AndMapsAccentsAndPunctuation()
        Using G As New GMapsX
            ' The period in "St." becomes a space, giving the double space before 5; "Ô" maps to
            ' "O", and the empty middle part adds no extra ", ".
            Assert.Equal("COTE ST  5, OAK", G.PrepFullAddr(New String() {"Côte St. 5", "", "Oak"}))
        End Using
    End Sub

    <Fact>
    Public Sub DecimalSeparators_FollowTheCultureTheControlWasCreatedIn()
        ' Each GMapsX is created inside the culture, so the expected separator is the one current
        ' at creation.
        InCulture("pt-PT", Sub()
                               Using G As New GMapsX
                                   Assert.Equal("38,74", G.Str2DSCulture("38.74"))
                                   Assert.Equal("-9.14", G.Str2DSDot("-9,14"))
                               End Using
                           End Sub)
        InCulture("en-US", Sub()
                               Using G As New GMapsX
                                   Assert.Equal("38.74", G.Str2DSCulture("38,74"))
                               End Using
                           End Sub)
    End Sub

    <Fact>
    Public Sub Coord2DMS_SignsAndShortText()
        InCulture("en-US", Sub()
                               Using G As New GMapsX
                                   ' Worked example: 0.141795 × 60 = 8.5077 gives 08', then 0.5077
                                   ' × 60 = 30.46''; False selects E/W and the minus sign selects
                                   ' W.
                                   Assert.Equal("09° 08' 30.46'' W", G.Coord2DMS("-9.141795", False))
                                   Assert.Equal("38° 44' 37.00'' S", G.Coord2DMS("-38.7436111", True))
                                   Assert.Equal("38° 44' 37.00'' N", G.Coord2DMS("38.7436111", True))
                                   Assert.Equal("139° 41' 30.12'' E", G.Coord2DMS("139.6917", False))
                                   ' The expected result for the bare input "5" is an empty
                                   ' string.
                                   Assert.Equal("", G.Coord2DMS("5", True))
                               End Using
                           End Sub)
    End Sub

    <Fact>
    Public Sub Application_Startup_WithoutIE_WritesNothing_AndShowsState3()
        Using Box As New ModalBox, G As New GMapsX
            ' Error_Color and StartupEvent are Shared, so their values can carry over from other
            ' tests.
            G.Application_Startup()
            Assert.Equal(3, GMapsX.Error_Color)
            Assert.True(GMapsX.StartupEvent)
            Assert.Null(Microsoft.Win32.Registry.GetValue(GMapsX.RegistryBase & GMapsX.RegistrySubKey, GMapsX.ProgName, Nothing))
            ' Assert.Single also requires that exactly one text was captured by Box.
            Assert.Contains("No usable setting", Assert.Single(Box.Texts))
        End Using
    End Sub
End Class
