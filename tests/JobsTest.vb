''' <summary>Each job of the program, from fMain as the user reaches it.</summary>
Public Class JobsTest
    Inherits ProgramTest

    ''' <summary>
    ''' Reads the price the server now holds for an SKU; the server's edit page writes saved prices
    ''' into this same data, so this shows what the program sent.
    ''' </summary>
    Private Function Price(sku As String) As String
        Return Server.Data.Elements("listing").First(Function(l) l.@sku = sku).@price
    End Function

    ''' <summary>
    ''' Signs in, opens fMain and runs one manual update; the callers' assertions expect the whole
    ''' update to be finished when PerformClick returns.
    ''' </summary>
    Private Function StartUpdated() As fMain
        SetAccount()
        Dim main As fMain = StartMain()
        main.cmdGetSyohin.PerformClick()
        Return main
    End Function

    ''' <summary>
    ''' The column is found by name, so the test does not rest on column order; the grid's
    ''' OnCellClick runs as a user's click on that cell would.
    ''' </summary>
    Private Sub ClickCell(main As fMain, column As String, row As Integer)
        Raise(main.gvMain, "OnCellClick", New DataGridViewCellEventArgs(main.gvMain.Columns(column).Index, row))
    End Sub

    <Fact>
    Public Sub StartTitlesBindsKeepsKeyAndSendsAccessLine()
        ' On start the title is expected to show version 1.03, setting 12 to hold a 10-character
        ' key, and the timer to run with no message shown.
        Dim main As fMain = StartMain()
        Dim key As String = Table.getTbGlobalData(12, "Text1")
        Assert.EndsWith("(1.03)", main.Text)
        Assert.Equal(1000, main.Width)
        Assert.Equal(10, key.Length)
        Assert.NotNull(main.gvMain.Columns("MEKAKAKUBUTTAN"))
        ' The log server records the first query item whole, so this match means the key is sent
        ' as the bare first item of the query, with the version in the Ver field.
        Assert.Contains("access key=" & key & " version=1.03", Server.Records)
        Assert.True(main.TimerGo.Enabled)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ManualUpdateStoresProductsChangesPricesLogsAndPaints()
        Dim main As fMain = StartUpdated()
        ' Against the server's data, the run sets these five prices; for example, BV-0002 goes
        ' from 600 to 299, as its log line shows.
        Assert.Equal({"699", "299", "1156", "449", "949"}, {"BV-0001", "BV-0002", "BV-0003", "BV-0004", "BV-0005"}.Select(AddressOf Price))
        Dim stored As DataTable = Table.getTbDetailsSettei("")
        Assert.Equal(5, stored.Rows.Count)
        ' The rank page writes ranks with a thousands separator, so 12345位 means the stored
        ' ranking has had its comma removed.
        Assert.Equal({"12345位", "ほぼ新品"}, {CStr(stored.Rows(0)("SYOHIN_RANKING")), CStr(stored.Rows(4)("SYOHIN_MECONDITION"))})
        Dim log As String() = Table.getTbLog().Rows.Cast(Of DataRow).Select(Function(r) CStr(r("MSG"))).ToArray()
        Assert.Contains("価格変更:600円→299円(BV-0002:坊っちゃん)", log)
        Assert.Contains("手動更新終了", log)
        ' Setting 15 counts runs and is now 1; setting 9, which marks an update as busy, is back
        ' to 0.
        Assert.Equal({"1", "0"}, {Table.getTbGlobalData(15, "Number1"), Table.getTbGlobalData(9, "Number1")})
        ' The grid keeps a blank row for new entries, so five products show as six rows.
        Assert.Equal(5, main.gvMain.Rows.Count - 1)
        Assert.Equal(Color.Pink, main.gvMain.Item("SYOHIN_KAKAKU_TENPONAM5", 0).Style.BackColor)
        Assert.Equal(Color.Pink, main.gvMain.Item("SYOHIN_KAKAKU5", 0).Style.BackColor)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub CancelIsRefusedIdleAndStopsARunAfterTheCurrentItem()
        SetAccount()
        Dim main As fMain = StartMain()
        ' PerformClick does nothing on a disabled button, so the button is enabled by hand to
        ' reach the refusal given while idle.
        main.cmdCancel.Enabled = True
        main.cmdCancel.PerformClick()
        Assert.Equal({"価格更新中でないのでキャンセルできません。"}, Messages)
        ' A Windows Forms timer ticks only while messages are pumped, so this cancel lands during
        ' the update started below, once the status shows the second item being processed.
        Dim during As New Timer With {.Interval = 20}
        AddHandler during.Tick, Sub()
                                    If main.lblStatus.Text.StartsWith("商品処理中(2/") Then during.Stop() : main.cmdCancel.PerformClick()
                                End Sub
        during.Start()
        main.cmdGetSyohin.PerformClick()
        Assert.Equal("価格更新をキャンセルしました", Messages.Last())
        ' The current item still finishes: BV-0001 and BV-0002 take their new prices, while
        ' BV-0003 keeps 1500.
        Assert.Equal({"699", "299", "1500"}, {"BV-0001", "BV-0002", "BV-0003"}.Select(AddressOf Price))
        Assert.False(main.cmdCancel.Enabled)
        Assert.Equal("0", Table.getTbGlobalData(9, "Number1"))
    End Sub

    <Fact>
    Public Sub AutomaticUpdateRunsAtItsTimeAndSchedulesTheNext()
        SetAccount()
        Dim main As fMain = StartMain()
        main.chkKakakuUpdate.Checked = True
        ' Ticking the check box stores 1 in setting 8 at once.
        Assert.Equal("1", Table.getTbGlobalData(8, "Number1"))
        ' The first run is not yet due, so BV-0001 keeps 980; with the due time 30 minutes past,
        ' the next tick updates it to 699 and schedules the next run 60 minutes after that due
        ' time, which is 30 minutes from now and is shown in the status.
        Raise(main.TimerGo, "OnTick", EventArgs.Empty)
        Assert.Equal("980", Price("BV-0001"))
        Dim due As Date = Now.AddMinutes(-30)
        Table.setTbGlobalData(13, "Text1", due)
        Raise(main.TimerGo, "OnTick", EventArgs.Empty)
        Assert.Equal("699", Price("BV-0001"))
        Assert.Equal(CStr(due.AddMinutes(60)), Table.getTbGlobalData(13, "Text1"))
        Assert.Equal("次回実行時間:" & CStr(due.AddMinutes(60)), main.lblStatus.Text)
        Assert.True(main.TimerGo.Enabled)
    End Sub

    <Fact>
    Public Sub PriceRangeOfOneProductIsSavedAndShown()
        Dim main As fMain = StartUpdated()
        ' The dialog is modal, so its handling is given before the click that opens it; the click
        ' on row 1 opens it for BV-0002.
        Answer(Of fKakakuSet)(Sub(f)
                                  f.rdoKotei.Checked = True
                                  f.txtKotei.Text = "1500"
                                  f.cmdSave.PerformClick()
                              End Sub)
        ClickCell(main, "MEKAKAKUBUTTAN", 1)
        Assert.Equal("固定(1500)", main.gvMain.Item("SYOHIN_MEHANI", 1).Value)
        Assert.Equal({"1", "1500"}, {CStr(Table.getTbDetailsSettei("BV-0002").Rows(0)("KOTEIHENDONO")), CStr(Table.getTbDetailsSettei("BV-0002").Rows(0)("KOTEIKAKAKU"))})
        Assert.Equal("0", Table.getTbGlobalData(9, "Number1"))
        ' Where the lookup gives no table, the dialog shows the common option, saving closes it
        ' and the busy flag is cleared.
        Dim connection As OleDb.OleDbConnection = Table.dbConnection()
        connection.Open()
        Dim drop As OleDb.OleDbCommand = connection.CreateCommand()
        drop.CommandText = "DROP TABLE TbDetailsSettei"
        drop.ExecuteNonQuery()
        connection.Close()
        ' The values are captured inside the handler and checked after the click; f.Close ends the
        ' dialog even if saving did not, so the click returns either way.
        Dim shown As Boolean() = Nothing
        Answer(Of fKakakuSet)(Sub(f)
                                  Dim closing As Boolean = False
                                  AddHandler f.FormClosing, Sub() closing = True
                                  Dim common As Boolean = f.rdoKyotu.Checked
                                  f.cmdSave.PerformClick()
                                  shown = {common, closing}
                                  f.Close()
                              End Sub)
        ClickCell(main, "MEKAKAKUBUTTAN", 1)
        Assert.Equal({True, True}, shown)
        Assert.Equal("0", Table.getTbGlobalData(9, "Number1"))
    End Sub

    <Fact>
    Public Sub UpdateTargetUncheckedIsSaved()
        Dim main As fMain = StartUpdated()
        ' Editing the check cell alone is expected to store the value; no save button is pressed.
        main.gvMain.Item("MEUPDATE", 2).Value = False
        Assert.False(CBool(Table.getTbDetailsSettei("BV-0003").Rows(0)("MEUPDATE")))
    End Sub

    <Fact>
    Public Sub ProductNameOpensItsOfferPageInANewBrowser()
        Dim main As fMain = StartUpdated()
        ' The server prints one line per request to the console, giving method, host, path and
        ' status; the test captures that output to see the offer page fetched, and restores the
        ' console even if the click fails.
        Dim printed As New IO.StringWriter
        Dim console As IO.TextWriter = System.Console.Out
        System.Console.SetOut(printed)
        Try
            ClickCell(main, "SYOHIN_MENAME", 0)
        Finally
            System.Console.SetOut(console)
        End Try
        Assert.Contains("GET www.amazon.co.jp/gp/offer-listing/4101010013 200", printed.ToString())
    End Sub

    <Fact>
    Public Sub AccountIsSavedAndShownAgain()
        Dim main As fMain = StartMain()
        ' The first handler serves the first opening of the account dialog and saves; the second
        ' reads what the next opening shows and cancels.
        Answer(Of fAccountMain)(Sub(f)
                                    f.txtEMail.Text = "a@example.jp"
                                    f.txtPassword.Text = "pw"
                                    f.txtTenpoName.Text = "店"
                                    f.cmdSave.PerformClick()
                                End Sub)
        main.アカウントSToolStripMenuItem.PerformClick()
        Dim shown As String() = Nothing
        Answer(Of fAccountMain)(Sub(f)
                                    shown = {f.txtEMail.Text, f.txtPassword.Text, f.txtTenpoName.Text}
                                    f.cmdCancel.PerformClick()
                                End Sub)
        main.アカウントSToolStripMenuItem.PerformClick()
        Assert.Equal({"a@example.jp", "pw", "店"}, shown)
        Assert.Equal("0", Table.getTbGlobalData(9, "Number1"))
    End Sub

    <Fact>
    Public Sub PriceRulesAreSavedAndABlankZeroOrTextOffsetIsRefused()
        Dim main As fMain = StartUpdated()
        ' Each wrong offset must give the same single message; f.Close ends the dialog whether or
        ' not the refusal left it open.
        For Each wrong As String In {"", "0", "abc"}
            Answer(Of fKakakuUpdate)(Sub(f)
                                         f.txt144_1.Text = wrong
                                         f.cmdSave.PerformClick()
                                         f.Close()
                                     End Sub)
            main.更新価格KToolStripMenuItem.PerformClick()
        Next
        Assert.Equal(3, Messages.Where(Function(m) m = "未入力・マイナス・数値以外のデータが存在します。").Count())
        Answer(Of fKakakuUpdate)(Sub(f)
                                     ' A valid save stores rule 110 as 5 with 1 in its Text1 and
                                     ' -1 in setting 144; the global low of 500 becomes the lower
                                     ' end of the common range in row 0's label, and the product
                                     ' list is unchanged.
                                     f.txtGlobalLow.Text = "500"
                                     f.txt110_1.Text = "5"
                                     f.cmb110_2.SelectedIndex = 1
                                     f.cmb110_3.SelectedIndex = 1
                                     f.cmdSave.PerformClick()
                                 End Sub)
        main.更新価格KToolStripMenuItem.PerformClick()
        Assert.Equal({"5", "1", "-1"}, {Table.getTbGlobalData(110, "Number1"), Table.getTbGlobalData(110, "Text1"), Table.getTbGlobalData(144, "Number1")})
        Assert.Equal("共通(500～9999999)", main.gvMain.Item("SYOHIN_MEHANI", 0).Value)
        Assert.Equal(5, Table.getTbDetailsSettei("").Rows.Count)
    End Sub

    <Fact>
    Public Sub DetailedSettingsSaveIntervalAndLineSpeed()
        Dim main As fMain = StartMain()
        Answer(Of fSyosai)(Sub(f)
                               ' Interval choice 3 is stored as 360 in setting 4, and speed choice
                               ' 0 as 2000 in setting 18.
                               f.cmbKousin.SelectedIndex = 3
                               f.cmbSokudo.SelectedIndex = 0
                               f.cmdSave.PerformClick()
                           End Sub)
        main.詳細設定GToolStripMenuItem1.PerformClick()
        Assert.Equal({"360", "2000"}, {Table.getTbGlobalData(4, "Number1"), Table.getTbGlobalData(18, "Number1")})
    End Sub

    <Fact>
    Public Sub LogIsListedNewestFirst()
        Dim main As fMain = StartMain()
        ' Entries are added out of date order, 40, 2 and 20 days back, and are expected newest
        ' first as keys 2, 3, 1; the grid's blank new row is skipped.
        AddLog(1, Now.AddDays(-40))
        AddLog(2, Now.AddDays(-2))
        AddLog(3, Now.AddDays(-20))
        Dim keys As Integer() = Nothing
        Answer(Of fLog)(Sub(f)
                            keys = f.gvLog.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CInt(r.Cells("KEYID").Value)).ToArray()
                            f.cmdCancel.PerformClick()
                        End Sub)
        main.ログToolStripMenuItem.PerformClick()
        Assert.Equal({2, 3, 1}, keys)
    End Sub

    <Fact>
    Public Sub HelpShowsTheTrialAndRefusesAnApplicationWithoutNameOrPeriod()
        Dim main As fMain = StartMain()
        Dim shown As String() = Nothing
        Answer(Of fHelp)(Sub(f)
                             ' The dialog is expected to show the key from setting 12, 体験版 for a
                             ' trial, and the trial end from setting 19, which is 30 days after
                             ' the install date in setting 11.
                             shown = {f.txtLicenseKey.Text, f.lblTakenFlg.Text, f.lblLicenseDate.Text}
                             ' There are three tries: without a name, without a month, then with
                             ' both, which asks for confirmation; no licence application reaches
                             ' the server afterwards.
                             f.btnLicense.PerformClick()
                             f.txtFName.Text = "山田"
                             f.btnLicense.PerformClick()
                             f.cmbLicense.SelectedIndex = 0
                             f.btnLicense.PerformClick()
                             f.cmdCancel.PerformClick()
                         End Sub)
        main.ヘルプHToolStripMenuItem.PerformClick()
        Assert.Equal({Table.getTbGlobalData(12, "Text1"), "体験版", Table.getTbGlobalData(19, "Text1")}, shown)
        Assert.Equal(CDate(Table.getTbGlobalData(11, "Text1")).AddDays(30), CDate(shown(2)))
        Assert.Equal("振込者名が未入力です。", Messages(0))
        Assert.Equal("ライセンス月が未選択です。", Messages(1))
        Assert.StartsWith("認証処理を行ってもよろしいですか？", Messages(2))
        Assert.DoesNotContain(Server.Records, Function(r) r.StartsWith("licence application"))
    End Sub

    <Fact>
    Public Sub ExitIsRefusedWhileBusy()
        Dim main As fMain = StartMain()
        ' Setting 9 at 1 marks an update as busy, so both the end button and closing the window
        ' are refused with the same message, and the form stays shown.
        Table.setTbGlobalData(9, "Number1", "1")
        main.cmdEnd.PerformClick()
        main.Close()
        Assert.Equal({"価格更新中の時は、終了出来ません。", "価格更新中の時は、終了出来ません。"}, Messages)
        Assert.True(main.Visible)
    End Sub

    <Fact>
    Public Sub EverySubScreenIsRefusedWhileBusy()
        Dim main As fMain = StartUpdated()
        Table.setTbGlobalData(9, "Number1", "1")
        ' Each of the five menu screens and the price-range button is refused with the same
        ' message, six in all, and the busy flag is left at 1.
        main.アカウントSToolStripMenuItem.PerformClick()
        main.更新価格KToolStripMenuItem.PerformClick()
        main.詳細設定GToolStripMenuItem1.PerformClick()
        main.ログToolStripMenuItem.PerformClick()
        main.ヘルプHToolStripMenuItem.PerformClick()
        ClickCell(main, "MEKAKAKUBUTTAN", 0)
        Assert.Equal(Enumerable.Repeat("価格更新中の時は、当画面を開くことは出来ません。", 6), Messages)
        Assert.Equal("1", Table.getTbGlobalData(9, "Number1"))
    End Sub

    <Fact>
    Public Sub NextRunIsTheIntervalAfterStartOrDueTimeButNeverPast()
        Dim started As Date = Now
        Dim main As fMain = StartMain()
        ' Right after start, the next run is set 60 minutes on, with a second allowed for timing.
        Assert.InRange(CDate(Table.getTbGlobalData(13, "Text1")), started.AddMinutes(60).AddSeconds(-1), Now.AddMinutes(60))
        SetAccount()
        main.chkKakakuUpdate.Checked = True
        ' With the due time 90 minutes past, due plus 60 would still be 30 minutes ago, so the
        ' next run is taken from the tick time instead and lands between ticked and now.
        Table.setTbGlobalData(13, "Text1", Now.AddMinutes(-90))
        Dim ticked As Date = Now.AddSeconds(-1)
        Raise(main.TimerGo, "OnTick", EventArgs.Empty)
        Assert.InRange(CDate(Table.getTbGlobalData(13, "Text1")), ticked, Now)
    End Sub
End Class
