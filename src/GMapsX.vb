' Hosts a Google Maps page in an embedded WebBrowser and keeps two named places plus up to eight
' waypoints, defined either by the host or by the user. The host calls LoadPlace, and optionally
' SetCenter, before LoadGMaps. LoadGMaps fills the parent form, loads GMaps1.html, calls its Init
' script and draws a marker for each counted point. Later button clicks and page callbacks update
' the same Places and WayPts arrays and their counts. Every lookup goes through GeoCodeRev, which
' queries the geocoding service synchronously and returns a six-slot string array whose first slot
' is a numeric status code. Application_Startup and Application_Shutdown add and remove this
' executable's browser emulation value in the current user's registry.
Imports System.Windows.Forms, System.ComponentModel, Microsoft.Win32

''' <summary>
''' COM visibility, together with ObjectForScripting being set in GMaps_Load, lets the page's script
''' call this control's public methods such as GetAdjust.
''' </summary>
<System.Runtime.InteropServices.ComVisible(True)>
Public Class GMapsX
    ''' <summary>
    ''' Row 0 holds the first place and row 1 the second; the columns are name, latitude, longitude
    ''' and formatted address, with coordinates kept in the culture's decimal format.
    ''' </summary>
    Private Places(1, 3) As String
    ''' <summary>
    ''' Bit mask of defined places: 1 is MyPlace, 2 is Place2 and 3 is both. LoadPlace ORs the Type
    ''' into it.
    ''' </summary>
    Private DefPlaces As Byte = 0
    ''' <summary>
    ''' Eight waypoint rows using the same four columns as Places. Only rows below WP_Count are
    ''' live.
    ''' </summary>
    Private WayPts(7, 3) As String
    Private WP_Count As Integer = 0
    ''' <summary>
    ''' Counts recorded while ParentFlag is 1; LoadGMaps copies them back into DefPlaces and
    ''' WP_Count.
    ''' </summary>
    Private PlacesFromParent As Byte = 0
    Private WP_FromParent As Byte = 0
    ''' <summary>
    ''' Stays 1 while only the host has called LoadPlace. The first Define button click sets it to 0
    ''' until Clear.
    ''' </summary>
    Private ParentFlag As Byte = 1
    Private VisiblePanel As Byte = 1 ' 1=DetailPanel / 2=RoutePanel / 3-SVPanel
    ''' <summary>
    ''' Last direction sent to calcRoute, so that an option change recalculates the same direction.
    ''' </summary>
    Private RouteBack As Boolean = False
    ''' <summary>
    ''' Stays True until GMaps_Load, so CheckedChanged events raised while the controls are being
    ''' initialised do not call the script.
    ''' </summary>
    Private Loading As Boolean = True
    ''' <summary>
    ''' Used by Str2DSCulture to turn the service's dot-separated coordinates into the local decimal
    ''' format.
    ''' </summary>
    Private Dec_Separator As Char = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
    ''' <summary>
    ''' Parent form state saved by LoadGMaps and put back by bClose.
    ''' </summary>
    Private Prev_WinState As FormWindowState
    Private Prev_CtrlBox As Boolean
    ''' <summary>
    ''' Map centre sent to Init, always dot-separated. SetCenter replaces it.
    ''' </summary>
    Private Center_Lat As String = "38.7438882"
    Private Center_Lng As String = "-9.141795"
    ''' <summary>
    ''' Decimal coordinate text saved while ShowDMS is held down.
    ''' </summary>
    Private Bk_Lat As String
    Private Bk_Lng As String

    '=============== Module Level Variables ======================
    Public Shared _Process_My_Events As Boolean = True
    ''' <summary>
    ''' 0 selects the installed browser major version. GetInfo checks any other value against 7 and
    ''' the installed version.
    ''' </summary>
    Public Shared _Default_Emul_Version As Byte = 0 ' means this version
    Public Shared _Verbose_Mode As Boolean = True
    '=============================================================
    '=============================================================
    ' ***** Automatically Set at Startup *****
    Public Shared IE_Version As String = ""
    Public Shared IE_MajorVersion As Byte = 0
    Public Shared Emulation As Byte = 0
    ''' <summary>
    ''' Outcome level read by Startup, Shutdown and ShowInfoBox. 3 blocks the registry write, and
    ''' values above 1 force the info box.
    ''' </summary>
    Public Shared Error_Color As Byte = 3
    '=============================================================
    '=============================================================
    Public Shared OS_64bit As Boolean
    Public Shared App_64bit As Boolean
    Public Shared RegistryBase As String
    Public Shared RegistrySubKey As String
    Public Shared ProgName As String
    Public Shared StartupEvent As Boolean
    '=============================================================

    Private _MyPlace As String = "MyPlace"
    Private _Place2 As String = "Place2"
    Public WriteOnly Property MyPlace() As String
        Set(ByVal value As String)
            _MyPlace = value
        End Set
    End Property
    Public WriteOnly Property Place2() As String
        Set(ByVal value As String)
            _Place2 = value
        End Set
    End Property


    Public WriteOnly Property Process_My_Events() As Boolean
        Set(ByVal value As Boolean)
            _Process_My_Events = value
        End Set
    End Property
    Public WriteOnly Property Default_Emul_Version() As Byte
        Set(ByVal value As Byte)
            _Default_Emul_Version = value
        End Set
    End Property
    Public WriteOnly Property Verbose_Mode() As Boolean
        Set(ByVal value As Boolean)
            _Verbose_Mode = value
        End Set
    End Property

    ''' <summary>
    ''' Address, Latitude, Longitude and Accuracy carry GeoCodeRev slots 3, 4, 5 and 2. IndexWP is
    ''' the zero-based waypoint index for Type 0, and -1 for places in LoadPlace.
    ''' </summary>
    Public Event GeoResults(ByVal Adjusted As Boolean, ByVal Type As Byte, ByVal IndexWP As Integer, ByVal Address As String, ByVal Latitude As String, ByVal Longitude As String, ByVal Accuracy As String)

    ''' <summary>
    ''' Resets only the stored data and counts; markers already on the map are not removed here.
    ''' </summary>
    Public Sub Clear()
        ' Setting ParentFlag back to 1 lets the next LoadPlace calls count as host-loaded again.
        DefPlaces = 0 : PlacesFromParent = 0 : WP_FromParent = 0 : ParentFlag = 1
        WP_Count = 0
        ReDim Places(1, 3)
        ReDim WayPts(7, 3)
    End Sub
    ''' <summary>
    ''' Either coordinate selects reverse lookup; otherwise the address is geocoded. The result
    ''' takes effect at the next LoadGMaps, because only Init reads the centre.
    ''' </summary>
    Public Sub SetCenter(Optional ByVal FullAddr As String = "", Optional ByVal Lat As String = "", Optional ByVal Lng As String = "")
        Dim RetArr(5) As String
        RetArr(0) = "0"
        If Lat & Lng > "" Then
            If Lat = "" Then
                RetArr(0) = "5" : ValErr("Missing Latitude")
            ElseIf Lng = "" Then
                RetArr(0) = "6" : ValErr("Missing Longitude")
            Else
                RetArr = GeoCodeRev(True, , Lat, Lng)
            End If
        Else
            If FullAddr = "" Then
                RetArr(0) = "7" : ValErr("Missing Address element(s)")
            Else
                RetArr = GeoCodeRev(False, FullAddr)
            End If
        End If
        If RetArr(0) = "0" Then
            ' Stored with dots because Init passes these strings straight to the script.
            Center_Lat = Str2DSDot(RetArr(4))
            Center_Lng = Str2DSDot(RetArr(5))
        Else : MsgBox("Last error message was sent by SetCenter Method", MsgBoxStyle.Information, "INFO")
        End If
    End Sub
    ''' <summary>
    ''' Returns the six-slot GeoCodeRev array, with slot 0 set to one of the status codes handled in
    ''' DefinePlace. "0" means the point was stored and GeoResults was raised.
    ''' </summary>
    Public Function LoadPlace(ByVal Type As Byte, ByVal Optional Name As String = "", ByVal Optional FullAddr As String = "", ByVal Optional Lat As String = "", ByVal Optional Lng As String = "") As Array
        Dim GeoInfo(5) As String
        GeoInfo(0) = "0"
        If Type > 2 Then : GeoInfo(0) = "1" : ValErr("Illegal Type '" & Type.ToString & "'. Legal values are:" & vbCr & "0 - WayPoint" & vbCr & "1 - " & _MyPlace & vbCr & "2 - " & _Place2)
        Else
            If Type = 0 Then
                ' Waypoints need both places, so DefPlaces must be 3; the eighth waypoint fills
                ' the last WayPts row.
                If DefPlaces < 3 Then : GeoInfo(0) = "4" : ValErr(_MyPlace & " and " & _Place2 & " must be defined") : Return GeoInfo
                ElseIf WP_Count = 8 Then : GeoInfo(0) = "8" : ValErr("Cannot define more than 8 WayPoints") : Return GeoInfo
                End If
            End If
            ' An empty name passes this check, because VerifyName only compares non-empty names.
            Dim Stat As String = VerifyName(Name)
            If Stat = "" Then
                If Lat & Lng > "" Then
                    GeoInfo = GeoCodeRev(True, , Lat, Lng)
                Else
                    GeoInfo = GeoCodeRev(False, FullAddr)
                End If
                If GeoInfo(0) = "0" Then
                    ' Duplicates are found by exact text match on the returned coordinates, so the
                    ' same spot reached by address or by coordinates is rejected.
                    Stat = VerifyLL(GeoInfo(4), GeoInfo(5))
                    If Stat = "" Then
                        If Type = 0 Then
                            WayPts(WP_Count, 0) = Name : WayPts(WP_Count, 1) = GeoInfo(4) : WayPts(WP_Count, 2) = GeoInfo(5) : WayPts(WP_Count, 3) = GeoInfo(3)
                            WP_Count += 1
                            ' Once a button click has cleared ParentFlag, WP_FromParent stops
                            ' following the count.
                            If ParentFlag = 1 Then WP_FromParent = WP_Count
                        Else
                            ' Type 1 fills row 0 and Type 2 fills row 1; redefining a place
                            ' overwrites its row.
                            Places(Type - 1, 0) = Name : Places(Type - 1, 1) = GeoInfo(4) : Places(Type - 1, 2) = GeoInfo(5) : Places(Type - 1, 3) = GeoInfo(3)
                            DefPlaces = DefPlaces Or Type
                            ' Once ParentFlag is 0 this adds nothing. Only places the host loaded
                            ' before any button click since the last Clear are recorded, and
                            ' LoadGMaps restores the counts from these values.
                            PlacesFromParent = PlacesFromParent Or (Type * ParentFlag)
                        End If
                        RaiseEvent GeoResults(False, Type, If(Type = 0, WP_Count - 1, -1), GeoInfo(3), GeoInfo(4), GeoInfo(5), GeoInfo(2)) 'Raise Event
                    Else : GeoInfo(0) = "3" : ValErr("Coordinates " & GeoInfo(4) & " / " & GeoInfo(5) & " already exist as " & Stat)
                    End If
                End If
            Else : GeoInfo(0) = "2" : ValErr("Name '" & Name & "' already exist as " & Stat)
            End If
        End If
        Return GeoInfo
    End Function
    Public Sub LoadGMaps()
        ' Set Initial Value and adjust CheckBox title to Name provided
        pGM.Top = -1
        pRT.Top = -1
        pSV.Top = -1
        BxAdjustP2.Text = "Adjust " & _Place2
        BxMy2X.Text = "Route " & _MyPlace & " -> " & _Place2
        BxX2My.Text = "Route " & _Place2 & " -> " & _MyPlace
        BxStView.Text = _Place2 & " StreetView"
        BxMyPlace.Text = "Define " & _MyPlace
        BxPlace2.Text = "Define " & _Place2

        ' Points added by button clicks stay in the arrays but fall outside these counts, so only
        ' host-loaded points are drawn and checked for duplicates.
        DefPlaces = PlacesFromParent
        WP_Count = WP_FromParent

        ' Saved before the parent is maximized and its control box hidden, so bClose can undo
        ' both.
        Prev_CtrlBox = ParentForm.ControlBox
        Prev_WinState = ParentForm.WindowState
        ParentForm.ControlBox = False : ParentForm.WindowState = FormWindowState.Maximized
        Dock = DockStyle.Fill
        BringToFront()
        Visible = True
        WBrowser.Navigate(Application.StartupPath & "\GMaps1.html")
        ' The returned readiness is not checked; after 5 seconds the script call is made
        ' regardless.
        IsWBReady(WBrowser) ' This function is here only to ensure the WebBrowser is ready and Document with elements are Loaded before we try to DoInvoke the script..
        Dim oArray As Object = New Object() {Center_Lat, Center_Lng}
        WBrowser.Document.InvokeScript("Init", oArray)
        ' For DefPlaces 1 this visits row 0 only; for 2 it also visits row 0, whose empty fields
        ' make AddMarker return without calling the script; for 3 it visits both rows. Row i is
        ' sent as marker type i + 1.
        For i As Integer = 0 To If(DefPlaces = 3, 1, DefPlaces - 1)
            AddMarker(i + 1, Places(i, 0), Places(i, 1), Places(i, 2), Places(i, 3))
        Next
        For i As Integer = 0 To WP_Count - 1
            AddMarker(0, WayPts(i, 0), WayPts(i, 1), WayPts(i, 2), WayPts(i, 3))
        Next
        SetVisPanel(1)
    End Sub
    ''' <summary>
    ''' Joins the non-empty parts with ", " after GeoStr normalisation, so {"Rua x", "", "lisboa"}
    ''' gives "RUA X, LISBOA". An array of empty strings gives "".
    ''' </summary>
    Public Function PrepFullAddr(ByVal Addrs As Array) As String
        Dim FullAddr As String = ""
        For i As Integer = 0 To Addrs.Length - 1
            If Addrs(i) > "" Then FullAddr &= If(FullAddr > "", ", ", "") & GeoStr(Addrs(i))
        Next
        Return FullAddr
    End Function

    Public Function GeoCoding(ByVal FullAddr As String) As Array
        Return GeoCodeRev(False, FullAddr)
    End Function
    Public Function GeoReverse(ByVal Optional Latitude As String = "", ByVal Optional Longitude As String = "") As Array
        Return GeoCodeRev(True, , Latitude, Longitude)
    End Function

    Public Function Str2DSDot(ByVal Str As String) As String
        ' The service URL and the map script take dot decimals, so "38,74" becomes "38.74".
        Return Replace(Str, ",", ".")
    End Function
    Public Function Str2DSCulture(ByVal Str As String) As String
        ' XOR 2 swaps ASCII "." (46) and "," (44). With a "," separator, "38.74" becomes "38,74";
        ' with a "." separator, commas become dots.
        Return Replace(Str, Chr(Asc(Dec_Separator) Xor 2), Dec_Separator)
    End Function

    ''' <summary>
    ''' Negative values take the S or W suffix and are converted as their absolute value.
    ''' </summary>
    Public Function Coord2DMS(ByVal Coord As String, ByVal vLat As Boolean) As String
        Dim Decl As Double, Deg As Integer, Min As Integer, Sec As Single
        Dim d As Double
        Dim Ref As String = ""
        ' Text of one character or less, or text that is not a number, yields an empty string.
        If Len(Coord) > 1 AndAlso IsNumeric(Coord) Then
            Decl = CDbl(Coord)
            If Decl < 0 Then
                Decl = Math.Abs(Decl)
                Ref = If(vLat, "S", "W")
            Else
                Ref = If(vLat, "N", "E")
            End If
            ' Convert to DMS
            Deg = Int(Decl)
            d = Decl - Deg
            d = d * 60
            Min = Int(d)
            d = d - Min
            Sec = CSng(d * 60)
            Coord2DMS = Format(Deg, "00") & "° " & Microsoft.VisualBasic.Right("0" & Min.ToString, 2) & "' " & Format(Sec, "00.00") & "'' " & Ref
        Else
            Coord2DMS = ""
        End If
    End Function
    ''' <summary>
    ''' Stores new coordinates for a place or waypoint moved on the map and reports them with
    ''' Adjusted = True; a failed lookup keeps the stored point. CntWP is 1-based, and the
    ''' zero-based index is what the event carries.
    ''' </summary>
    Public Sub GetAdjust(ByVal Type As Integer, ByVal CntWP As Integer, ByVal NewLat As String, ByVal NewLng As String)
        ' The 1-based CntWP only matters for waypoints; for places Indx is simply passed through
        ' to the event.
        Dim Indx As Integer = CntWP - 1
        Dim GeoInfo(5) As String
        GeoInfo = GeoCodeRev(True, , NewLat, NewLng)
        ' The returned address, or empty text on failure, is shown at once, before the stored
        ' point is changed.
        LxRetA.Text = GeoInfo(3) : Refresh()
        If GeoInfo(0) <> "0" Then Return
        If Type = 0 Then
            WayPts(Indx, 1) = GeoInfo(4) : WayPts(Indx, 2) = GeoInfo(5) : WayPts(Indx, 3) = GeoInfo(3)
        Else
            Places(Type - 1, 1) = GeoInfo(4) : Places(Type - 1, 2) = GeoInfo(5) : Places(Type - 1, 3) = GeoInfo(3)
        End If
        RaiseEvent GeoResults(True, Type, Indx, GeoInfo(3), GeoInfo(4), GeoInfo(5), GeoInfo(2)) 'Raise Event
    End Sub
    ''' <summary>
    ''' GetInfo must run here first, because Shutdown relies on the RegistrySubKey and ProgName it
    ''' sets.
    ''' </summary>
    Public Sub Application_Startup()
        If _Process_My_Events Then
            StartupEvent = True
            GetInfo()
            'Set new Emulation level
            If Error_Color < 3 Then Registry.SetValue(RegistryBase & RegistrySubKey, ProgName, Emulation * 1000, RegistryValueKind.DWord)
            ShowInfoBox()
        End If
    End Sub
    Public Sub Application_Shutdown()
        If _Process_My_Events Then
            StartupEvent = False
            'Reset original emulation setting
            If Error_Color < 3 Then
                ' Opens the key under the current user that Startup wrote to, and deletes only
                ' this program's value.
                Dim Reset As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistrySubKey, True)
                Reset.DeleteValue(ProgName)
                Reset.Close()
            End If
            ShowInfoBox()
        End If
    End Sub

    Private Sub GetInfo()
        Dim Path As String
        OS_64bit = System.Environment.Is64BitOperatingSystem
        App_64bit = System.Environment.Is64BitProcess
        Path = Environment.GetFolderPath(Environment.SpecialFolder.System) & "\ieframe.dll"
        ' **** Get IE Version from ieframe.dll FileVersion
        If System.IO.File.Exists(Path) Then
            Dim fv As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(Path)
            IE_Version = fv.ProductVersion
            IE_MajorVersion = fv.FileMajorPart
            ' Stays 3 when the DLL is missing, which leaves IE_MajorVersion at 0 and blocks any
            ' registry change.
            Error_Color = 0
        End If

        RegistryBase = Registry.CurrentUser.Name & "\"
        RegistrySubKey = "SOFTWARE\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"
        ' The value name must match the running executable's file name, which gets ".vshost" when
        ' started under the debugger.
        ProgName = My.Application.Info.AssemblyName & If(Debugger.IsAttached, ".vshost", "") & ".exe"


        ' An installed major version of 9 or lower is flagged as level 2 even when it is used as
        ' is.
        If IE_MajorVersion > 0 AndAlso IE_MajorVersion <= 9 Then
            Error_Color = 2
        End If

        If _Default_Emul_Version = 0 OrElse _Default_Emul_Version = IE_MajorVersion Then
            Emulation = IE_MajorVersion
        Else
            ' The requested version must lie between 7 and the installed major. For example,
            ' installed 11 with requested 8 gives Emulation 8 and level 2, while requested 12
            ' gives level 3 and nothing is written.
            If _Default_Emul_Version > IE_MajorVersion OrElse _Default_Emul_Version < 7 Then
                Error_Color = 3
            Else
                Emulation = _Default_Emul_Version
                Error_Color = If(_Default_Emul_Version < 10, 2, 1)
            End If
        End If
    End Sub
    Private Sub ShowInfoBox()
        ' Shown when verbose mode is on, or for levels 2 and 3 even when it is off.
        If _Verbose_Mode OrElse Error_Color > 1 Then
            Dim vInfoBox As New _InfoBox
            vInfoBox.ShowDialog()
            vInfoBox.Dispose()
        End If
    End Sub

    Private Sub BxAdjustP2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BxAdjustP2.Click
        WBrowser.Document.InvokeScript("AdjustP2")
        ' Leaves only BxAdjustVP enabled until it is clicked; its handler then calls EnableBx to
        ' rebuild all button states.
        BxAdjustVP.Enabled = True : BxAdjustP2.Enabled = False
    End Sub
    Private Sub BxAdjustVP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BxAdjustVP.Click
        WBrowser.Document.InvokeScript("AdjustVP")
        EnableBx()
    End Sub
    Private Sub BxGMaps_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BxGMaps.Click
        WBrowser.Document.InvokeScript("backGMaps")
        SetVisPanel(1)
    End Sub

    Private Sub BxMy2X_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BxMy2X.Click
        CalcRoute(False)
    End Sub
    Private Sub BxX2My_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BxX2My.Click
        CalcRoute(True)
    End Sub
    Private Sub CalcRoute(ByVal Back As Boolean)
        RouteBack = Back
        ' The element order must match calcRoute's parameters: direction flag, travel mode, then
        ' the six option check boxes.
        Dim oArray As Object = New Object() {RouteBack, If(rbDriv.Checked, "DRIVING", If(rbBike.Checked, "BICYCLING", "WALKING")), cbOP.Checked, cbSO.Checked, cbRA.Checked, cbHW.Checked, cbTL.Checked, cbFE.Checked}
        WBrowser.Document.InvokeScript("calcRoute", oArray)
        ' Switches to the route panel, which also makes BxGMaps the way back.
        SetVisPanel(2)
    End Sub
    Private Sub SetVisPanel(ByVal Panel As Byte)
        VisiblePanel = Panel
        OptionsTxt()
        EnableBx()
    End Sub

    Private Sub BxStView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BxStView.Click
        Dim oArray As Object = New Object() {TB1.Value, TB2.Value}
        WBrowser.Document.InvokeScript("initStView", oArray)
        SetVisPanel(3)
    End Sub

    ''' <summary>
    ''' Always builds ten rows: both places, marked "&lt;not defined&gt;" when missing, then eight
    ''' waypoint rows that stay empty beyond WP_Count.
    ''' </summary>
    Private Sub bListP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bListP.Click
        Dim vList As New _List
        Dim Row(4) As String
        Row(0) = _MyPlace
        If (DefPlaces And 1) > 0 Then
            Row(1) = Places(0, 0)
            Row(2) = Places(0, 1)
            Row(3) = Places(0, 2)
            Row(4) = Places(0, 3)
        Else : Row(1) = "<not defined>"
        End If
        vList.LoadPlace(Row)
        Array.Clear(Row, 0, 5)
        Row(0) = _Place2
        ' DefPlaces never exceeds 3, so "> 1" is the same as bit 2 being set.
        If DefPlaces > 1 Then
            Row(1) = Places(1, 0)
            Row(2) = Places(1, 1)
            Row(3) = Places(1, 2)
            Row(4) = Places(1, 3)
        Else : Row(1) = "<not defined>"
        End If
        vList.LoadPlace(Row)
        Array.Clear(Row, 0, 5)
        For i As Integer = 0 To 7
            Array.Clear(Row, 0, 5)
            Row(0) = "WayPoint " + (i + 1).ToString
            If i < WP_Count Then
                Row(1) = WayPts(i, 0)
                Row(2) = WayPts(i, 1)
                Row(3) = WayPts(i, 2)
                Row(4) = WayPts(i, 3)
            End If
            vList.LoadPlace(Row)
        Next
        vList.ShowDialog()
        vList.Dispose()
    End Sub

    Private Sub bOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bOptions.Click
        OptionsTxt(True)
    End Sub
    Private Sub bClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bClose.Click
        ' Only hides the control; stored points and markers remain for the next LoadGMaps.
        Visible = False : ParentForm.ControlBox = Prev_CtrlBox : ParentForm.WindowState = Prev_WinState
    End Sub

    Private Sub Lx_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles LxName.KeyPress, LxAddr.KeyPress, LxCode.KeyPress, LxCity.KeyPress, LxRegi.KeyPress, LxCtry.KeyPress, LxLat.KeyPress, LxLng.KeyPress
        ' Enter moves on to the next box in tab order, without the beep.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    Private Sub BxMyPlace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BxMyPlace.Click
        ' Clearing ParentFlag stops host-load tracking until Clear, so everything defined from
        ' here on is left out of the counts LoadGMaps restores.
        ParentFlag = 0 : DefinePlace(1)
    End Sub
    Private Sub BxPlace2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BxPlace2.Click
        ParentFlag = 0 : DefinePlace(2)
    End Sub
    Private Sub BxWayPt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BxWayPt.Click
        ParentFlag = 0 : DefinePlace(0)
    End Sub

    Private Sub BxDelWP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BxDelWP.Click
        WBrowser.Document.InvokeScript("RemoveMarker")
        ' The WayPts row is not erased; the next waypoint overwrites it because LoadPlace writes
        ' at index WP_Count.
        WP_Count -= 1 : WBrowser.Document.InvokeScript("AdjustVP")
        EnableBx()
    End Sub
    Private Sub BxDelWPA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BxDelWPA.Click
        WBrowser.Document.InvokeScript("ClearMarkers")
        WP_Count = 0
        WBrowser.Document.InvokeScript("AdjustVP")
        EnableBx()
    End Sub
    Private Sub BxClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BxClear.Click
        Clear_Lx(True)
    End Sub

    Private Sub ShowDMS_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ShowDMS.MouseDown
        ' Press-and-hold shows degrees, minutes and seconds; MouseUp puts the saved decimal text
        ' back.
        Bk_Lat = LxLat.Text : Bk_Lng = LxLng.Text
        LxLat.Text = Coord2DMS(Bk_Lat, True) : LxLng.Text = Coord2DMS(Bk_Lng, False)
    End Sub
    Private Sub ShowDMS_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ShowDMS.MouseUp
        LxLat.Text = Bk_Lat : LxLng.Text = Bk_Lng
    End Sub
    Private Sub RX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDriv.CheckedChanged, rbBike.CheckedChanged, rbWalk.CheckedChanged, cbRA.CheckedChanged, cbOP.CheckedChanged, cbTL.CheckedChanged, cbHW.CheckedChanged, cbFE.CheckedChanged, cbSO.CheckedChanged
        ' Any option change recalculates the route and switches to the route panel.
        If Loading Then Return
        CalcRoute(RouteBack)
    End Sub
    Private Sub TB_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TB1.MouseUp, TB2.MouseUp
        ' Releasing either slider calls initStView again with both current slider values.
        BxStView_Click(Nothing, Nothing)
    End Sub

    Private Sub TB1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB1.ValueChanged
        LH.Text = TB1.Value.ToString & "°"
    End Sub
    Private Sub TB2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB2.ValueChanged
        LP.Text = TB2.Value.ToString & "°"
    End Sub

    ''' <summary>
    ''' Slot 0 is the status code: "0" for success, "5"/"6"/"7" for missing input, "9"/"10" for no
    ''' results, "11" when no status was read, and "12" for other failures. Slots 4 and 5 use the
    ''' culture's decimal separator.
    ''' </summary>
    Private Function GeoCodeRev(ByVal Reverse As Boolean, ByVal Optional Addr As String = "", ByVal Optional Lat As String = "", ByVal Optional Lng As String = "") As Array
        'Connect to Google Maps Geocoding Services and return RETSTAT, Status, Location_Type, Formatted_Address, Latitude, Longitude
        Dim XmlDoc As Object, RequestUrl As String
        Dim RetArr(5) As String
        RetArr(0) = "0"
        If Reverse Then
            If Lat = "" Then : RetArr(0) = "5" : ValErr("Type Latitude (Decimal Degrees)")
            ElseIf Lng = "" Then : RetArr(0) = "6" : ValErr("Type Longitude (Decimal Degrees)")
            End If
        Else
            If Addr = "" Then : RetArr(0) = "7" : ValErr("Type any Address element(s)")
            End If
        End If
        If RetArr(0) = "0" Then
            Try
                ' Microsoft.XMLDOM is late-bound; with Async False, Load blocks until the response
                ' arrives or fails.
                XmlDoc = CreateObject("Microsoft.XMLDOM")
                RequestUrl = "http://maps.googleapis.com/maps/api/geocode/xml?" & If(Reverse, "latlng=" & Str2DSDot(Lat) & "," & Str2DSDot(Lng), "address=" & Addr) & "&sensor=false"
                With XmlDoc
                    .Async = False : .resolveExternals = False : .Load(RequestUrl)
                    RetArr(1) = .selectSingleNode("GeocodeResponse/status").Text
                    ' A missing node makes selectSingleNode return Nothing, so the .Text access
                    ' throws and the Catch block sets the code.
                    RetArr(2) = .selectSingleNode("//location_type").Text
                    RetArr(3) = .selectSingleNode("//formatted_address").Text
                    RetArr(4) = Str2DSCulture(.selectSingleNode("//location/lat").Text)
                    RetArr(5) = Str2DSCulture(.selectSingleNode("//location/lng").Text)
                End With
                XmlDoc = Nothing
            Catch ex As Exception
                ' No status read usually means the request never returned a document.
                If RetArr(1) Is Nothing Then RetArr(0) = "11" : GeoErr("Verify Internet connection...", "Nothing")
                ' Only reverse lookups give "9" and address lookups give "10", which DefinePlace
                ' uses to focus the coordinate or the address box.
                If RetArr(1) = "ZERO_RESULTS" Then RetArr(0) = If(Reverse, "9", "10") : GeoErr("Incorrect Data." & vbCr & If(Reverse, "Verify Latitude/Longitude", "Verify Address/City/Country/etc") & "...", RetArr(1))
                ' Covers any status other than ZERO_RESULTS, including "OK" with a node missing.
                If RetArr(1) <> "ZERO_RESULTS" AndAlso RetArr(1) IsNot Nothing Then RetArr(0) = "12" : GeoErr("Message: " & ex.Message, RetArr(1))
            End Try
        End If
        Return RetArr
    End Function

    Private Sub GMaps_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WBrowser.ObjectForScripting = Me
        Visible = False
        Loading = False
    End Sub

    Private Sub DefinePlace(ByVal Type As Byte)
        ' Any text in the latitude or longitude box makes LoadPlace do a reverse lookup and ignore
        ' this address.
        Dim FullAddr As String = PrepFullAddr(New String() {LxAddr.Text, LxCode.Text, LxCity.Text, LxRegi.Text, LxCtry.Text})
        Dim RetArr(5) As String
        RetArr = LoadPlace(Type, LxName.Text, FullAddr, LxLat.Text, LxLng.Text)
        Select Case RetArr(0)
            Case "0"
                ' The boxes show the service's answer; these coordinates then go to the map with
                ' dots.
                LxStat.Text = RetArr(1) : LxAccu.Text = RetArr(2) : LxRetA.Text = RetArr(3) : LxLat.Text = RetArr(4) : LxLng.Text = RetArr(5)
                AddMarker(Type, LxName.Text, Str2DSDot(LxLat.Text), Str2DSDot(LxLng.Text), LxRetA.Text)
                ' Keeps the result visible but disables the input boxes, which disables the Define
                ' buttons until BxClear.
                Clear_Lx(False)
                EnableBx()
            Case "1" ' DefinePlace - Invalid Type - Programming Error
            Case "2" : LxName.Focus() ' DefinePlace - Name ALREADY Exists
            Case "3" ' DefinePlace - Lat/Lng ALREADY Exists as Place
            Case "4" ' DefinePlace - MyPlace & Place2 Must Be Defined before adding 'WayPoints
            Case "5" : LxLat.Focus() ' DefinePlace - Missing Latitude
            Case "6" : LxLng.Focus() ' DefinePlace - MIssing Longitude
            Case "7" : LxAddr.Focus() ' DefinePlace - Missing Address element(s)
            Case "8" ' DefinePlace - Maximum 8 WayPoints exceeded
            Case "9" : LxLat.Focus() ' LoadPlace - GeoCoding() - incorrect Lat/Lng Data
            Case "10" : LxAddr.Focus() ' LoadPlace - GeoCoding() - wrong data was entered in Address/etc fields
            Case "11" ' LoadPlace - GeoCoding() - possible lack of internet connection
            Case "12" ' LoadPlace - GeoCoding() - other exceptions
        End Select
    End Sub

    Private Function AddMarker(ByVal Type As Integer, ByVal xName As String, ByVal xLat As String, ByVal xLng As String, ByVal xRet As String) As Boolean
        AddMarker = False
        ' Returns False without calling the script when a coordinate is missing or the page is not
        ' loaded.
        If xLat Is Nothing Or xLng Is Nothing Then Return False
        If xLat = "" Or xLng = "" Then Return False
        If WBrowser.Document Is Nothing Then Return False
        WBrowser.Document.InvokeScript("AddMarker", New Object() {Type, xName, Str2DSDot(xLat), Str2DSDot(xLng), PrepTextToMap(xRet)})
        Return True
    End Function
    Private Function GeoStr(ByVal Str1 As String) As String
        Dim pos As Integer
        ' accented chars: ÀÁÂÃÄÅÇÈÉÊËÌÍÎÏÐÑÒÓÔÕÖØÙÚÛÜÝ
        '                 ĀĂĄĆĈĊČĎĐĒĔĖĘĚĜĞĠĢĤĨĪĬĮİĴĶĹĻļĽľĿŀł
        '                 ŃŅŇŌŎŐŔŖŘŚŜŞŠŢŤŨŪŬŮŰŲŴŶŸŹŻŽ
        '                 ƊƑ ƓƘƝƤƬƮƯƳƵǍǏǑǓǕǗǙǛ
        '                 ǞǠǤǦǨǪǬǴǸǺȀ ȂȄȆȈȊȌȎȐȒȔȖȘȚȞȤȦȨȪȮȰȲȺȻȽȾ
        '                 ɃɄɆɈɌ
        GeoStr = UCase(Str1)
        ' Each character found in the first string is replaced by the one at the same position in
        ' the second, so punctuation becomes spaces and accented capitals become plain ones. For
        ' example, "são" becomes "SÃO" and then "SAO".
        For i As Integer = 1 To Len(GeoStr)
            pos = InStr(",;ºª-_.:|'!#$%&/()=?@£§{[]}<>\ÀÁÂÃÄÅÇÈÉÊËÌÍÎÏÐÑÒÓÔÕÖØÙÚÛÜÝĀĂĄĆĈĊČĎĐĒĔĖĘĚĜĞĠĢĤĨĪĬĮİĴĶĹĻļĽľĿŀłŃŅŇŌŎŐŔŖŘŚŜŞŠŢŤŨŪŬŮŰŲŴŶŸŹŻŽƊƑƓƘƝƤƬƮƯƳƵǍǏǑǓǕǗǙǛǞǠǤǦǨǪǬǴǸǺȀȂȄȆȈȊȌȎȐȒȔȖȘȚȞȤȦȨȪȮȰȲȺȻȽȾɃɄɆɈɌ", Mid(GeoStr, i, 1))
            If pos > 0 Then Mid(GeoStr, i, 1) = Mid("                              AAAAAACEEEEIIIIDNOOOOOOUUUUYAAACCCCDDEEEEEGGGGHIIIIIJKLLILILIINNNOOORRRSSSSTTUUUUUUWYYZZZDFGKNPTTUYZAIOUUUUUAAGGKOOGNAAAEEIIOORRUUSTHZAEOOOYACLTBULJR", pos, 1)
        Next
    End Function

    Private Function PrepTextToMap(ByVal Txt As String) As String
        ' The backslash must be escaped first; otherwise the backslashes added for quotes would be
        ' doubled. For example, O'Neil becomes O\'Neil.
        Txt = Replace(Txt, "\", "\\") : Txt = Replace(Txt, "'", "\'") : Txt = Replace(Txt, """", "\""")
        Return Txt
    End Function

    Private Function IsWBReady(ByVal WB As WebBrowser) As Boolean
        Dim EndTime, CurTime As Date
        EndTime = Now.AddSeconds(5)
        ' Messages are pumped in half-second slices for at most 5 seconds, so other UI events can
        ' run during the wait.
        While WB.ReadyState < WebBrowserReadyState.Complete And Now < EndTime
            CurTime = Now.AddSeconds(0.5)
            While Now <= CurTime
                System.Windows.Forms.Application.DoEvents()
            End While
        End While
        Return WB.ReadyState = WebBrowserReadyState.Complete
    End Function

    Private Sub SetVisible(ByVal nMap As Integer)
        WBrowser.Document.InvokeScript("setVisible", New Object() {nMap})
    End Sub
    Private Sub Clear_Lx(ByVal Clr As Boolean)
        ' Affects every pGM control whose name starts with "Lx". Clr True empties their text, and
        ' only the TextBoxes among them are enabled or disabled.
        For Each C As Object In pGM.Controls
            If Microsoft.VisualBasic.Left(C.Name, 2) = "Lx" Then
                If Clr Then C.Text = ""
                If C.GetType Is GetType(System.Windows.Forms.TextBox) Then C.Enabled = Clr
            End If
        Next
        EnableBx()
        If Clr Then LxName.Focus()
    End Sub
    Private Sub EnableBx()
        ' The Define buttons need the detail panel and enabled input boxes; Clear_Lx(False) turns
        ' the boxes off after each successful define.
        Dim Flag As Boolean = (VisiblePanel = 1 And LxName.Enabled)
        WPC.Text = WP_Count.ToString
        BxAdjustP2.Enabled = ((VisiblePanel = 1 And (DefPlaces And 2) > 0))
        BxAdjustVP.Enabled = False
        BxGMaps.Enabled = (VisiblePanel > 1)
        BxMy2X.Enabled = (DefPlaces = 3)
        BxX2My.Enabled = (DefPlaces = 3)
        BxStView.Enabled = (VisiblePanel < 3 And (DefPlaces And 2) > 0)
        BxMyPlace.Enabled = Flag
        BxPlace2.Enabled = Flag
        ' A waypoint needs both places and a free slot among the eight.
        BxWayPt.Enabled = (Flag And (DefPlaces = 3) And WP_Count < 8)
        BxDelWP.Enabled = (VisiblePanel = 1 And WP_Count > 0)
        BxDelWPA.Enabled = BxDelWP.Enabled
    End Sub
    Private Function VerifyName(ByVal Name As String) As String
        VerifyName = ""
        ' The last match wins, so a waypoint match replaces a place match.
        If Name > "" Then
            For i As Integer = 0 To If(DefPlaces = 3, 1, DefPlaces - 1)
                If Name = Places(i, 0) Then VerifyName = If(i = 0, _MyPlace, _Place2)
            Next
            For i As Integer = 0 To WP_Count - 1
                If Name = WayPts(i, 0) Then VerifyName = "WayPoint"
            Next
        End If
    End Function
    Private Function VerifyLL(ByVal Lat As String, ByVal Lng As String) As String
        VerifyLL = ""
        ' Uses the same row range as LoadGMaps; the empty row 0 seen when only Place2 is defined
        ' never matches non-empty coordinates.
        For i As Integer = 0 To If(DefPlaces = 3, 1, DefPlaces - 1)
            If Lat = Places(i, 1) And Lng = Places(i, 2) Then VerifyLL = If(i = 0, _MyPlace, _Place2)
        Next
        For i As Integer = 0 To WP_Count - 1
            If Lat = WayPts(i, 1) And Lng = WayPts(i, 2) Then VerifyLL = "WayPoint"
        Next
    End Function
    Private Sub OptionsTxt(ByVal Optional Chg As Boolean = False)
        ' Panel 1 is details and any other value picks the route or street view panel. Chg toggles
        ' that panel's visibility.
        Dim vP As Panel = If(VisiblePanel = 1, pGM, If(VisiblePanel = 2, pRT, pSV))
        If Chg Then vP.Visible = Not (vP.Visible)
        bOptions.Text = If(vP.Visible, "Close", "Open") & If(VisiblePanel = 1, " Details", " Options")
    End Sub
    Private Sub ValErr(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Exclamation, "Validation")
    End Sub
    Private Sub GeoErr(ByVal Msg As String, ByVal Stat As String)
        MsgBox(Msg, MsgBoxStyle.Critical, "Exception Error, Status=" & Stat)
    End Sub

End Class
