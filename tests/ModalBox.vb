''' <summary>
''' Test helper: while it lives, closes each modal box (MsgBox or dialog) that the code under test
''' opens on this thread and records its caption and text.
''' </summary>
Public Class ModalBox
    Implements IDisposable
    Private WithEvents Tick As New Timer With {.Interval = 50}
    Public ReadOnly Texts As New List(Of String)

    Public Sub New()
        Tick.Start()
    End Sub

    Private Sub Tick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tick.Tick
        For Each f As Form In Application.OpenForms
            If f.Modal Then
                ' Mono's MessageBox draws its text instead of holding it in a control.
                Dim Msg = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Texts.Add(f.Text & vbLf & If(Msg Is Nothing, "", Msg.GetValue(f) & vbLf) & TextOf(f))
                f.Close()
                Exit For
            End If
        Next
    End Sub

    Private Function TextOf(ByVal c As Control) As String
        TextOf = ""
        For Each child As Control In c.Controls
            TextOf &= child.Text & vbLf & TextOf(child)
            If TypeOf child Is ListView Then
                For Each Row As ListViewItem In CType(child, ListView).Items
                    TextOf &= String.Join("|", Row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(S) S.Text)) & vbLf
                Next
            End If
        Next
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Tick.Dispose()
    End Sub
End Class
