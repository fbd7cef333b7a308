' Example host program: the part a program that uses GMapsX plays. It holds the control on its form,
' runs Application_Startup and Application_Shutdown around the program, names MyPlace and Place2,
' writes GeoResults to standard output and loads the map once the form is shown. Start arguments,
' if any, are addresses loaded before the map: MyPlace, Place2, then waypoints.
Public Class HostForm
    Inherits Form
    Private WithEvents Map As New GMapsX
    Private ReadOnly Addresses As String()

    Public Sub New(ByVal Addresses As String())
        Me.Addresses = Addresses
        Text = "GMapsX example"
        Size = New Size(1376, 760)
        Map.MyPlace = "Home"
        Map.Place2 = "Destination"
        Controls.Add(Map)
    End Sub

    Private Sub HostForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        For i As Integer = 0 To Math.Min(Addresses.Length, 10) - 1
            Map.LoadPlace(If(i < 2, i + 1, 0), Addresses(i), Map.PrepFullAddr(New String() {Addresses(i)}))
        Next
        Map.LoadGMaps()
    End Sub

    Private Sub Map_GeoResults(ByVal Adjusted As Boolean, ByVal Type As Byte, ByVal IndexWP As Integer, ByVal Address As String, ByVal Latitude As String, ByVal Longitude As String, ByVal Accuracy As String) Handles Map.GeoResults
        Console.WriteLine("GeoResults: Adjusted=" & Adjusted & " Type=" & Type & " IndexWP=" & IndexWP & " Address=" & Address & " Lat=" & Latitude & " Lng=" & Longitude & " Accuracy=" & Accuracy)
    End Sub

    Public Shared Sub Main(ByVal Args As String())
        Dim Host As New HostForm(Args)
        Host.Map.Application_Startup()
        Application.Run(Host)
        Host.Map.Application_Shutdown()
    End Sub
End Class
