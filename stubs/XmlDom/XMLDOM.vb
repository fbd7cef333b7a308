' Stand-in for Windows' MSXML "Microsoft.XMLDOM", which cannot be had here. CreateObject finds it
' by its ProgId in the program's folder. Only what GMapsX's GeoCodeRev calls: Async,
' resolveExternals, Load(url) and selectSingleNode(xpath).Text. Requests for the Google geocoding
' host go to the host:port named by the environment variable GMAPSX_GEOCODER, where it is set.
<ProgId("Microsoft.XMLDOM")>
Public Class XMLDOM
    Private Doc As New XmlDocument

    Public Property [Async] As Boolean = True
    Public Property resolveExternals As Boolean = True

    ''' <summary>
    ''' GETs and parses the document. Like MSXML, a failed request or reply returns False and
    ''' leaves the document empty instead of throwing.
    ''' </summary>
    Public Function Load(ByVal Url As String) As Boolean
        Dim Geocoder As String = Environment.GetEnvironmentVariable("GMAPSX_GEOCODER")
        If Geocoder > "" Then Url = Url.Replace("://maps.googleapis.com/", "://" & Geocoder & "/")
        Try
            Using Client As New Net.WebClient With {.Encoding = Text.Encoding.UTF8}
                Doc.LoadXml(Client.DownloadString(Url))
            End Using
            Return True
        Catch ex As Exception
            Doc = New XmlDocument
            Return False
        End Try
    End Function

    ''' <summary>The first node that the XPath matches, or Nothing.</summary>
    Public Function selectSingleNode(ByVal XPath As String) As XMLDOMNode
        Dim Node As XmlNode = Doc.SelectSingleNode(XPath)
        Return If(Node Is Nothing, Nothing, New XMLDOMNode(Node.InnerText))
    End Function
End Class

''' <summary>A node as MSXML hands it to the caller: only its text is read.</summary>
Public Class XMLDOMNode
    Public ReadOnly Property Text As String

    Public Sub New(ByVal NodeText As String)
        Text = NodeText
    End Sub
End Class
