Public Class _List
    ''' <summary>
    ''' Adds one row: label, name, latitude, longitude and address. The caller reuses its array, so
    ''' the values are copied into the row.
    ''' </summary>
    Public Sub LoadPlace(ByVal Row As String())
        LVPoints.Items.Add(New ListViewItem(Row))
    End Sub
End Class
