Public Class _InfoBox
    ''' <summary>
    ''' Reports what GMapsX.GetInfo found. The state line takes its text and colour from
    ''' Error_Color: 0 OK, 1 accepted override, 2 IE or emulation at 9 or below, 3 no usable setting.
    ''' </summary>
    Private Sub _InfoBox_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LInfo.Text = "Internet Explorer version: " & If(GMapsX.IE_Version > "", GMapsX.IE_Version & " (major " & GMapsX.IE_MajorVersion.ToString & ")", "not found") & vbCrLf &
            "Browser emulation: " & GMapsX.Emulation.ToString & If(GMapsX.StartupEvent, " - set at startup", " - reset at shutdown") & vbCrLf &
            "Registry key: " & GMapsX.RegistryBase & GMapsX.RegistrySubKey & vbCrLf &
            "Value name: " & GMapsX.ProgName & vbCrLf &
            "64-bit OS: " & GMapsX.OS_64bit.ToString & " / 64-bit application: " & GMapsX.App_64bit.ToString
        Select Case GMapsX.Error_Color
            Case 0 : LState.ForeColor = Color.Green : LState.Text = "OK"
            Case 1 : LState.ForeColor = Color.Blue : LState.Text = "Accepted override of the installed version"
            Case 2 : LState.ForeColor = Color.DarkOrange : LState.Text = "Internet Explorer or the emulation is at version 9 or below"
            Case Else : LState.ForeColor = Color.Red : LState.Text = "No usable setting: the emulation was not changed"
        End Select
    End Sub
End Class
