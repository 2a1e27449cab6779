''' <summary>The program's readers and writers of the sites, through the stand-in browser and server.</summary>
Public Class SitesTest
    Inherits ProgramTest

    ''' <summary>
    ''' The test drives every site call through this one browser object, so a sign-in done on it
    ''' carries into the calls that follow, as the empty-then-filled reads at the start of the first
    ''' test show.
    ''' </summary>
    Private ReadOnly Browser As SHDocVw.InternetExplorer = New SHDocVw.InternetExplorerClass

    ''' <summary>
    ''' Stores the seller's address, name and shop name in the database the base constructor has
    ''' just reset, before any test calls the sites.
    ''' </summary>
    Public Sub New()
        SetAccount()
    End Sub

    Private Function Listing(sku As String) As XElement
        Return Server.Data.Elements("listing").First(Function(l) l.@sku = sku)
    End Function

    ''' <summary>Signs in, reads the listings and the offers of one product and stores them.</summary>
    Private Function StoreProduct(sku As String) As DataRow
        AmazonLogin(Browser)
        For Each product As DataRow In getMeSyohin(Browser).Rows
            Table.setSyohin(product)
        Next
        ' The details row is stored after the listing rows, so its values overwrite what the
        ' listing pass wrote for the same product.
        Dim details As DataRow = getDetails(Browser, sku)
        Table.setSyohin(details)
        Return details
    End Function

    <Fact>
    Public Sub ListingsAreReadOverTwoPagesOnceSignedIn()
        ' Before sign-in the listing read returns an empty table rather than failing.
        Assert.Equal(0, getMeSyohin(Browser).Rows.Count)
        Assert.True(AmazonLogin(Browser))
        Dim products As DataTable = getMeSyohin(Browser)
        Assert.Equal({"BV-0001", "BV-0002", "BV-0003", "BV-0004", "BV-0005"}, products.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("SKU"))))
        Dim fourth As DataRow = products.Rows(3)
        Assert.Equal({"4", "4101010047", "羅生門", "2026/11/02", "1", "共通(1～9999999)"},
                     {CStr(fourth("SYOHIN_MENO")), CStr(fourth("SYOHIN_MEASIN")), CStr(fourth("SYOHIN_MENAME")), CStr(fourth("SYOHIN_MEYMD")), CStr(fourth("SYOHIN_MESURYO")), CStr(fourth("SYOHIN_MEHANI"))})
    End Sub

    <Fact>
    Public Sub OwnOfferIsFoundOnTheSecondPageByTheShopName()
        Dim details As DataRow = StoreProduct("BV-0002")
        Assert.Equal({600, 257}, {CInt(details("SYOHIN_MEKAKAKU")), CInt(details("SYOHIN_MESORYO"))})
        Assert.Equal("可", details("SYOHIN_MECONDITION"))
        Assert.Equal({"古書店01", "古書店15"}, {CStr(details("SYOHIN_KAKAKU_TENPONAM1")), CStr(details("SYOHIN_KAKAKU_TENPONAM15"))})
        Assert.Equal(440, CInt(details("SYOHIN_KAKAKU15")))
    End Sub

    <Fact>
    Public Sub FreeShippingAndALogoOnlyShopAreRead()
        Dim details As DataRow = StoreProduct("BV-0003")
        Assert.Equal({"みどり書房", "ロゴ堂", "Bellevik Books", ""}, Enumerable.Range(1, 4).Select(Function(i) CStr(details("SYOHIN_KAKAKU_TENPONAM" & i))))
        Assert.Equal({257, 0, 0}, Enumerable.Range(1, 3).Select(Function(i) CInt(details("SYOHIN_SORYO" & i))))
        Assert.Equal({"非常に良い", "新品"}, {CStr(details("SYOHIN_CONDITION1")), CStr(details("SYOHIN_CONDITION2"))})
        Assert.Equal(1500, CInt(details("SYOHIN_MEKAKAKU")))
    End Sub

    <Fact>
    Public Sub RankIsReadFromTheProductPage()
        StoreProduct("BV-0001")
        Assert.Equal("12345位", getDetailsRanking(Browser, "BV-0001")("SYOHIN_RANKING"))
    End Sub

    <Fact>
    Public Sub EditSubmitsThePriceOfEachMode()
        Dim details As DataRow = StoreProduct("BV-0001")
        Dim prices As New List(Of String)
        ' Each array holds the mode number, the fixed price, the variable low, the variable high
        ' and global setting 5. For example, mode 1 submits the fixed 850, mode 2 submits the low
        ' 720 rather than the high 900, and mode 9 submits setting 5's 710.
        For Each mode As String() In {({"1", "850", "0", "0", "1"}), ({"2", "0", "720", "900", "1"}), ({"9", "0", "0", "0", "710"})}
            details("KOTEIHENDONO") = mode(0)
            details("KOTEIKAKAKU") = mode(1)
            details("HENDOLOW") = mode(2)
            details("HENDOHIGH") = mode(3)
            Table.setSyohin(details)
            Table.setTbGlobalData(5, "Number1", mode(4))
            Assert.True(AmazonEdit(Browser, "BV-0001"))
            prices.Add(Listing("BV-0001").@price)
        Next
        Assert.Equal({"850", "720", "710"}, prices)
        ' The first submission changes the stored 980 to 850, so the log entry records that change
        ' with the SKU and title.
        Assert.Contains(Table.getTbLog().Rows.Cast(Of DataRow), Function(r) CStr(r("MSG")) = "価格変更:980円→850円(BV-0001:吾輩は猫である)")
    End Sub

    <Fact>
    Public Sub StoppedVersionIsRefusedWithItsMessage()
        Dim version As XElement = Server.Data.Element("version")
        ' A flag of 0 makes getVersion return False and show the server's message, which the base
        ' timer records in Messages.
        version.@flag = "0"
        version.@message = "新しい版をお使いください"
        Assert.False(getVersion(Browser, "1.03"))
        Assert.Equal({"新しい版をお使いください"}, Messages)
    End Sub

    <Fact>
    Public Sub LicenceHoldsInTheTrialAndIsRefusedWhenRevokedOrPastIt()
        Assert.True(getLicense(Browser, "KEY0000001"))
        Assert.True(IsDate(Table.getTbGlobalData(11, "Text1")))
        Server.Data.Add(New XElement("revoked", New XAttribute("key", "KEY0000001")))
        Assert.False(getLicense(Browser, "KEY0000001"))
        ' Setting the trial start 31 days back places it past the trial. The revoked key and the
        ' expired trial each show the expiry message, hence the count of two.
        Table.setRegEdit(Now.AddDays(-31))
        Assert.False(getLicense(Browser, "KEY0000002"))
        Assert.Equal(2, Messages.Where(Function(m) m.StartsWith("ライセンスの有効期限が切れました。")).Count())
    End Sub
End Class
