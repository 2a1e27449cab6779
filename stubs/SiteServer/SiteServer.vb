' Stand-in server for the sites the program talks to, which can't be reached here: the
' marketplace's seller, catalogue and store pages, and the maker's version, licence and log pages.
' It tells the sites apart by the Host header, keeps its state in one XML file (sample.xml shows
' the form), builds each page from that state and prints a line for each request and record.
' The licence server never names a licence, and a licence application is recorded but not paid.
Imports System.IO
Imports System.Net
Imports System.Text

Public Class SiteServer
    Public ReadOnly Data As XElement
    Public ReadOnly Records As New List(Of String)
    Private ReadOnly Sessions As New HashSet(Of String)
    Private ReadOnly Listener As New HttpListener

    Public Sub New(dataFile As String)
        Data = XElement.Load(dataFile)
    End Sub

    ''' <summary>Answers on the port; Mono's HttpListener takes a foreign Host header only under *.</summary>
    Public Sub Start(port As Integer)
        Listener.Prefixes.Add("http://*:" & port & "/")
        Listener.Start()
        Listener.BeginGetContext(AddressOf Accept, Nothing)
    End Sub

    Private Sub Accept(result As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            context = Listener.EndGetContext(result)
        Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is ObjectDisposedException
            Return
        End Try
        Listener.BeginGetContext(AddressOf Accept, Nothing)
        Answer(context)
    End Sub

    Public Sub [Stop]()
        Listener.Close()
    End Sub

    Private Sub Record(line As String)
        SyncLock Records
            Records.Add(line)
        End SyncLock
        Console.WriteLine("record: " & line)
    End Sub

    Private Sub Answer(context As HttpListenerContext)
        Dim request As HttpListenerRequest = context.Request
        Dim fields As Dictionary(Of String, String) = Parse(request.Url.Query.TrimStart("?"c))
        If request.HasEntityBody Then
            Using reader As New StreamReader(request.InputStream, Encoding.UTF8)
                For Each field In Parse(reader.ReadToEnd())
                    fields(field.Key) = field.Value
                Next
            End Using
        End If
        Dim page As String
        SyncLock Data
            page = Route(request.Url.Host.ToLower(), request.Url.AbsolutePath, request.Url.Query, fields, request.Cookies("session"), context.Response)
        End SyncLock
        If page Is Nothing Then
            context.Response.StatusCode = 404
            page = "Not Found"
        End If
        Console.WriteLine(request.HttpMethod & " " & request.Url.Host & request.Url.AbsolutePath & " " & context.Response.StatusCode)
        ' Every answer, from any host, is a bare page holding just the fragments built below and
        ' sent as UTF-8 HTML, and a path that is not routed gets 404, whereas the real sites serve
        ' far fuller pages.
        Dim body As Byte() = Encoding.UTF8.GetBytes("<html><head><meta charset=""utf-8""></head><body>" & page & "</body></html>")
        context.Response.ContentType = "text/html; charset=utf-8"
        context.Response.OutputStream.Write(body, 0, body.Length)
        context.Response.Close()
    End Sub

    Private Shared Function Parse(text As String) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each pair As String In text.Split("&"c)
            Dim parts As String() = pair.Split({"="c}, 2)
            If parts(0) <> "" Then fields(Uri.UnescapeDataString(parts(0).Replace("+", " "))) = If(parts.Length > 1, Uri.UnescapeDataString(parts(1).Replace("+", " ")), "")
        Next
        Return fields
    End Function

    Private Function Route(host As String, path As String, query As String, fields As Dictionary(Of String, String),
                           session As Cookie, response As HttpListenerResponse) As String
        Dim seller As XElement = Data.Element("seller")
        ' Sessions live only in this process's memory: they never expire and are lost on restart,
        ' unlike sign-ins on the real sites.
        Dim signedIn As Boolean = session IsNot Nothing AndAlso Sessions.Contains(session.Value)
        Select Case host
            Case "sellercentral.amazon.co.jp", "catalog-sc.amazon.co.jp"
                If path = "/ap/signin" AndAlso fields.ContainsKey("email") Then
                    If fields("email") = CStr(seller.@email) AndAlso fields("password") = CStr(seller.@password) Then
                        Dim token As String = Guid.NewGuid().ToString("N")
                        Sessions.Add(token)
                        response.AppendHeader("Set-Cookie", "session=" & token & "; Domain=.amazon.co.jp; Path=/")
                        Record("sign-in " & fields("email"))
                        Return "<p>ようこそ " & Html(seller.@shop) & " さん</p>"
                    End If
                    Return SignInPage("メールアドレスまたはパスワードが正しくありません。")
                End If
                If path.Contains("/sign-in") OrElse Not signedIn Then Return SignInPage("")
                If path = "/myi/search/OpenListingsSummary" Then Return ListingsPage(CInt(Val(FieldOf(fields, "searchPageOffset"))))
                If path = "/abis/product/DisplayEditProduct" Then Return EditPage(FieldOf(fields, "sku"))
                If path = "/abis/product/ProcessEditProduct" Then Return SavePrice(FieldOf(fields, "sku"), FieldOf(fields, "our_price"))
            Case "www.amazon.co.jp"
                Dim parts As String() = path.Split("/"c)
                If path.StartsWith("/gp/offer-listing/") Then Return OffersPage(parts(3), CInt(Val(FieldOf(fields, "startIndex"))))
                If path.StartsWith("/gp/product/") Then Return RankPage(parts(3))
            Case "www.license-host.example"
                If path = "/Version.html" Then
                    Return String.Concat(Data.Elements("version").Select(Function(v) "<div name=""" & v.@number & "_FLG"">" & v.@flag & "</div><div name=""" & v.@number & "_MSG"">" & Html(v.@message) & "</div>"))
                End If
                If path = "/AJDDAHY0.html" Then Return String.Concat(Data.Elements("revoked").Select(Function(r) "<div name=""" & Html(r.@key) & """>revoked</div>"))
                If path = "/cgi-bin/license/get.cgi" Then Return "<div name=""buffer""></div>"
            Case "www.helpsite.example"
                If path = "/home/app/cgi-bin/license/set.cgi" Then
                    Record("licence application key=" & FieldOf(fields, "licensekey") & " name=" & FieldOf(fields, "fname") & " start=" & FieldOf(fields, "satrtdate") & " end=" & FieldOf(fields, "enddate"))
                    Return "<p>お申し込みを受け付けました。お振込みの確認後にライセンスを発行します（未入金）。</p>"
                End If
                If path = "/home/app/" OrElse path = "/home/app/License.html" Then Return "<p>" & Html(host & path) & "</p>"
            Case "kaitei-log.example"
                If path = "/cgi-bin/log/set.cgi" Then
                    Record("access key=" & query.TrimStart("?"c).Split("&"c)(0) & " version=" & FieldOf(fields, "Ver"))
                    Return "<p>OK</p>"
                End If
        End Select
        Return Nothing
    End Function

    Private Shared Function FieldOf(fields As Dictionary(Of String, String), name As String) As String
        Return If(fields.ContainsKey(name), fields(name), "")
    End Function

    Private Shared Function Html(text As String) As String
        Return WebUtility.HtmlEncode(text)
    End Function

    Private Shared Function Yen(amount As Integer) As String
        Return "￥ " & amount.ToString("#,0")
    End Function

    Private Shared Function SignInPage(message As String) As String
        Return "<p>" & message & "</p><form method=""post"" action=""/ap/signin"">" &
            "<input type=""email"" name=""email"" value=""""><input type=""password"" name=""password"" value="""">" &
            "<button type=""submit"" name=""sign-in-button"">ログイン</button></form>"
    End Function

    Private Function ListingsPage(pageNumber As Integer) As String
        Dim size As Integer = CInt(Data.@listingPageSize)
        Dim page As New StringBuilder("<table><tr class=""subToolBar""><td>SKU</td><td id=""itemSummaryASIN"">ASIN/ISBN</td>" &
            "<td id=""itemSummaryTitle"">商品名</td><td id=""openListingsDateOpened"">出品日</td><td id=""itemSummaryQuantity"">数量</td></tr>")
        For Each listing As XElement In Data.Elements("listing").Skip((pageNumber - 1) * size).Take(size)
            page.Append("<tr><td><input type=""hidden"" name=""sku"" value=""" & Html(listing.@sku) & """>" & Html(listing.@sku) & "</td>" &
                "<td>" & Html(listing.@asin) & "</td><td>" & Html(listing.@title) & "</td><td>" & Html(listing.@opened) & "</td>" &
                "<td><input type=""text"" name=""quantity"" value=""" & Html(listing.@quantity) & """></td></tr>")
        Next
        Return page.Append("</table>").ToString()
    End Function

    Private Function Listing(sku As String) As XElement
        Return Data.Elements("listing").FirstOrDefault(Function(l) l.@sku = sku)
    End Function

    Private Function EditPage(sku As String) As String
        Dim found As XElement = Listing(sku)
        If found Is Nothing Then Return Nothing
        Return "<form method=""post"" action=""/abis/product/ProcessEditProduct"">" &
            "<input type=""hidden"" name=""sku"" value=""" & Html(found.@sku) & """>" &
            "<input type=""text"" name=""our_price"" value=""" & Html(found.@price) & """>" &
            "<button type=""submit"" id=""productTableSaveAndFinish"">保存して終了</button></form>"
    End Function

    Private Function SavePrice(sku As String, price As String) As String
        Dim found As XElement = Listing(sku)
        If found Is Nothing OrElse Not Integer.TryParse(price, Nothing) Then Return "<p>価格が正しくありません。</p>"
        Record("price " & sku & " " & found.@price & " -> " & price)
        found.@price = price
        Return "<p>保存しました。</p>"
    End Function

    ''' <summary>The offers for an ASIN, the seller's own among them, by price plus shipping, 15 a page.</summary>
    Private Function OffersPage(asin As String, startIndex As Integer) As String
        Dim offers As List(Of XElement) = Data.Elements("offer").Where(Function(o) o.@asin = asin).ToList()
        For Each own As XElement In Data.Elements("listing").Where(Function(l) l.@asin = asin)
            offers.Add(New XElement("offer", own.Attributes(), New XAttribute("shop", Data.Element("seller").@shop)))
        Next
        Dim page As New StringBuilder
        For Each offer As XElement In offers.OrderBy(Function(o) CInt(o.@price) + CInt(o.@shipping)).Skip(startIndex).Take(15)
            page.Append("<div class=""offer""><span class=""price"">" & Yen(CInt(offer.@price)) & "</span>")
            If CInt(offer.@shipping) = 0 Then
                page.Append("<span class=""supersaver"">通常配送無料 詳細</span>")
            Else
                page.Append("<span class=""price_shipping"">+ " & Yen(CInt(offer.@shipping)) & "</span>")
            End If
            page.Append("<div class=""condition"">" & Html(offer.@condition) & "</div>")
            If offer.@logo = "true" Then
                page.Append("<div class=""sellerInformation""><img src=""/logo.gif"" alt=""" & Html(offer.@shop) & """></div></div>")
            Else
                page.Append("<div class=""sellerInformation"">出品者: " & Html(offer.@shop) & " 出品者の評価</div></div>")
            End If
        Next
        Return page.ToString()
    End Function

    Private Function RankPage(asin As String) As String
        Dim found As XElement = Data.Elements("listing").FirstOrDefault(Function(l) l.@asin = asin AndAlso l.@rank IsNot Nothing)
        If found Is Nothing Then Return "<p>" & Html(asin) & "</p>"
        Return "<ul><li id=""SalesRank""><b>Amazon ベストセラー商品ランキング:</b> " & Html(found.@category) & " - " &
            CInt(found.@rank).ToString("#,0") & "位 (" & Html(found.@category) & "の売れ筋ランキングを見る)</li></ul>"
    End Function
End Class

Module Program
    ''' <summary>Serves the data file given (sample.xml beside it by default) on BELLEVIK_SERVER's port.</summary>
    Sub Main(args As String())
        Dim address As String = If(Environment.GetEnvironmentVariable("BELLEVIK_SERVER"), "127.0.0.1:8780")
        Dim server As New SiteServer(If(args.Length > 0, args(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.xml")))
        server.Start(CInt(address.Split(":"c)(1)))
        Console.WriteLine("sites' stand-in serving on " & address)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
