' Stand-in for Internet Explorer (SHDocVw and MSHTML), which can't be had here: it has no window,
' loads each page over HTTP and parses it with HtmlAgilityPack. With BELLEVIK_SERVER set to
' 127.0.0.1:port every request goes to that server instead, https as plain http, with the URL's own
' host kept in the Host header.
Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports HtmlAgilityPack

Namespace SHDocVw
    Public Class InternetExplorer
        Private ReadOnly Cookies As New CookieContainer
        ''' <summary>
        ''' Visible is only stored here; with no window nothing is shown, unlike Internet Explorer,
        ''' which shows or hides its window.
        ''' </summary>
        Public Property Visible As Boolean
        ''' <summary>
        ''' ReadyState stays 4 and Busy stays False, unlike Internet Explorer, where they change
        ''' while a page loads; here Navigate returns only once the page is loaded.
        ''' </summary>
        Public ReadOnly Property ReadyState As Integer = 4
        Public ReadOnly Property Busy As Boolean = False
        Public Property Document As MSHTML.HTMLDocument

        Public Sub Navigate(url As String)
            Load(New Uri(url), "GET", Nothing)
        End Sub

        ''' <summary>
        ''' Quit only drops the Document, whereas Internet Explorer closes its window and ends.
        ''' </summary>
        Public Sub Quit()
            Document = Nothing
        End Sub

        ''' <summary>Loads the answer as the new Document; an unreachable server gives an empty page.</summary>
        Friend Sub Load(address As Uri, method As String, form As String)
            Dim html As String = ""
            Dim target As Uri = address
            Dim server As String = Environment.GetEnvironmentVariable("BELLEVIK_SERVER")
            If Not String.IsNullOrEmpty(server) Then target = New Uri("http://" & server & address.PathAndQuery)
            Dim request As HttpWebRequest = CType(WebRequest.Create(target), HttpWebRequest)
            request.Host = address.Host
            request.Method = method
            ' Redirects are not followed, so the body of a 3xx answer becomes the page, unlike
            ' Internet Explorer, which follows the redirect.
            request.AllowAutoRedirect = False
            request.Headers(HttpRequestHeader.Cookie) = Cookies.GetCookieHeader(address)
            Dim response As HttpWebResponse = Nothing
            Try
                If form IsNot Nothing Then
                    request.ContentType = "application/x-www-form-urlencoded"
                    Using body As New StreamWriter(request.GetRequestStream())
                        body.Write(form)
                    End Using
                End If
                response = CType(request.GetResponse(), HttpWebResponse)
            Catch ex As WebException
                response = CType(ex.Response, HttpWebResponse)
            End Try
            If response IsNot Nothing Then
                If response.Headers("Set-Cookie") IsNot Nothing Then Cookies.SetCookies(address, response.Headers("Set-Cookie"))
                Using reader As New StreamReader(response.GetResponseStream(), Text.Encoding.UTF8)
                    html = reader.ReadToEnd()
                End Using
                response.Close()
            End If
            Document = New MSHTML.HTMLDocument(Me, address, html)
        End Sub
    End Class

    <ProgId("InternetExplorer.Application")>
    Public Class InternetExplorerClass
        Inherits InternetExplorer
    End Class
End Namespace

Namespace MSHTML
    Public Class HTMLDocument
        Friend ReadOnly Browser As SHDocVw.InternetExplorer
        Friend ReadOnly Address As Uri
        Private ReadOnly Page As New HtmlAgilityPack.HtmlDocument

        Friend Sub New(browser As SHDocVw.InternetExplorer, address As Uri, html As String)
            Me.Browser = browser
            Me.Address = address
            Page.LoadHtml(html)
        End Sub

        Public ReadOnly Property body As IHTMLElement
            Get
                Return New IHTMLElement(Me, If(Page.DocumentNode.SelectSingleNode("//body"), Page.DocumentNode))
            End Get
        End Property

        Public Function getElementsByTagName(name As String) As IHTMLElementCollection
            Return New IHTMLElementCollection(Me, Page.DocumentNode.Descendants(name.ToLower()))
        End Function
    End Class

    Public Class IHTMLElement
        Private ReadOnly Document As HTMLDocument
        Private ReadOnly Node As HtmlNode

        Friend Sub New(document As HTMLDocument, node As HtmlNode)
            Me.Document = document
            Me.Node = node
        End Sub

        Public ReadOnly Property tagName As String
            Get
                Return Node.Name.ToUpper()
            End Get
        End Property

        ''' <summary>The text as shown: entities decoded, white space folded.</summary>
        Public ReadOnly Property innerText As String
            Get
                Return Regex.Replace(HtmlEntity.DeEntitize(Node.InnerText), "\s+", " ").Trim()
            End Get
        End Property

        Public ReadOnly Property all As Object
            Get
                Return New IHTMLElementCollection(Document, Node.Descendants().Where(Function(n) n.NodeType = HtmlNodeType.Element))
            End Get
        End Property

        ''' <summary>As IE answers: names case-insensitive, className for class, Nothing when absent.</summary>
        Public Function getAttribute(name As String, Optional flags As Integer = 0) As Object
            Dim key As String = name.ToLower()
            If key = "classname" Then key = "class"
            Dim attribute As HtmlAttribute = Node.Attributes(key)
            If attribute Is Nothing Then Return Nothing
            Return HtmlEntity.DeEntitize(attribute.Value)
        End Function

        Public Sub setAttribute(name As String, value As Object, Optional flags As Integer = 1)
            Node.SetAttributeValue(name.ToLower(), CStr(value))
        End Sub

        ''' <summary>A submit button submits its form's inputs and loads the answer.</summary>
        Public Sub click()
            ' Only a submit button inside a form does anything here, and no script or click event
            ' runs, unlike Internet Explorer, which fires the click on any element.
            Dim form As HtmlNode = Node.Ancestors("form").FirstOrDefault()
            Dim type As String = Node.GetAttributeValue("type", If(Node.Name = "button", "submit", "")).ToLower()
            If form Is Nothing OrElse type <> "submit" Then Return
            Dim inputs As List(Of HtmlNode) = form.Descendants("input").Where(Function(i) i.GetAttributeValue("type", "text").ToLower() <> "submit" OrElse i Is Node).ToList()
            If Node.Name = "button" Then inputs.Add(Node)
            Dim fields As New List(Of String)
            For Each input As HtmlNode In inputs.Where(Function(i) i.GetAttributeValue("name", "") <> "")
                fields.Add(Uri.EscapeDataString(input.GetAttributeValue("name", "")) & "=" & Uri.EscapeDataString(HtmlEntity.DeEntitize(input.GetAttributeValue("value", ""))))
            Next
            Dim action As New Uri(Document.Address, HtmlEntity.DeEntitize(form.GetAttributeValue("action", Document.Address.AbsoluteUri)))
            If form.GetAttributeValue("method", "get").ToLower() = "post" Then
                Document.Browser.Load(action, "POST", String.Join("&", fields))
            Else
                Document.Browser.Load(New Uri(action.GetLeftPart(UriPartial.Path) & "?" & String.Join("&", fields)), "GET", Nothing)
            End If
        End Sub
    End Class

    Public Class IHTMLElementCollection
        Implements IEnumerable
        Private ReadOnly Elements As New List(Of IHTMLElement)

        Friend Sub New(document As HTMLDocument, nodes As IEnumerable(Of HtmlNode))
            For Each node As HtmlNode In nodes
                Elements.Add(New IHTMLElement(document, node))
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Elements.GetEnumerator()
        End Function
    End Class
End Namespace
