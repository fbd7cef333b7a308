''' <summary>
''' The control on a host form, its map page run by the browser-engine stand-in, whose report of
''' each script call is read from standard output.
''' </summary>
Public Class MapTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own form, control and
    ''' output capture, and Dispose undoes them.
    ''' </summary>
    Private ReadOnly Host As New Form
    Private ReadOnly G As New GMapsX
    Private ReadOnly Out As New IO.StringWriter
    ''' <summary>
    ''' Taken at field initialisation, before the constructor redirects the console, so Dispose can
    ''' put the real output back.
    ''' </summary>
    Private ReadOnly SavedOut As IO.TextWriter = Console.Out

    Public Sub New()
        Host.Controls.Add(G)
        Host.Show()
        Console.SetOut(Out)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Console.SetOut(SavedOut)
        Host.Dispose()
    End Sub

    ''' <summary>The script calls reported since the last look, one per line.</summary>
    Private Function Calls() As String
        ' Assigning to the function name sets the result before the buffer is cleared. Dropping
        ' the prefix and every CR lets expectations use vbLf alone, and the clear makes each look
        ' return only calls made since the previous one.
        Calls = Out.ToString.Replace("WebKit stand-in: ", "").Replace(vbCr, "")
        Out.GetStringBuilder.Clear()
    End Function

    Private Function Find(Of T As Control)(ByVal Name As String) As T
        ' Searches all nested children; a name that is not found makes the index throw.
        Return CType(G.Controls.Find(Name, True)(0), T)
    End Function

    Private Sub Click(ByVal Name As String)
        Find(Of Button)(Name).PerformClick()
    End Sub

    Private Sub Raise(ByVal Target As Control, ByVal Handler As String, ByVal e As EventArgs)
        ' Calls the protected On* method (OnKeyPress, OnMouseDown, OnMouseUp) through reflection,
        ' as those events cannot be raised from outside the control.
        GetType(Control).GetMethod(Handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {e})
    End Sub

    ''' <summary>
    ''' Loads MyPlace, Place2 and each waypoint (its name doubling as its address), loads the map
    ''' and then discards the Init and AddMarker calls, so a test sees only the calls its own steps
    ''' cause.
    ''' </summary>
    Private Sub LoadTwoPlacesAndMap(ByVal ParamArray WayPoints As String())
        G.LoadPlace(1, "Home", "PRACA DO COMERCIO, LISBOA")
        G.LoadPlace(2, "Work", "CAMPO PEQUENO")
        For Each W As String In WayPoints
            G.LoadPlace(0, W, W)
        Next
        G.LoadGMaps()
        Calls()
    End Sub

    <Fact>
    Public Sub LoadGMaps_TakesOverTheParent_InitsThenAddsTheHostsMarkers()
        Assert.False(G.Visible)
        G.LoadPlace(1, "Home", "PRACA DO COMERCIO, LISBOA")
        G.LoadPlace(2, "Work", "CAMPO PEQUENO")
        G.LoadPlace(0, "Stop", "TORRE DE BELEM")
        ' The second argument counts waypoints from 1: the adjust test's report for GetAdjust(0,
        ' 1, ...) gives IndexWP 0. So the Stop marker below carries the Castelo coordinates
        ' instead of Torre de Belém's.
        G.GetAdjust(0, 1, "38.7140", "-9.1336")
        G.LoadGMaps()
        Assert.True(G.Visible)
        Assert.False(Host.ControlBox)
        Assert.Equal(DockStyle.Fill, G.Dock)
        ' The Init centre is the same as in the Clear test, where only a Place2 is loaded, so it
        ' does not follow from these markers.
        Assert.Equal("Init(""38.7438882"",""-9.141795"")" & vbLf &
                     "AddMarker(1,""Home"",""38.7075840"",""-9.1364140"",""Praça do Comércio, 1100-148 Lisboa, Portugal"")" & vbLf &
                     "AddMarker(2,""Work"",""38.7424860"",""-9.1453440"",""Campo Pequeno, 1000-082 Lisboa, Portugal"")" & vbLf &
                     "AddMarker(0,""Stop"",""38.7139092"",""-9.1334762"",""Castelo de São Jorge, R. de Santa Cruz do Castelo, 1100-129 Lisboa, Portugal"")" & vbLf, Calls())
    End Sub

    <Fact>
    Public Sub SetCenter_TakesTheGeocodedCentre_AndKeepsItOnAnError()
        G.SetCenter("TOKYO TOWER")
        Using Box As New ModalBox
            ' These two failing calls open four boxes between them, and Init still uses the Tokyo
            ' Tower centre from the first call.
            G.SetCenter("NOWHERE AT ALL")
            G.SetCenter(, "35.0")
            Assert.Equal(4, Box.Texts.Count)
        End Using
        G.LoadGMaps()
        Assert.StartsWith("Init(""35.6585805"",""139.7454329"")" & vbLf, Calls())
    End Sub

    <Fact>
    Public Sub GetAdjust_StoresTheMovedPoint_AndReportsAdjusted_ButNotOnAFailedLookup()
        Dim Reported As String = ""
        AddHandler G.GeoResults, Sub(Adjusted, Type, IndexWP, Address, Lat, Lng, Accuracy) Reported = String.Join("|", Adjusted, Type, IndexWP, Address, Lat, Lng, Accuracy)
        LoadTwoPlacesAndMap("TORRE DE BELEM")
        ' An adjust of Place2 (second argument 0) reports Adjusted True with IndexWP -1 and shows
        ' the new address in LxRetA.
        G.GetAdjust(2, 0, "-33.857", "151.215")
        Assert.Equal("True|2|-1|Sydney Opera House, Bennelong Point, Sydney NSW 2000, Australia|-33.8567844|151.2152967|ROOFTOP", Reported)
        Assert.Equal("Sydney Opera House, Bennelong Point, Sydney NSW 2000, Australia", Find(Of Label)("LxRetA").Text)
        G.GetAdjust(0, 1, "38.7140", "-9.1336")
        Assert.Equal("True|0|0|Castelo de São Jorge, R. de Santa Cruz do Castelo, 1100-129 Lisboa, Portugal|38.7139092|-9.1334762|ROOFTOP", Reported)
        Using Box As New ModalBox
            ' The lookup for 0.0,0.0 fails behind a box and raises no event, so Reported still
            ' holds the waypoint adjust.
            G.GetAdjust(2, 0, "0.0", "0.0")
        End Using
        Assert.StartsWith("True|0|0|", Reported)
        G.LoadGMaps()
        ' The moved Place2 survives a reload of the map: its marker carries the Sydney
        ' coordinates.
        Assert.Contains("AddMarker(2,""Work"",""-33.8567844"",""151.2152967""", Calls())
    End Sub

    <Fact>
    Public Sub DefineButton_StoresThePlace_AddsItsMarker_AndLocksTheBoxes()
        G.LoadGMaps()
        Calls()
        Click("bOptions")
        Assert.Equal("Close Details", Find(Of Button)("bOptions").Text)
        Find(Of TextBox)("LxName").Text = "Tower"
        Find(Of TextBox)("LxAddr").Text = "Torre de Belém"
        ' The typed address is looked up with its accent, and as the map is already loaded only
        ' AddMarker follows, with no new Init.
        Click("BxPlace2")
        Assert.Equal("AddMarker(2,""Tower"",""38.6915997"",""-9.2159689"",""Torre de Belém, Av. Brasília, 1400-038 Lisboa, Portugal"")" & vbLf, Calls())
        Assert.Equal("OK", Find(Of Label)("LxStat").Text)
        ' After a place is defined, the address box and the define buttons stay locked until
        ' BxClear.
        Assert.False(Find(Of TextBox)("LxAddr").Enabled)
        Assert.False(Find(Of Button)("BxMyPlace").Enabled)
        Click("BxClear")
        Assert.True(Find(Of TextBox)("LxAddr").Enabled)
        Assert.Equal("", Find(Of TextBox)("LxAddr").Text)
    End Sub

    <Fact>
    Public Sub DeleteButtons_RemoveTheLastWayPoint_ThenAll_AlsoAfterAMessageBox()
        LoadTwoPlacesAndMap("TORRE DE BELEM", "AEROPORTO", "CABO DA ROCA")
        Click("bOptions")
        Using Box As New ModalBox
            ' With the address box empty, BxMyPlace opens exactly one box asking for address
            ' elements.
            Click("BxMyPlace")
            Assert.Contains("Type any Address element(s)", Assert.Single(Box.Texts))
        End Using
        Click("BxDelWP")
        Assert.Equal("RemoveMarker()" & vbLf & "AdjustVP()" & vbLf, Calls())
        ' Three waypoints were loaded, so removing the last leaves 2; BxDelWPA then drops the rest
        ' and disables BxDelWP.
        Assert.Equal("2", Find(Of Label)("WPC").Text)
        Click("BxDelWPA")
        Assert.Equal("ClearMarkers()" & vbLf & "AdjustVP()" & vbLf, Calls())
        Assert.Equal("0", Find(Of Label)("WPC").Text)
        Assert.False(Find(Of Button)("BxDelWP").Enabled)
    End Sub

    <Fact>
    Public Sub Route_EachWay_AndAgainOnAChangedOption()
        LoadTwoPlacesAndMap()
        Click("BxMy2X")
        ' The first argument is False for MyPlace to Place2 and True the other way round. Checking
        ' cbTL resends the route at once, with the seventh argument now True.
        Assert.Equal("calcRoute(False,""DRIVING"",True,False,True,False,False,False)" & vbLf, Calls())
        ' Asking for a route closes the details panel, so the button offers to open it again.
        Assert.Equal("Open Options", Find(Of Button)("bOptions").Text)
        Click("BxX2My")
        Assert.Equal("calcRoute(True,""DRIVING"",True,False,True,False,False,False)" & vbLf, Calls())
        Find(Of CheckBox)("cbTL").Checked = True
        Assert.Equal("calcRoute(True,""DRIVING"",True,False,True,False,True,False)" & vbLf, Calls())
        Click("BxGMaps")
        Assert.Equal("backGMaps()" & vbLf, Calls())
        Assert.False(Find(Of Button)("BxGMaps").Enabled)
    End Sub

    <Fact>
    Public Sub StreetView_WithTheSliders()
        LoadTwoPlacesAndMap()
        Find(Of TrackBar)("TB1").Value = 90
        Find(Of TrackBar)("TB2").Value = 10
        Click("BxStView")
        ' The two slider values go to initStView in order, and LH shows TB1's value with a degree
        ' sign.
        Assert.Equal("initStView(90,10)" & vbLf, Calls())
        Assert.Equal("90°", Find(Of Label)("LH").Text)
        Assert.False(Find(Of Button)("BxStView").Enabled)
    End Sub

    <Fact>
    Public Sub AdjustPlace2_ThenAdjustViewPort()
        LoadTwoPlacesAndMap()
        ' BxAdjustVP stays disabled until Place2 has been adjusted, and clicking it disables it
        ' again.
        Assert.False(Find(Of Button)("BxAdjustVP").Enabled)
        Click("BxAdjustP2")
        Assert.True(Find(Of Button)("BxAdjustVP").Enabled)
        Click("BxAdjustVP")
        Assert.Equal("AdjustP2()" & vbLf & "AdjustVP()" & vbLf, Calls())
        Assert.False(Find(Of Button)("BxAdjustVP").Enabled)
        Assert.True(Find(Of Button)("BxAdjustP2").Enabled)
    End Sub

    <Fact>
    Public Sub Close_GivesTheParentBackItsState()
        G.LoadGMaps()
        Click("bClose")
        Assert.False(G.Visible)
        ' Closing hides the control and gives the form back its control box and the Normal window
        ' state.
        Assert.True(Host.ControlBox)
        Assert.Equal(FormWindowState.Normal, Host.WindowState)
    End Sub

    <Fact>
    Public Sub Clear_LeavesTheControlAsBeforeAnyLoadPlace()
        LoadTwoPlacesAndMap("TORRE DE BELEM")
        Click("bOptions")
        Find(Of TextBox)("LxAddr").Text = "CABO DA ROCA"
        Click("BxWayPt")
        Calls()
        ' Clear drops both places and all waypoints. With only Place2 loaded afterwards, the route
        ' button stays off and the waypoint count reads 0, although two waypoints had been loaded
        ' before.
        G.Clear()
        G.LoadPlace(2, "Tower", "TORRE DE BELEM")
        G.LoadGMaps()
        Assert.Equal("Init(""38.7438882"",""-9.141795"")" & vbLf &
                     "AddMarker(2,""Tower"",""38.6915997"",""-9.2159689"",""Torre de Belém, Av. Brasília, 1400-038 Lisboa, Portugal"")" & vbLf, Calls())
        Assert.False(Find(Of Button)("BxMy2X").Enabled)
        Assert.Equal("0", Find(Of Label)("WPC").Text)
    End Sub

    <Fact>
    Public Sub ListOfPoints_TenRows_MyPlaceNotDefinedWhenOnlyPlace2Is()
        G.LoadPlace(2, "Tower", "TORRE DE BELEM")
        G.LoadGMaps()
        Using Box As New ModalBox
            Click("bListP")
            ' ModalBox writes each ListView row as "|"-joined cells, so only lines containing "|"
            ' are rows. The ten rows are MyPlace, Place2 and WayPoint 1 to 8.
            Dim Rows As String() = Assert.Single(Box.Texts).Split(CChar(vbLf)).Where(Function(R) R.Contains("|")).ToArray()
            Assert.Equal(10, Rows.Length)
            Assert.Equal("MyPlace|<not defined>|||", Rows(0))
            Assert.Equal("Place2|Tower|38.6915997|-9.2159689|Torre de Belém, Av. Brasília, 1400-038 Lisboa, Portugal", Rows(1))
            Assert.Equal("WayPoint 8||||", Rows(9))
        End Using
    End Sub

    <Fact>
    Public Sub EnterInADetailsBox_MovesToTheNextBox()
        G.LoadGMaps()
        Click("bOptions")
        ' ChrW(Keys.Enter) is the carriage-return character that a KeyPress delivers for Enter.
        Dim Enter As New KeyPressEventArgs(ChrW(Keys.Enter)), Letter As New KeyPressEventArgs("a"c)
        Find(Of TextBox)("LxName").Focus()
        Raise(Find(Of TextBox)("LxName"), "OnKeyPress", Enter)
        ' Enter is consumed and moves focus to the next box, while a letter passes through and
        ' focus stays put.
        Assert.True(Enter.Handled)
        Assert.Same(Find(Of TextBox)("LxAddr"), G.ActiveControl)
        Raise(Find(Of TextBox)("LxAddr"), "OnKeyPress", Letter)
        Assert.False(Letter.Handled)
        Assert.Same(Find(Of TextBox)("LxAddr"), G.ActiveControl)
    End Sub

    <Fact>
    Public Sub ShowDMS_WhileTheButtonIsHeld()
        G.LoadGMaps()
        Click("bOptions")
        Find(Of TextBox)("LxLat").Text = "-9.141795"
        Find(Of TextBox)("LxLng").Text = "abc"
        ' While the button is held, -9.141795 shows as 9° and 0.141795 × 60 = 8.5077, so 8'; then
        ' 0.5077 × 60 ≈ 30.46'' and the minus sign gives S. Text that is not a number shows empty,
        ' and releasing the button restores both raw texts.
        Raise(Find(Of Button)("ShowDMS"), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal("09° 08' 30.46'' S", Find(Of TextBox)("LxLat").Text)
        Assert.Equal("", Find(Of TextBox)("LxLng").Text)
        Raise(Find(Of Button)("ShowDMS"), "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal("-9.141795", Find(Of TextBox)("LxLat").Text)
        Assert.Equal("abc", Find(Of TextBox)("LxLng").Text)
    End Sub
End Class
