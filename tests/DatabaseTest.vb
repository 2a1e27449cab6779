''' <summary>The rules of clsTable and the price rules that rest on the database.</summary>
Public Class DatabaseTest
    Inherits ProgramTest

    ''' <summary>
    ''' Builds a row with the columns of the table getTbDetailsSettei returns; listed goes into
    ''' SYOHIN_DEL_FLG, and the KOTEIHENDONO of 9 and MEUPDATE of True set here are also what a
    ''' first save is expected to store.
    ''' </summary>
    Private Function NewProduct(sku As String, number As Integer, listed As Boolean) As DataRow
        Dim product As DataRow = Table.getTbDetailsSettei("none").NewRow()
        product("SKU") = sku
        product("SYOHIN_MENO") = number
        product("SYOHIN_DEL_FLG") = listed
        product("MEUPDATE") = True
        product("KOTEIHENDONO") = "9"
        product("SYOHIN_MENAME") = "name " & sku
        Return product
    End Function

    <Fact>
    Public Sub SettingIsUpdatedWhereItsRowExistsAndInsertedWhereNot()
        ' The test expects setting 4 to be updated in place and setting 17 to be inserted; the
        ' unset Number1 of the inserted row reads back as an empty string, not an error.
        Assert.True(Table.setTbGlobalData(4, "Number1", "120"))
        Assert.True(Table.setTbGlobalData(17, "Text1", "new row"))
        Assert.Equal("120", Table.getTbGlobalData(4, "Number1"))
        Assert.Equal("new row", Table.getTbGlobalData(17, "Text1"))
        Assert.Equal("", Table.getTbGlobalData(17, "Number1"))
    End Sub

    <Fact>
    Public Sub NewProductTakesTheDefaultsAndAnUpdateTakesItsValues()
        Dim product As DataRow = NewProduct("A-1", 1, False)
        ' These values differ from what is read back: a first save of an SKU is expected to store
        ' DEL_FLG True, MEUPDATE True, mode 9, HENDOHIGH 9999999 and an empty MEID, whatever the
        ' row holds.
        product("MEUPDATE") = False
        product("KOTEIHENDONO") = "1"
        Assert.True(Table.setSyohin(product))
        Dim inserted As DataRow = Table.getTbDetailsSettei("A-1").Rows(0)
        Assert.True(CBool(inserted("SYOHIN_DEL_FLG")) AndAlso CBool(inserted("MEUPDATE")))
        Assert.Equal({"9", "9999999"}, {CStr(inserted("KOTEIHENDONO")), CStr(inserted("HENDOHIGH"))})
        Assert.Equal("", inserted("MEID"))
        ' A second save of the same SKU is an update: one row remains, and it takes the row's own
        ' MEUPDATE False, mode 1 and new name.
        product("SYOHIN_MENAME") = "renamed"
        Assert.True(Table.setSyohin(product))
        Dim stored As DataTable = Table.getTbDetailsSettei("A-1")
        Assert.Equal(1, stored.Rows.Count)
        Assert.False(CBool(stored.Rows(0)("MEUPDATE")))
        Assert.Equal({"1", "renamed"}, {CStr(stored.Rows(0)("KOTEIHENDONO")), CStr(stored.Rows(0)("SYOHIN_MENAME"))})
    End Sub

    <Fact>
    Public Sub ListedProductsComeByNumberAndOneSkuWhateverItsFlag()
        Table.setSyohin(NewProduct("C", 10, True))
        Table.setSyohin(NewProduct("A", 9, True))
        ' B's first save is an insert, which stores DEL_FLG True as above; only its second save,
        ' an update, leaves it False, so B drops out of the listed products.
        Table.setSyohin(NewProduct("B", 2, False))
        Table.setSyohin(NewProduct("B", 2, False))
        ' An empty SKU lists only rows whose flag is True, ordered by number as a number, so A (9)
        ' comes before C (10) where text order would put 10 first; a named SKU comes back even
        ' with its flag False.
        Assert.Equal({"A", "C"}, Table.getTbDetailsSettei("").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("SKU"))))
        Assert.Equal(1, Table.getTbDetailsSettei("B").Rows.Count)
    End Sub

    <Fact>
    Public Sub LogTakesTheNextKeyAndDropsQuotes()
        ' The quote in it's is removed before storing, giving its first, and the keys go 1 then 2.
        Assert.True(Table.setTbLog("it's first"))
        Assert.True(Table.setTbLog("second"))
        Dim log As DataTable = Table.getTbLog()
        Assert.Equal({1, 2}, log.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("KEYID"))).OrderBy(Function(k) k))
        Assert.Contains(log.Rows.Cast(Of DataRow), Function(r) CStr(r("MSG")) = "its first")
    End Sub

    <Fact>
    Public Sub LogKeepsTheLast180DaysByDate()
        ' Only the entry 10 days old survives; the entries 400 and 200 days old are past the
        ' 180-day limit.
        AddLog(1, Now.AddDays(-400))
        AddLog(2, Now.AddDays(-200))
        AddLog(3, Now.AddDays(-10))
        Assert.True(Table.delTbLog())
        Assert.Equal({3}, Table.getTbLog().Rows.Cast(Of DataRow).Select(Function(r) CInt(r("KEYID"))))
    End Sub

    <Fact>
    Public Sub RangeLabelFollowsTheMode()
        Dim product As DataRow = NewProduct("R", 1, True)
        product("KOTEIKAKAKU") = 1500
        product("HENDOLOW") = 100
        product("HENDOHIGH") = 200
        Dim labels As New List(Of String)
        ' Mode 1 labels the fixed price and mode 2 the row's low and high; mode 9 gives the common
        ' range 1 to 9999999 instead of the row's 100 to 200; any other mode, here 5, gives an
        ' empty label.
        For Each mode As String In {"1", "2", "9", "5"}
            product("KOTEIHENDONO") = mode
            Assert.True(setSyohinMeHaniDR(product))
            labels.Add(CStr(product("SYOHIN_MEHANI")))
        Next
        Assert.Equal({"固定(1500)", "変動(100～200)", "共通(1～9999999)", ""}, labels)
    End Sub

    <Fact>
    Public Sub OffsetRuleAddsYenOrPercentWithinItsBounds()
        Table.setTbGlobalData(101, "Number1", "-10")
        Table.setTbGlobalData(101, "Text1", "1")
        Table.setTbGlobalData(102, "Number1", "20")
        ' Rule 100 as it stands takes 1000 to 999 yet leaves 1 and 9999999 unchanged; rule 101,
        ' with Text1 set to 1, reads -10 as a percentage, 1000 to 900; rule 102 adds 20 to 9999990
        ' but stops at 9999999.
        Assert.Equal(999, KakakuAdd(100, 1000))
        Assert.Equal(900, KakakuAdd(101, 1000))
        Assert.Equal(1, KakakuAdd(100, 1))
        Assert.Equal(9999999, KakakuAdd(102, 9999990))
        Assert.Equal(9999999, KakakuAdd(100, 9999999))
    End Sub

    <Fact>
    Public Sub TrialHoldsWhileItsDatesAgreeWithin30DaysAnd500Runs()
        ' The first check stores the install date in setting 11 and a trial end 30 days later in
        ' setting 19.
        Assert.True(Table.CheckRegTaiken())
        Dim installed As Date = CDate(Table.getTbGlobalData(11, "Text1"))
        Assert.Equal(installed.AddDays(30), CDate(Table.getTbGlobalData(19, "Text1")))
        Assert.True(Table.CheckRegTaiken())
        ' A run count of 501 in setting 15 fails, while 500 is allowed again later; moving setting
        ' 11 back a day makes it disagree with setting 19, so the check fails.
        Table.setTbGlobalData(15, "Number1", "501")
        Assert.False(Table.CheckRegTaiken())
        Table.setTbGlobalData(15, "Number1", "500")
        Table.setTbGlobalData(11, "Text1", installed.AddDays(-1))
        Assert.False(Table.CheckRegTaiken())
        ' A registry date 31 days back fails and one 29 days back passes; once the BelleVik key is
        ' removed, the check fails.
        Table.setRegEdit(Now.AddDays(-31))
        Assert.False(Table.CheckRegTaiken())
        Table.setRegEdit(Now.AddDays(-29))
        Assert.True(Table.CheckRegTaiken())
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\BelleVik")
        Assert.False(Table.CheckRegTaiken())
    End Sub
End Class
