''' <summary>
''' Runs the main window of a price-revision tool: it keeps a product list in a local database and
''' drives a shared SHDocVw.InternetExplorer object through helper routines to read the listing and
''' edit prices, by hand or on a timer. Load reads settings from the global-data table, opens the
''' browser, checks version and license, binds gvMain and starts TimerGo last. cmdGetSyohin_Click
''' and TimerGo_Tick both call globalDataSet, which fetches the listing, saves each product,
''' refreshes rankings and edits prices row by row. Entry 9 of the global-data table is a shared
''' busy flag: globalDataSet and each sub-dialog handler set it to 1 while they run and back to 0
''' afterwards, and the tick skips its run when it reads 1. Entry 13 holds the next scheduled run
''' time, written by setTimeStart and read by getTimeStart, the tick and the checkbox handler.
''' </summary>
Public Class fMain

    'AutomationIE用グローバル変数
    Private objeBrowser As SHDocVw.InternetExplorer     'インターネットブラウザ操作クラスオブジェクト

    ''' <summary>
    ''' Set to True by cmdCancel_Click and read once per product row in globalDataSet, which clears
    ''' it and leaves its loop. getAccessSyohin and load reset it, so a stale cancel cannot stop a
    ''' new run.
    ''' </summary>
    Dim CancelFlg As Boolean    '価格改定キャンセルフラグ

    ''' <summary>
    ''' Each failed check below calls pEnd, which normally ends the process with End, so the steps
    ''' after it do not run. A second copy ends at once, so the stored window size is kept.
    ''' </summary>
    Private Sub fmain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim hDoc As MSHTML.HTMLDocument
        Dim clsTable As clsTable
        Dim tbl As DataTable
        Dim iW As Integer
        Dim iH As Integer
        Dim wk As DateTime
        Dim wNext As DateTime
        Dim ret As Integer
        Dim sKey As String
        Try
            clsTable = New clsTable
            wk = DateTime.Now
            wNext = DateTime.Now
            ret = 0
            sKey = ""

            iW = 0
            iH = 0

            '価格改定プログラムサイズを取得(横)
            If clsTable.getTbGlobalData(20, "Number1") <> "" Then
                ' The entry comes back as a string and is converted to Integer on assignment. A
                ' non-numeric value would throw and land in the Catch below.
                iW = clsTable.getTbGlobalData(20, "Number1")
            Else
                ' An empty width entry is treated as a failed database connection, because no
                ' other connection check is made before this point.
                ShowMsgBox(1, "データベースに接続出来ませんでした。終了します。")
                Call pEnd()
            End If
            '価格改定プログラムサイズを取得(縦)
            iH = clsTable.getTbGlobalData(21, "Number1")

            ret = clsTable.getTbGlobalData(8, "Number1") '価格改定自動実行フラグを取得(0:自動実行しない 1:自動実行)
            'キャンセルフラグ初期化
            CancelFlg = False

            '多重起動ではないとき起動
            If 1 < System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName).Length _
             Then
                ' The count includes the current process, so a value above 1 means another copy is
                ' already running.
                Call ShowMsgBox(1, "複数起動はできません。")
                End
            End If

            ' Only sizes from 101 to 1999 are applied. For example, a stored width of 50 or 2500
            ' leaves the designer width in place. This also guards against a zero entry.
            If iW > 100 And iW < 2000 Then
                Me.Width = iW
            End If
            If iH > 100 And iH < 2000 Then
                Me.Height = iH
            End If

            ' Manual is needed for the Location below to take effect; with the default start
            ' position the form would be placed by Windows instead.
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = New Point(0, 0)

            '次回実行時間セット
            wNext = setTimeStart(wk)
            ' setTimeStart is called even when auto-run is off, so entry 13 is written at every
            ' start. With an interval of 30 minutes, a start at 09:00 gives a next run at 09:30.
            If ret = 1 Then
                chkKakakuUpdate.Checked = True
                lblStatus.Text = "次回実行時間:" + wNext.ToString
            Else
                chkKakakuUpdate.Checked = False
                lblStatus.Text = ""
            End If

            'インターネットブラウザプロセス起動
            If getObjeBrowser(objeBrowser) = False Then
                ' Every later step, including the version and license checks, uses objeBrowser, so
                ' start-up cannot go on without it.
                Call LogWrite(9, "fmain.vb", "fmain_Load", "インターネットブラウザ起動に失敗しました")
                Call ShowMsgBox(1, "インターネットブラウザ起動に失敗しました")
                Call pEnd()
            End If

            'バージョンチェック
            If getVersion(objeBrowser, "1.03") = False Then
                ' A failed version check opens the help dialog with the browser object before
                ' ending through pEnd.
                fHelp.ShowDialog(objeBrowser)
                fHelp.Dispose()
                Call pEnd()
            End If

            'ライセンスチェック
            sKey = clsTable.getTbGlobalData(12, "Text1")
            ' The key is generated once and stored in entry 12. Later starts and every timer tick
            ' reuse the same key for the license check.
            If sKey = "" Then
                sKey = UCase(getRandomMoji(10))   'ランダムな１０文字を生成
                Call clsTable.setTbGlobalData(12, "Text1", sKey)
            End If
            ' A False result from getLicense shows the help dialog and then ends through pEnd.
            If False = getLicense(objeBrowser, sKey) Then
                fHelp.ShowDialog(objeBrowser)
                fHelp.Dispose()
                Call pEnd()
            End If

            '価格更新をしない
            If clsTable.setTbGlobalData(9, "Number1", "0") = False Then
                ' Reached when entry 9 could not be reset to 0. The reset above clears a busy flag
                ' left by a run that did not finish, and start-up goes on even when it fails.
                Call LogWrite(9, "fmain.vb", "fmain_Load", "「価格更新していない」に変更失敗")
                Call ShowMsgBox(9, "「価格更新していない」に変更失敗")
            End If

            Me.Text = "誰でも自動改定(1.03)"

            ' As in viewGrMain and globalDataSet, an empty SKU asks getTbDetailsSettei for every
            ' product row.
            tbl = clsTable.getTbDetailsSettei("")
            gvMain.DataSource = tbl

            Call setgvMain(gvMain, Me.BackColor)
            Call setColor(gvMain)

            'ログファイルを初期化する。
            If clsTable.delTbLog() = False Then
                ' The log table is emptied at each start, so the log screen shows only the current
                ' session. A failure here ends the program.
                Call LogWrite(9, "fmain.vb", "fmain_Load", "ログファイルの削除に失敗")
                Call ShowMsgBox(9, "ログファイルの削除に失敗")
                Call pEnd()

            End If

            '起動アクセスログを書き込む
            hDoc = getHTMLDoc(objeBrowser, "http://kaitei-log.example/cgi-bin/log/set.cgi?" + sKey + "&Ver=1.03")

            ' cmdCancel is enabled only by globalDataSet while a run is in progress.
            cmdCancel.Enabled = False

            ' The timer starts only after the browser, the checks and the grid are ready, so the
            ' first tick finds everything set up.
            Me.TimerGo.Enabled = True
        Catch ex As Exception
            ' Any exception during load is logged and shown, then End stops the process without
            ' going through pEnd, so the window size is not saved.
            Call LogWrite(9, "fmain.vb", "fmain_Load", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
            End

        End Try

    End Sub

    '価格更新ボタン
    Private Sub cmdGetSyohin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetSyohin.Click
        ' The outer Finally restarts TimerGo on every exit, including the early Exit Sub when a
        ' run is already busy.
        Try

            Dim clsTable As clsTable
            Dim wk As DateTime
            Dim wNext As DateTime
            Dim ret As Integer

            Try
                clsTable = New clsTable
                wNext = DateTime.Now
                ret = 0
                ' Start and end markers are written to the log table around the manual run.
                Call clsTable.setTbLog("手動更新開始")
                '内部処理中かチェックする
                If getHaita() = False Then
                    ' A False result from getHaita is treated as "update in progress", and the
                    ' handler returns without touching the timer's state beyond the Finally.
                    Call ShowMsgBox(1, "価格更新中です。" + vbCrLf + "暫くしてから実行してください。")
                    Exit Sub
                End If

                'タイマーを止める
                TimerGo.Enabled = False

                '価格更新処理を行う
                If globalDataSet() = False Then
                    ' A failed run is only reported. The next run time is still recomputed below,
                    ' so the schedule keeps moving.
                    Call LogWrite(9, "fmain.vb", "cmdGetSyohin_Click", "データ取得して価格変更(メイン処理)失敗")
                    Call ShowMsgBox(9, "データ取得して価格変更(メイン処理)失敗")
                End If
                ' The next time is based on now, not on entry 13, so a manual run pushes the
                ' schedule back. For example, a manual run at 10:10 with a 60-minute interval sets
                ' the next automatic run to 11:10.
                wk = DateTime.Now
                ret = clsTable.getTbGlobalData(8, "Number1")
                '次回実行時間セット
                wNext = setTimeStart(wk)
                ' The time is shown only when auto-run (entry 8) is 1, although setTimeStart has
                ' already stored it in entry 13 either way.
                If 1 = ret Then
                    lblStatus.Text = "次回実行時間:" + wNext.ToString
                Else
                    lblStatus.Text = ""
                End If
                Call clsTable.setTbLog("手動更新終了")
            Catch ex As Exception
                Call LogWrite(9, "fmain.vb", "cmdGetSyohin_Click", "Exception:" + ex.Message)
                Call ShowMsgBox(9, ex.Message)

            End Try
        Finally
            'タイマーを再度かける
            TimerGo.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' A cancel is accepted only while entry 9 is nonzero. It only raises CancelFlg; the running
    ''' loop sees it before its next product row, so the current row still finishes.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            Dim clsTable As clsTable
            Dim wHaita As Integer  '排他フラグ
            clsTable = New clsTable

            wHaita = clsTable.getTbGlobalData(9, "Number1")
            If wHaita = "0" Then '価格更新中でない
                Call ShowMsgBox(1, "価格更新中でないのでキャンセルできません。")
                Exit Sub
            End If
            CancelFlg = True
            Call ShowMsgBox(1, "価格更新をキャンセルしました")
        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "cmdCancel_Click", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Ending is refused while getHaita reports busy. Otherwise pEnd saves the size, closes the
    ''' browser and ends the process.
    ''' </summary>
    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Try

            '内部処理中かチェックする
            If getHaita() = False Then
                Call ShowMsgBox(1, "価格更新中の時は、終了出来ません。")
                Exit Sub
            End If
            Call pEnd()

        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "cmdEnd_Click", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    Private Sub fMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            '内部処理中かチェックする
            If getHaita() = False Then
                ' Setting e.Cancel keeps the window open while an update runs.
                e.Cancel = True
                Call ShowMsgBox(1, "価格更新中の時は、終了出来ません。")
                Exit Sub
            End If
            ' pEnd ends the process from inside the closing event, so the normal close sequence
            ' does not continue past this call.
            Call pEnd()

        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "cmdEnd_Click", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
        Exit Sub

    End Sub

    ''' <summary>
    ''' Shared exit path. It stores the window size in entries 20 and 21, which load reads back,
    ''' then closes the browser and stops the process with End.
    ''' </summary>
    Private Sub pEnd()
        Dim clsTable As clsTable
        Dim w As Integer
        Dim h As Integer

        Try
            clsTable = New clsTable

            w = Me.Width
            h = Me.Height
            ' The size is skipped when minimized, so the stored size stays the last restored size;
            ' load would ignore values outside 101 to 1999 anyway.
            If Not WindowState = FormWindowState.Minimized Then
                '価格改定プログラム横幅を更新する
                If clsTable.setTbGlobalData(20, "Number1", w.ToString) = False Then
                    Call LogWrite(9, "fmain.vb", "pEnd", "「画面サイズ横」保存失敗")
                    Call ShowMsgBox(9, "「画面サイズ横」保存失敗")
                End If
                '価格改定プログラム縦幅を更新する
                If clsTable.setTbGlobalData(21, "Number1", h.ToString) = False Then
                    Call LogWrite(9, "fmain.vb", "pEnd", "「画面サイズ縦」保存失敗")
                    Call ShowMsgBox(9, "「画面サイズ縦」保存失敗")
                End If
            End If

            'ブラウザを閉じる
            Call CloseBrowser(objeBrowser)

            End
        Catch ex As Exception
            ' Reached only when saving the size or closing the browser throws before End, in which
            ' case the process keeps running.
            Call LogWrite(9, "fmain.vb", "cmdEnd_Click", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub


    'インターネットを見る
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            'amazonログイン
            Call AmazonLogin(objeBrowser)
        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "Button1_Click", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    Private Sub gvMain_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvMain.CellClick
        Try
            Dim clsTable As clsTable
            Dim SYOHIN_MEASIN As String
            Dim tbl As DataTable
            Dim SKU As String
            Dim dRow As System.Data.DataRow

            clsTable = New clsTable

            'インターネットサイトを開くボタンか？
            If e.RowIndex >= 0 AndAlso gvMain.Item("SKU", e.RowIndex).Value IsNot Nothing AndAlso gvMain.Rows.Count - 2 >= e.RowIndex AndAlso e.ColumnIndex >= 0 AndAlso Not IsDBNull(gvMain.Item("SKU", e.RowIndex).Value) Then
                SKU = Trim(gvMain.Item("SKU", e.RowIndex).Value)
                ' SYOHIN_MEASIN is read for every click but used only by the link column below.
                SYOHIN_MEASIN = Trim(gvMain.Item("SYOHIN_MEASIN", e.RowIndex).Value)

                '価格更新ボタンがクリックされたか？
                If gvMain.Columns(e.ColumnIndex).Name = "MEKAKAKUBUTTAN" Then
                    '価格更新中か？
                    If getHaita() = False Then
                        ' The price dialog is refused while an update or another sub-dialog holds
                        ' the busy state.
                        Call ShowMsgBox(1, "価格更新中の時は、当画面を開くことは出来ません。")
                        Exit Sub
                    End If

                    '価格更新中、又はサブ画面起動中に設定する
                    If clsTable.setTbGlobalData(9, "Number1", "1") = False Then
                        ' If the flag cannot be set, the dialog is not opened, so the flag is
                        ' never left at 1 from this path.
                        Call LogWrite(9, "fmain.vb", "globalDataSet", "「価格更新中、又はサブ画面起動中」に変更ＤＢ更新失敗")
                        Call ShowMsgBox(9, "「価格更新中、又はサブ画面起動中」に変更ＤＢ更新失敗")
                        Exit Sub
                    End If
                    ' While this modal dialog is open, timer ticks still fire but read entry 9 as
                    ' 1 and skip the automatic update.
                    fKakakuSet.ShowDialog(objeBrowser, SKU)
                    fKakakuSet.Dispose()            ' 価格改定画面(インスタンス)の解放

                    ' Only this row's SYOHIN_MEHANI is refreshed from the database after the
                    ' dialog closes; other columns keep their shown values.
                    tbl = clsTable.getTbDetailsSettei(SKU)
                    If Not tbl Is Nothing Then
                        For Each dRow In tbl.Rows
                            ' If several rows come back for the SKU, the last one's value is the
                            ' one left in the cell.
                            gvMain.Item("SYOHIN_MEHANI", e.RowIndex).Value = dRow.Item("SYOHIN_MEHANI")
                        Next
                    End If

                    '価格更新していないに設定する
                    If clsTable.setTbGlobalData(9, "Number1", "0") = False Then
                        Call LogWrite(9, "fmain.vb", "gvMain_CellClick", "「価格更新していない」に変更ＤＢ更新失敗")
                        Call ShowMsgBox(9, "「価格更新していない」に変更ＤＢ更新失敗")
                    End If
                End If

                'インターネットサイトを開くボタンがクリックされたか？
                If gvMain.Columns(e.ColumnIndex).Name = "SYOHIN_MENAME" Then
                    ' Opens the offer-listing page built from the row's SYOHIN_MEASIN in a
                    ' separate browser window through showIE, not the automation object.
                    If Not showIE("http://www.amazon.co.jp/gp/offer-listing/" + SYOHIN_MEASIN) Then
                        Call ShowMsgBox(9, "表示失敗")
                    End If
                End If
            End If
        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "gvMain_CellClick", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Saves the per-product auto-update checkbox straight to the database when its cell changes,
    ''' outside any update run.
    ''' </summary>
    Private Sub gvMain_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvMain.CellValueChanged
        Dim clsTable As clsTable
        Dim tbl As DataTable
        Dim dRow As System.Data.DataRow
        Dim SKU As String
        Dim wMEUPDATE As String

        Try
            clsTable = New clsTable
            SKU = ""
            wMEUPDATE = "True"

            'MUPDATEチェックボックスがクリックされたか？
            If e.RowIndex >= 0 AndAlso gvMain.Columns(e.ColumnIndex).Name = "MEUPDATE" AndAlso gvMain.Rows.Count - 2 >= e.RowIndex AndAlso Not IsDBNull(gvMain.Item("SKU", e.RowIndex).Value) Then
                SKU = Trim(gvMain.Item("SKU", e.RowIndex).Value)
                ' The checkbox value is stored as its string form, "True" or "False", which is
                ' what globalDataSet compares MEUPDATE against.
                wMEUPDATE = gvMain.Item(e.ColumnIndex, e.RowIndex).Value

                ' The stored row is reloaded and only MEUPDATE is changed, so other columns keep
                ' their database values rather than the grid's.
                tbl = clsTable.getTbDetailsSettei(SKU)
                If tbl Is Nothing OrElse tbl.Rows.Count = 0 Then
                    Exit Sub
                End If
                dRow = tbl.Rows(0)
                dRow.Item("MEUPDATE") = wMEUPDATE
                ' A failed save is reported, but the grid keeps the new check state, so grid and
                ' database can differ until the next reload.
                If clsTable.setSyohin(dRow) = False Then
                    Call LogWrite(9, "fmain.vb", "gvMain_CellValueChanged", "データ保存失敗")
                    Call ShowMsgBox(9, "データ保存失敗")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "gvMain_CellValueChanged", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    Private Sub gvMain_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles gvMain.CellPainting
        Try
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso gvMain.Columns(e.ColumnIndex).Name = "SYOHIN_MENAME" Then
                ' lblDummy has no font of its own, so this takes the form's font, underlined and
                ' blue, to mark SYOHIN_MENAME as the link opened by gvMain_CellClick. The font is
                ' made once and shared by every paint.
                Static fnt As New Font(lblDummy.Font, FontStyle.Underline)
                gvMain.Item(e.ColumnIndex, e.RowIndex).Style.Font = fnt
                gvMain.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Blue
            End If
        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "gvMain_CellPainting", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    Private Sub TimerGo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerGo.Tick
        Try
            Dim clsTable As clsTable
            Dim wk As DateTime
            Dim ret As Integer
            Dim wHaita As String
            Dim wLicence As String 'ライセンス承認へスキー
            Try
                clsTable = New clsTable
                wHaita = "0"       'value=0は価格改定中ではない
                wk = DateTime.Now
                wLicence = ""

                ret = 0
                ' Nothing happens on a tick unless auto-run is checked. The timer is then stopped
                ' so no tick can re-enter while the license check or a long update runs; the outer
                ' Finally restarts it.
                If chkKakakuUpdate.Checked = True Then
                    'タイマーを止める
                    TimerGo.Enabled = False

                    'ライセンスチェックを行う
                    wLicence = clsTable.getTbGlobalData(12, "Text1")
                    ' The license is checked on each enabled tick, before the schedule. A failed
                    ' check closes the browser itself, since End skips pEnd.
                    If False = getLicense(objeBrowser, wLicence) Then
                        Call CloseBrowser(objeBrowser)
                        End
                    End If

                    '価格更新を行う
                    If getTimeStart() = False Then
                        'タイマー開始時刻になっていないため、何もしない
                        Exit Sub
                    End If
                    ' Entry 9 is read directly. A value of 1 means an update or a sub-dialog is in
                    ' progress, so this tick does nothing.
                    wHaita = clsTable.getTbGlobalData(9, "Number1")
                    If wHaita = "1" Then '価格更新中
                        Exit Sub
                    End If
                    '自動価格更新(価格更新開始ログを書き込む)
                    Call clsTable.setTbLog("自動更新開始")
                    '価格更新処理を行う
                    If globalDataSet() = False Then
                        ' A failed run is reported, and the schedule below is still advanced, so
                        ' the next run is not retried at once.
                        Call LogWrite(9, "fmain.vb", "TimerGo_Tick", "データ取得して価格変更(メイン処理)失敗")
                        Call ShowMsgBox(9, "データ取得して価格変更(メイン処理)失敗")
                    End If
                    ' If entry 13 no longer holds a date, the tick returns without scheduling, and
                    ' getTimeStart will keep returning False.
                    If IsDate(clsTable.getTbGlobalData(13, "Text1")) Then
                        wk = clsTable.getTbGlobalData(13, "Text1")
                    Else
                        Exit Sub
                    End If

                    ret = clsTable.getTbGlobalData(8, "Number1")
                    ' The next time is the stored time plus the interval, not finish time plus
                    ' interval. Example: scheduled at 10:00 with 60 minutes, a run ending at 10:20
                    ' gives 11:00. A run ending at 11:15 gives 11:00, which is past, so
                    ' setTimeStart returns 11:15 and the next tick runs at once.
                    wk = setTimeStart(wk)
                    If 1 = ret Then
                        lblStatus.Text = "次回実行時間:" + wk.ToString
                    Else
                        lblStatus.Text = ""
                    End If

                    ' Reached only after the schedule is updated; the early exits above write no
                    ' end marker.
                    Call clsTable.setTbLog("自動更新終了")
                End If
            Catch ex As Exception
                Call LogWrite(9, "fmain.vb", "TimerGo_Tick", "Exception:" + ex.Message)
                Call ShowMsgBox(9, ex.Message)
            End Try
        Finally
            'タイマーを再開する
            TimerGo.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Runs one full update pass. It returns True only when every product row was handled or the
    ''' pass was cancelled, and False on any failure or exception. The Finally clears the busy flag
    ''' and restores the buttons on every exit from the Try, including early returns.
    ''' </summary>
    Private Function globalDataSet() As Boolean
        globalDataSet = False
        Dim clsTable As clsTable
        Dim tbl As DataTable
        Dim SKU As String   'SKU
        Dim KAISUU As Integer   '改定回数
        Dim nowDay As String    '今日の日付
        Dim ret As Boolean      '戻り
        Dim RankingUpdate As Boolean    'ランキング更新
        Dim RANKING_GET_DAY As Integer  'ランキング取得フラグ
        Dim sRANKING_GET_DAY As String  'ランキング取得日付
        Dim dRow As System.Data.DataRow
        Dim MEUPDATE As String  '更新チェック
        Dim SYOHIN_RANKING As String    '商品ランキング
        Dim i As Integer

        Try
            clsTable = New clsTable
            SKU = ""
            MEUPDATE = "False"
            SYOHIN_RANKING = ""
            nowDay = Now.ToString("yyyyMMdd")
            RankingUpdate = False
            RANKING_GET_DAY = 0
            sRANKING_GET_DAY = Nothing

            '価格更新中、又はサブ画面起動中に設定する
            If clsTable.setTbGlobalData(9, "Number1", "1") = False Then
                ' A failure to set the busy flag is only reported, and the pass continues without
                ' it.
                Call LogWrite(9, "fmain.vb", "globalDataSet", "「価格更新中」に変更ＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格更新中」に変更ＤＢ更新失敗")
            End If

            '価格改定処理件数を更新する。１を増やす。
            KAISUU = clsTable.getTbGlobalData(15, "Number1")

            ' Entry 15 counts passes. It is raised before any web work, so failed or cancelled
            ' passes are counted too.
            KAISUU = KAISUU + 1
            ret = clsTable.setTbGlobalData(15, "Number1", KAISUU)
            If ret = False Then
                globalDataSet = False
                Call LogWrite(9, "fmain.vb", "globalDataSet", "価格改定回数＋１書き込み失敗失敗")
                Call ShowMsgBox(9, "価格改定回数＋１書き込み失敗")
                Exit Function
            End If

            ' The buttons are swapped so a second manual run cannot start and the cancel button
            ' works during the pass.
            cmdGetSyohin.Enabled = False
            cmdCancel.Enabled = True

            lblStatus.Text = "商品一覧取得中"
            ' Refresh repaints the form so the status text shows before the long calls that
            ' follow.
            Refresh()
            '商品一覧取得を行う
            tbl = getAccessSyohin()
            ' A login failure inside getAccessSyohin yields Nothing. The Finally still resets the
            ' flag and buttons, and the function returns False.
            If tbl Is Nothing Then
                Call LogWrite(9, "fmain.vb", "globalDataSet", "アマゾン(WEB)から出品の商品一覧取得失敗")
                Call ShowMsgBox(9, "アマゾン(WEB)から出品の商品一覧取得失敗")
                Exit Function
            End If

            ' Every stored product first has SYOHIN_DEL_FLG cleared; then each row fetched from
            ' the listing is saved below.
            For Each dRow In clsTable.getTbDetailsSettei("").Rows
                dRow.Item("SYOHIN_DEL_FLG") = False
                ret = clsTable.setSyohin(dRow)
                If ret = False Then
                    globalDataSet = False
                    Call LogWrite(9, "fmain.vb", "globalDataSet", "削除フラグクリア失敗")
                    Call ShowMsgBox(9, "削除フラグクリア失敗")
                    Exit Function
                End If
            Next

            ' The fetched rows are passed to setSyohin as they come from getMeSyohin.
            For Each dRow In tbl.Rows
                ret = clsTable.setSyohin(dRow)
                If ret = False Then
                    globalDataSet = False
                    Call LogWrite(9, "fmain.vb", "globalDataSet", "商品データ保存失敗")
                    Call ShowMsgBox(9, "商品データ保存失敗")
                    Exit Function
                End If
            Next

            'ランキング取得日設定オン
            RANKING_GET_DAY = clsTable.getTbGlobalData(14, "Number1")
            ' Entry 14 holds a switch in Number1 and, in Text1, the last day rankings were
            ' refreshed, in the same yyyyMMdd form as nowDay.
            sRANKING_GET_DAY = clsTable.getTbGlobalData(14, "Text1")
            If RANKING_GET_DAY = 1 Then
                ' When the switch is 1 and Text1 differs from today's yyyyMMdd string, every row's
                ' ranking is fetched in this pass, and today's date is saved so later passes the
                ' same day skip it.
                If sRANKING_GET_DAY <> nowDay Then
                    RankingUpdate = True
                    'ランキング取得日設定に今日の日付をセットする
                    ret = clsTable.setTbGlobalData(14, "Text1", nowDay)
                    If ret = False Then
                        globalDataSet = False
                        Call LogWrite(9, "fmain.vb", "globalDataSet", "ランキング取得日設定データ保存失敗")
                        Call ShowMsgBox(9, "ランキング取得日設定データ保存失敗")
                        Exit Function
                    End If
                End If
            End If
            ' The loop follows the fetched listing, not the database, so products missing from the
            ' listing are not processed.
            For i = 0 To tbl.Rows.Count - 1
                ' A cancel is seen only here, between rows. The loop ends, the grid is still
                ' rebuilt, and the function returns True.
                If CancelFlg = True Then
                    CancelFlg = False
                    Exit For
                End If
                ' Shows the 1-based position. For example, the third of ten rows shows
                ' 商品処理中(3/10).
                lblStatus.Text = "商品処理中(" + CStr(i + 1) + "/" + CStr(tbl.Rows.Count) + ")"
                Refresh()
                ' CStr is applied to the raw column values. A DBNull in one of them throws and
                ' ends the pass through the Catch.
                SKU = CStr(tbl.Rows(i).Item("SKU"))
                MEUPDATE = CStr(tbl.Rows(i).Item("MEUPDATE"))
                SYOHIN_RANKING = CStr(tbl.Rows(i).Item("SYOHIN_RANKING"))

                dRow = getDetails(objeBrowser, SKU)

                ' A missing detail row ends the whole pass with False and no log entry or message
                ' here.
                If dRow Is Nothing Then
                    globalDataSet = False
                    Exit Function
                End If

                ' SYOHIN_MENO stores the row's 1-based position in this pass's listing order.
                dRow.Item("SYOHIN_MENO") = i + 1
                ret = clsTable.setSyohin(dRow)
                If ret = False Then
                    globalDataSet = False
                    Call LogWrite(9, "fmain.vb", "globalDataSet", "明細データ保存失敗")
                    Call ShowMsgBox(9, "明細データ保存失敗")
                    Exit Function
                End If
                ' Rankings are fetched for all rows on the first pass of the day, and otherwise
                ' only for rows whose stored ranking is empty.
                If RankingUpdate = True Or SYOHIN_RANKING = "" Then
                    '商品ランキング取得
                    dRow = getDetailsRanking(objeBrowser, SKU)
                    '商品ランキングをデータベースに書き込む
                    If clsTable.setSyohin(dRow) = False Then
                        globalDataSet = False
                        Call LogWrite(9, "fmain.vb", "globalDataSet", "商品明細取得(ランキング)をアマゾンから取得失敗")
                        Call ShowMsgBox(9, "商品明細取得(ランキング)をアマゾンから取得失敗")
                        Exit Function
                    End If
                End If

                ' The price is edited only for rows whose MEUPDATE string is "True", which is the
                ' form gvMain_CellValueChanged writes.
                If MEUPDATE = "True" Then
                    '商品価格更新
                    ret = AmazonEdit(objeBrowser, SKU)
                    If ret = False Then
                        globalDataSet = False
                        Call LogWrite(9, "fmain.vb", "globalDataSet", "価格更新失敗:" + SKU)
                        Call ShowMsgBox(9, "価格更新失敗")
                        Exit Function
                    End If
                End If
            Next i

            ' The grid is rebuilt from the database so it shows the saved details and the new
            ' numbering.
            Call viewGrMain()
            globalDataSet = True


        Catch ex As Exception
            globalDataSet = False
            Call LogWrite(9, "fmain.vb", "globalDataSet", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        Finally
            ' A fresh clsTable is made because the Try's instance may be unassigned if its own
            ' construction threw.
            clsTable = New clsTable
            cmdGetSyohin.Enabled = True
            cmdCancel.Enabled = False


            '価格更新していないに設定する
            If clsTable.setTbGlobalData(9, "Number1", "0") = False Then
                Call LogWrite(9, "fmain.vb", "globalDataSet", "「価格更新していない」に変更ＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格更新していない」に変更ＤＢ更新失敗")
            End If
        End Try
    End Function

    ''' <summary>
    ''' Fetches the listing through the browser with up to five tries, logging in again after each
    ''' empty result. It returns Nothing on a failed login or exception; otherwise it returns the
    ''' last table fetched, which may still be empty or Nothing after five tries.
    ''' </summary>
    Private Function getAccessSyohin() As DataTable
        Dim tbl As DataTable
        Dim i As Integer
        Try
            getAccessSyohin = Nothing
            tbl = New DataTable
            ' CancelFlg is cleared at the start of each pass, so a cancel raised while no loop was
            ' running does not stop this one.
            CancelFlg = False
            For i = 1 To 5
                tbl = getMeSyohin(objeBrowser)
                If tbl Is Nothing OrElse tbl.Rows.Count = 0 Then
                    If Not AmazonLogin(objeBrowser) Then
                        Call LogWrite(9, "fmain.vb", "getAccessSyohin", "アマゾンログイン失敗")
                        Exit Function
                    End If
                    ' The wait grows with each try: 2, 4, 6, 8 and 10 seconds, up to 30 seconds in
                    ' all. DoEvents then lets the form handle pending messages.
                    System.Threading.Thread.Sleep(i * 2000)
                    Application.DoEvents()
                Else
                    Exit For
                End If
            Next
            ' If every try came back empty, the last result is returned as is, and globalDataSet
            ' either stops on Nothing or runs with zero rows.
            getAccessSyohin = tbl

        Catch ex As Exception
            getAccessSyohin = Nothing
            Call LogWrite(9, "fmain.vb", "getAccessSyohin", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Computes the next run time as lNow plus the interval in entry 4, stores it in entry 13 and
    ''' returns it. A result in the past is replaced by now. On an exception it returns lNow
    ''' unchanged and stores nothing.
    ''' </summary>
    Private Function setTimeStart(ByVal lNow As DateTime) As DateTime
        setTimeStart = lNow
        Dim clsTable As clsTable
        Dim Hun As Integer
        Dim wDate As DateTime
        Try
            clsTable = New clsTable
            wDate = lNow
            'データベースから次回更新時間を取得する

            Hun = clsTable.getTbGlobalData(4, "Number1")
            ' Example: lNow 09:00 with entry 4 at 30 gives 09:30. A zero or negative interval
            ' gives a time not after lNow.
            wDate = wDate.AddMinutes(Hun)

            ' Example: lNow 08:00, interval 30, now 09:00. Since 08:30 is past, now is used, so a
            ' late schedule runs at the next tick instead of staying in the past.
            If DateTime.Compare(DateTime.Now, wDate) > 0 Then
                wDate = DateTime.Now
            End If

            'データベースに時間をセットする
            If clsTable.setTbGlobalData(13, "Text1", wDate) = False Then
                ' A failed write is only reported. The computed time is still returned and shown,
                ' while entry 13 keeps its old value.
                Call LogWrite(9, "fmain.vb", "setTimeStart", "「価格改定次回実行日時」にセットＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格改定次回実行日時」にセットＤＢ更新失敗")
            End If

            setTimeStart = wDate

        Catch ex As Exception
            ' lNow is returned even if entry 13 was already written before the exception.
            setTimeStart = lNow
            Call LogWrite(9, "fmain.vb", "setTimeStart", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the time stored in entry 13 has been reached, and False when it has not,
    ''' when the entry is not a date, or on an exception.
    ''' </summary>
    Private Function getTimeStart() As Boolean
        getTimeStart = False
        Dim clsTable As clsTable
        Dim wDate As DateTime
        Dim wNow As DateTime
        Try
            getTimeStart = False
            clsTable = New clsTable
            wNow = DateTime.Now
            'データベースから時間をセットする
            If IsDate(clsTable.getTbGlobalData(13, "Text1")) Then
                ' The stored string is converted back to DateTime on assignment; IsDate above
                ' keeps this from throwing on a non-date.
                wDate = clsTable.getTbGlobalData(13, "Text1")
            Else
                getTimeStart = False
                Exit Function
            End If

            ' Equal times count as due. For example, a stored 10:00 with now at 10:00:00 returns
            ' True.
            If DateTime.Compare(wNow, wDate) >= 0 Then
                getTimeStart = True
            Else
                getTimeStart = False
                Exit Function
            End If
            getTimeStart = True
        Catch ex As Exception
            getTimeStart = False
            Call LogWrite(9, "fmain.vb", "getTimeStart", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Function

    'アカウント設定を行う
    Private Sub アカウントSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles アカウントSToolStripMenuItem.Click
        ' The same pattern is used by all the menu handlers: refuse while busy, set entry 9 to 1,
        ' show the modal dialog, then set entry 9 back to 0. Holding 1 while the dialog is open
        ' keeps timer ticks from starting an update behind it.
        Dim clsTable As clsTable
        Try
            clsTable = New clsTable
            '価格更新中か？
            If getHaita() = False Then
                Call ShowMsgBox(1, "価格更新中の時は、当画面を開くことは出来ません。")
                Exit Sub
            End If

            '価格更新中、又はサブ画面起動中に設定する
            If clsTable.setTbGlobalData(9, "Number1", "1") = False Then
                Call LogWrite(9, "fmain.vb", "アカウントSToolStripMenuItem_Click", "「価格更新中、又はサブ画面起動中」に変更ＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格更新中、又はサブ画面起動中」に変更ＤＢ更新失敗")
                Exit Sub
            End If

            'アカウント設定 
            fAccountMain.ShowDialog()
            ' The dialog instance is disposed so the next open gets a new form.
            fAccountMain.Dispose()

            '価格更新していないに設定する
            If clsTable.setTbGlobalData(9, "Number1", "0") = False Then
                Call LogWrite(9, "fmain.vb", "ヘルプHToolStripMenuItem_Click", "「価格更新していない」に変更ＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格更新していない」に変更ＤＢ更新失敗")
            End If

        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "アカウントSToolStripMenuItem1", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' After the price dialog closes, every row's SYOHIN_MEHANI is reloaded, since the dialog may
    ''' change many products at once.
    ''' </summary>
    Private Sub 更新価格KToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 更新価格KToolStripMenuItem.Click
        Try
            Dim clsTable As clsTable
            Dim tbl As DataTable
            Dim SKU As String
            Dim i As Integer
            Dim RowTbl As System.Data.DataRow

            clsTable = New clsTable
            SKU = ""

            '価格更新中か？
            If getHaita() = False Then
                Call ShowMsgBox(1, "価格更新中の時は、当画面を開くことは出来ません。")
                Exit Sub
            End If

            '価格更新中、又はサブ画面起動中に設定する
            If clsTable.setTbGlobalData(9, "Number1", "1") = False Then
                Call LogWrite(9, "fmain.vb", "更新価格KToolStripMenuItem_Click", "「価格更新中、又はサブ画面起動中」に変更ＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格更新中、又はサブ画面起動中」に変更ＤＢ更新失敗")
                Exit Sub
            End If
            fKakakuUpdate.ShowDialog()
            fKakakuUpdate.Dispose()

            ' After the dialog closes, SYOHIN_MEHANI is reloaded from the database for every grid
            ' row but the new-row placeholder.
            For i = 0 To gvMain.Rows.Count - 2
                ' Each grid row costs one database query, so the refresh grows with the number of
                ' products.
                SKU = gvMain.Item("SKU", i).Value
                tbl = clsTable.getTbDetailsSettei(SKU)
                If Not tbl Is Nothing Then
                    For Each RowTbl In tbl.Rows
                        gvMain.Item("SYOHIN_MEHANI", i).Value = RowTbl.Item("SYOHIN_MEHANI")
                    Next
                End If

            Next

            '価格更新していないに設定する
            If clsTable.setTbGlobalData(9, "Number1", "0") = False Then
                Call LogWrite(9, "fmain.vb", "ヘルプHToolStripMenuItem_Click", "「価格更新していない」に変更ＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格更新していない」に変更ＤＢ更新失敗")
            End If

        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "アカウントSToolStripMenuItem1", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Uses the same busy-flag pattern; the settings dialog is given the shared browser object.
    ''' </summary>
    Private Sub 詳細設定GToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 詳細設定GToolStripMenuItem1.Click
        Try
            Dim clsTable As clsTable
            clsTable = New clsTable

            '価格更新中か？
            If getHaita() = False Then
                Call ShowMsgBox(1, "価格更新中の時は、当画面を開くことは出来ません。")
                Exit Sub
            End If

            '価格更新中、又はサブ画面起動中に設定する
            If clsTable.setTbGlobalData(9, "Number1", "1") = False Then
                Call LogWrite(9, "fmain.vb", "詳細設定GToolStripMenuItem1_Click_1", "「価格更新中、又はサブ画面起動中」に変更ＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格更新中、又はサブ画面起動中」に変更ＤＢ更新失敗")
                Exit Sub
            End If
            '詳細設定画面を表示
            fSyosai.ShowDialog(objeBrowser)
            fSyosai.Dispose()            ' 詳細設定画面(インスタンス)の解放


            '価格更新していないに設定する
            If clsTable.setTbGlobalData(9, "Number1", "0") = False Then
                Call LogWrite(9, "fmain.vb", "ヘルプHToolStripMenuItem_Click", "「価格更新していない」に変更ＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格更新していない」に変更ＤＢ更新失敗")
            End If

        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "詳細設定GToolStripMenuItem1_Click_1", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the log screen under the same busy-flag pattern. It shows the entries written since
    ''' start, because load clears the log table.
    ''' </summary>
    Private Sub ログToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ログToolStripMenuItem.Click
        Try
            Dim clsTable As clsTable
            clsTable = New clsTable

            '価格更新中か？
            If getHaita() = False Then
                Call ShowMsgBox(1, "価格更新中の時は、当画面を開くことは出来ません。")
                Exit Sub
            End If

            '価格更新中、又はサブ画面起動中に設定する
            If clsTable.setTbGlobalData(9, "Number1", "1") = False Then
                Call LogWrite(9, "fmain.vb", "ログGToolStripMenuItem1_Click_1", "「価格更新中、又はサブ画面起動中」に変更ＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格更新中、又はサブ画面起動中」に変更ＤＢ更新失敗")
                Exit Sub
            End If
            fLog.ShowDialog()
            fLog.Dispose()            ' ログ画面(インスタンス)の解放


            '価格更新していないに設定する
            If clsTable.setTbGlobalData(9, "Number1", "0") = False Then
                Call LogWrite(9, "fmain.vb", "ヘルプHToolStripMenuItem_Click", "「価格更新していない」に変更ＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格更新していない」に変更ＤＢ更新失敗")
            End If

        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "ログGToolStripMenuItem1_Click_1", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    'ヘルプ画面移動
    Private Sub ヘルプHToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘルプHToolStripMenuItem.Click
        ' Shows the help dialog, which is also the one shown when the version or license check
        ' fails, under the same busy-flag pattern.
        Try
            Dim clsTable As clsTable
            clsTable = New clsTable

            '価格更新中か？
            If getHaita() = False Then
                Call ShowMsgBox(1, "価格更新中の時は、当画面を開くことは出来ません。")
                Exit Sub
            End If

            '価格更新中、又はサブ画面起動中に設定する
            If clsTable.setTbGlobalData(9, "Number1", "1") = False Then
                Call LogWrite(9, "fmain.vb", "ヘルプHToolStripMenuItem_Click", "「価格更新中、又はサブ画面起動中」に変更ＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格更新中、又はサブ画面起動中」に変更ＤＢ更新失敗")
                Exit Sub
            End If
            fHelp.ShowDialog(objeBrowser)           ' バージョン情報画面を表示
            fHelp.Dispose()                         ' バージョン情報画面(インスタンス)の解放

            '価格更新していないに設定する
            If clsTable.setTbGlobalData(9, "Number1", "0") = False Then
                Call LogWrite(9, "fmain.vb", "ヘルプHToolStripMenuItem_Click", "「価格更新していない」に変更ＤＢ更新失敗")
                Call ShowMsgBox(9, "「価格更新していない」に変更ＤＢ更新失敗")
            End If

        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "アカウントヘルプHToolStripMenuItem_Click", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the auto-run checkbox as 1 or 0 in entry 8, which load and each manual or timed run
    ''' read, and updates the status line to match.
    ''' </summary>
    Private Sub chkKakakuUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKakakuUpdate.CheckedChanged

        Try
            Dim clsTable As clsTable
            Dim lDT As DateTime     '次回実行時間

            Dim iChk As Integer     '自動更新チェック

            clsTable = New clsTable
            ' The stored time is shown only when the status line is empty, so a status written by
            ' load or a run is not replaced.
            If chkKakakuUpdate.Checked = True AndAlso lblStatus.Text = "" Then

                If Not IsDate(clsTable.getTbGlobalData(13, "Text1")) Then
                    Exit Sub
                End If
                lDT = clsTable.getTbGlobalData(13, "Text1")
                lblStatus.Text = "次回実行時間:" + lDT.ToString
            Else
                ' Turning auto-run off clears the status only when it shows a next run time, so
                ' other status messages stay.
                If lblStatus.Text.IndexOf("次回実行時間") >= 0 Then
                    lblStatus.Text = ""
                End If
            End If
            'チェックON
            If chkKakakuUpdate.Checked = True Then
                iChk = 1
            Else
                iChk = 0
            End If
            ' The setting is written even when the status part above returned nothing, except when
            ' entry 13 is not a date, where the Exit Sub skips this save.
            If clsTable.setTbGlobalData(8, "Number1", iChk.ToString) = False Then
                Call LogWrite(9, "fmain.vb", "pEnd", "「自動更新」保存失敗")
                Call ShowMsgBox(9, "「自動更新」保存失敗")
            End If
        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "chkKakakuUpdate_CheckedChanged", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds gvMain to every stored product after a pass, then reapplies layout, row heights and
    ''' colors.
    ''' </summary>
    Private Sub viewGrMain()
        Dim clsTable As clsTable
        Dim i As Integer
        Dim tbl As DataTable
        Try
            clsTable = New clsTable

            '商品一覧を作成する
            tbl = clsTable.getTbDetailsSettei("")

            gvMain.DataSource = tbl
            ' Mono's grid makes its bound columns anew on rebinding, so they are laid out again.
            gvMain.Columns.Remove("MEKAKAKUBUTTAN")
            Call setgvMain(gvMain, Me.BackColor)

            '行間を広げる
            For i = 0 To gvMain.Rows.Count - 1 'データテーブルテーブルの行数を指定
                ' Row heights are set after rebinding, because binding makes new rows at the
                ' default height.
                gvMain.Rows(i).Height = 26
            Next

            ' setColor runs last so its colors apply to the rows the new binding created.
            Call setColor(gvMain)

        Catch ex As Exception
            Call LogWrite(9, "fmain.vb", "viewGrMain", "Exception:" + ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub
End Class
