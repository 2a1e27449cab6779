Imports System.IO
Imports SHDocVw
Imports MSHTML
Imports System.Runtime.InteropServices

''' <summary>
''' Automates repricing for an Amazon seller account by driving a hidden Internet Explorer COM
''' instance: it signs in, reads the open listings page by page, scrapes each product's offer list
''' and sales rank, computes a new price and submits it through the product edit form. Scraping page
''' loads go through getHTMLDoc, which revives the browser if needed, adds a timestamp query
''' parameter, and blocks in waitCOMPLETE until the page is ready. Scraped values travel in DataRow
''' objects obtained from clsTable, whose numbered global settings (login, own store name, price
''' bounds, offsets, post-click wait) steer the scraping and pricing steps. Grid helpers format and
''' color the results, and the license and version checks gate the program against pages on a
''' separate host. Nearly every function catches its own exceptions, logs them through LogWrite, and
''' reports failure as False or Nothing rather than throwing.
''' </summary>
Module mFunction

#Region "ログ（テキスト）出力"
    ''' <summary>
    ''' ログ（テキスト）出力
    ''' </summary>
    ''' <param name="lErrLevel">エラーLEVEL</param>
    ''' <param name="lPGID">発生PGID（class名.関数名）</param>
    ''' <param name="lText">エラーMSG</param>
    ''' <returns>True: 成功、False: 失敗</returns>
    Public Function LogWrite(ByVal lErrLevel As Integer, ByVal lPGID As String, ByVal lFunctionID As String, ByVal lText As String) As Boolean

        ' Returns False only when opening or writing the file throws; a level that the filter
        ' skips still returns True, so callers treat a skipped entry as success.
        Try

            LogWrite = False
            Dim sw As StreamWriter
            Dim strData As String

            ' The selector is the literal "0", so only the first case runs: any level other than 9
            ' returns True without writing, and only level-9 entries reach the file.
            Select Case "0"
                Case "0"
                    'すべてを出力 
                    If lErrLevel <> 9 Then
                        LogWrite = True
                        Exit Function
                    End If
                Case "1"
                    '1 通常サービス
                Case "2"
                    'エラーサービス
                    If lErrLevel <> 1 Then
                        LogWrite = True
                        Exit Function
                    End If
                Case "9"
                    'すべてを出力しない
                    LogWrite = True
                    Exit Function
                Case Else
                    Exit Function
            End Select


            ' Opens LOG.TXT beside the executable in append mode with the system default code
            ' page, so each call adds a line instead of replacing the file. The line is
            ' comma-separated: local timestamp, program ID, function ID and message, ended by
            ' CRLF; commas inside the message are not escaped, so such a message yields extra
            ' fields.
            sw = New StreamWriter(Application.StartupPath + "\LOG.TXT", True, System.Text.Encoding.Default)
            strData = DateAndTime.Now.ToString()

            strData &= "," + lPGID
            strData &= "," + lFunctionID
            strData &= "," + lText
            strData &= vbCrLf

            sw.Write(strData)
            sw.Flush()
            sw.Close()


            LogWrite = True

        Catch ex As Exception
            LogWrite = False
            ' ShowMsgBox shows nothing for level 9 under its own fixed selector, so a failed write
            ' is visible only through the False result.
            ShowMsgBox(9, ex.Message)
        End Try


    End Function
#End Region

#Region "メッセージ表示"
    ''' <summary>
    ''' メッセージ表示
    ''' </summary>
    ''' <param name="lLevel"> 0:All 1:通常サービス 2,5:エラーサービス 9:nothing</param>
    ''' <param name="lText">エラーMSG</param>
    ''' <returns>True: 成功、False: 失敗</returns>
    Public Function ShowMsgBox(ByVal lLevel As Integer, ByVal lText As String) As Boolean

        ' Returns True whether or not a box was shown; False only when MessageBox.Show throws.
        Try

            ShowMsgBox = False

            ' The constant selector "0" makes only the first case run, so a box appears only for
            ' level 1; the level-9 calls made from catch blocks display nothing and rely on
            ' LogWrite instead.
            Select Case "0"
                Case "0"
                    'すべてを出力 
                    If lLevel = 1 Then
                        MessageBox.Show(lText)
                    End If
                Case "1"
                    '1 通常サービス
                    MessageBox.Show(lText)

                Case "2"
                    'エラーサービス
                    If lLevel = 9 Then
                        MessageBox.Show(lText)
                    End If
                Case "9"
                    'すべてを出力しない

            End Select
            ShowMsgBox = True

        Catch ex As Exception
            ShowMsgBox = False
            ' LogWrite and ShowMsgBox call each other only from their catch blocks; LogWrite calls
            ' back with level 9, which shows no box, so a single failure cannot bounce between
            ' them.
            LogWrite(9, "mFunction.vb", "ShowMsgBox", "Exception:" + ex.Message)
        End Try


    End Function
#End Region

#Region "ＩＥオブジェトのインスタンス作成"
    ''' <summary>
    ''' Creates a new Internet Explorer automation object into the caller's variable through ByRef,
    ''' retrying up to five times with a one-second pause after each failed attempt; returns False
    ''' only when all five attempts threw.
    ''' </summary>
    Public Function getObjeBrowser(ByRef objeBrowser As InternetExplorer) As Boolean

        Try
            getObjeBrowser = False

            Dim intI As Integer

            ' Exit For leaves intI at the successful attempt number, 1 to 5; when every attempt
            ' throws, the counter finishes at 6, which the check below uses to detect total
            ' failure.
            For intI = 1 To 5
                Try
                    objeBrowser = New InternetExplorerClass
                    Exit For
                Catch ex As Exception
                    ' Each failure waits one second before the next attempt and is logged with its
                    ' exception message.
                    System.Threading.Thread.Sleep(1000)
                    LogWrite(9, "fFunction.vb", "getObjeBrowser", "ＩＥオブジェトのインスタンス作成失敗:" & ex.Message)
                End Try
            Next
            If intI > 5 Then
                getObjeBrowser = False
                Exit Function
            End If

            getObjeBrowser = True

        Catch ex As Exception
            getObjeBrowser = False
            LogWrite(9, "mFunction.vb", "ShowMsgBox", "Exception:" & ex.Message)
        End Try
    End Function
#End Region

#Region "URLからHTMDocMentを取得"
    ''' <summary>
    ''' URLからHTMDocMentを取得1
    ''' </summary>
    ''' <param name="objeBrowser">ＩＥオブジェト</param>
    ''' <param name="lURL">URL</param>
    ''' <returns>HTMDocMent</returns>
    ''' <remarks>objeBrowser = New SHDocVw.InternetExplorerClass</remarks>
    Public Function getHTMLDoc(ByRef objeBrowser As InternetExplorer, ByVal lURL As String) As HTMLDocument

        ' Returns the loaded document, or Nothing when the browser cannot be revived within five
        ' tries, the page does not finish within waitCOMPLETE's two-minute limit, or anything
        ' throws.
        Try
            getHTMLDoc = Nothing
            ' The timestamp is taken once at entry, so the retry pauses below do not change the
            ' value added to the URL.
            Dim nowDt As DateTime = DateTime.Now
            Dim intI As Integer

            ' Setting Visible is a cheap call that throws if the COM object is Nothing or no
            ' longer usable; getObjeBrowser then replaces it through the ByRef parameter and the
            ' property is tried again, up to five times. The window stays hidden, so scraping
            ' never shows pages on screen.
            For intI = 1 To 5
                Try
                    objeBrowser.Visible = False
                    Exit For
                Catch ex As Exception
                    getObjeBrowser(objeBrowser)
                    System.Threading.Thread.Sleep(1000)
                    LogWrite(9, "fFunction.vb", "getHTMLDoc", "ＩＥオブジェトのインスタンス作成:" & ex.Message)

                End Try
            Next
            ' intI is 6 only when all five attempts failed.
            If intI > 5 Then
                Exit Function
            End If

            'ＵＲＬに現在時間を付加　画面整合性の為
            If lURL.IndexOf("?") = -1 Then
                lURL &= "?test1=" & nowDt.ToString("yyyyMMddHHmmss")
            Else
                lURL &= "&test1=" & nowDt.ToString("yyyyMMddHHmmss")
            End If

            ' Navigate returns at once; waitCOMPLETE blocks until the page reports ready, and a
            ' timeout leaves the result Nothing.
            objeBrowser.Navigate(lURL)
            If Not waitCOMPLETE(objeBrowser) Then Exit Function
            getHTMLDoc = objeBrowser.Document
        Catch ex As Exception
            getHTMLDoc = Nothing
            LogWrite(9, "mFunction.vb", "getHTMLDoc", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try

    End Function
#End Region

#Region "URLからHTMDocMentを取得"
    ''' <summary>
    ''' URLからHTMDocMentを取得2
    ''' </summary>
    ''' <param name="objeBrowser">ＩＥオブジェト</param>
    ''' <returns>True: 成功、False: 失敗</returns>
    ''' <remarks>objeBrowser = New SHDocVw.InternetExplorerClass</remarks>
    Public Function waitCOMPLETE(ByRef objeBrowser As InternetExplorer) As Boolean

        ' Polls the browser until it reports ReadyState 4 and is no longer Busy, returning True,
        ' or gives up after two minutes and returns False.
        Try
            waitCOMPLETE = False
            'ブラウザが閲覧可能となるまで待機
            Dim timeA As Date
            Dim suTime As TimeSpan
            suTime = New TimeSpan(0, 2, 0) '2分の時間加算
            timeA = Date.Now

            'ブラウザがロード中はループ
            Application.DoEvents()
            While (objeBrowser.ReadyState <> 4) Or objeBrowser.Busy = True  '4はInternetExplorer.READYSTATE_COMPLETEの値
                System.Threading.Thread.Sleep(50) 'ループし過ぎない様に小休止
                Application.DoEvents()
                ' Elapsed time is measured from timeA, set once before the loop, so a page that
                ' keeps switching between busy and idle still counts toward the same limit.
                If (Date.Now - timeA) > suTime Then
                    waitCOMPLETE = False
                    Exit Function
                End If
            End While

            waitCOMPLETE = True
        Catch ex As Exception
            waitCOMPLETE = False
            LogWrite(9, "mFunction.vb", "waitCOMPLETE", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try


    End Function
#End Region

#Region "インターネットエクスプローラーを閉じる"
    ''' <summary>
    ''' インターネットエクスプローラーを閉じる
    ''' </summary>
    ''' <param name="objeBrowser">ＩＥオブジェト</param>
    ''' <returns></returns>
    ''' <remarks>IEを閉じる</remarks>
    Public Function CloseBrowser(ByRef objeBrowser As InternetExplorer) As Boolean

        ' First sleeps for the milliseconds in global setting 18 (Number1), the same wait used
        ' after button clicks, then quits and releases the browser and clears the caller's
        ' variable through ByRef.
        Try
            CloseBrowser = False
            Dim clsT18 As New clsTable()
            ' CInt throws if the setting is not numeric, which skips the quit and returns False
            ' with the browser still open.
            Dim intT18 As Integer = CInt(clsT18.getTbGlobalData(18, "Number1"))
            System.Threading.Thread.Sleep(intT18)

            If Not objeBrowser Is Nothing Then
                objeBrowser.Quit()
                ' ReleaseComObject drops the runtime wrapper's reference now instead of at garbage
                ' collection, and setting the ByRef variable to Nothing keeps the caller from
                ' using the released object; a browser that is already Nothing is accepted and
                ' still returns True.
                Marshal.ReleaseComObject(objeBrowser)
                objeBrowser = Nothing
            End If
            Application.DoEvents()
            CloseBrowser = True
        Catch ex As Exception
            CloseBrowser = False
            LogWrite(9, "mFunction.vb", "CloseBrowser", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try
    End Function
#End Region

#Region "InternetExplorerからURLを開く"
    ''' <summary>
    ''' InternetExplorerからURLを開く
    ''' </summary>
    ''' <param name="lURL">開くURL</param>
    ''' <returns>True: 成功、False: 失敗</returns>
    Public Function showIE(ByVal lURL As String) As Boolean

        ' Opens a separate, visible Internet Explorer window through late binding and leaves it to
        ' the user; the reference is dropped without Quit, so the window stays open and the
        ' scraping functions never see it.
        Try
            showIE = False
            Dim myIE As Object 'InternetExplorer.Application
            ' CreateObject resolves the ProgID at run time, so this path does not use the SHDocVw
            ' types used elsewhere in the module.
            myIE = CreateObject("InternetExplorer.Application")
            myIE.Visible = True
            myIE.Navigate(lURL)
            myIE = Nothing
            showIE = True
        Catch ex As Exception
            showIE = False
            LogWrite(9, "mFunction.vb", "showIE", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try
    End Function
#End Region

#Region "アマゾンログイン"
    ''' <summary>
    ''' Fills in the seller sign-in form and submits it. The result reflects only whether the steps
    ''' threw: a missing field, a missing button or a rejected sign-in still returns True.
    ''' </summary>
    Public Function AmazonLogin(ByRef objeBrowser As InternetExplorer) As Boolean

        Try
            AmazonLogin = False
            Dim clsT As New clsTable
            ' Global settings 1 and 2 (Text1) supply the account ID and password, and setting 18
            ' (Number1) the post-click wait in milliseconds.
            Dim hLoginID As String = clsT.getTbGlobalData(1, "Text1")
            Dim hPassword As String = clsT.getTbGlobalData(2, "Text1")

            Dim intT18 As Integer = CInt(clsT.getTbGlobalData(18, "Number1"))

            Dim web As HTMLDocument
            Dim collBUTTON As IHTMLElementCollection
            Dim objBUTTON As IHTMLElement
            Dim strName As String

            ' If the page cannot be loaded, web is Nothing and the next line throws, which the
            ' catch turns into False.
            web = getHTMLDoc(objeBrowser, "https://sellercentral.amazon.co.jp/gp/sign-in/sign-in.html/ref=xx_login_lgin_login")

            ' The same input collection is scanned twice, once for the field named email and once
            ' for password, each loop stopping at its first match; getAttribute with flag 0
            ' matches the attribute name without regard to case.
            collBUTTON = web.getElementsByTagName("input")
            For Each objBUTTON In collBUTTON
                If Not objBUTTON.getAttribute("name", 0) Is Nothing Then
                    strName = objBUTTON.getAttribute("name", 0).ToString()
                    If strName = "email" Then
                        objBUTTON.setAttribute("value", hLoginID, 1)
                        Exit For
                    End If
                End If
            Next

            For Each objBUTTON In collBUTTON
                If Not objBUTTON.getAttribute("name", 0) Is Nothing Then
                    strName = objBUTTON.getAttribute("name", 0).ToString()
                    If strName = "password" Then
                        objBUTTON.setAttribute("value", hPassword, 1)
                        Exit For
                    End If
                End If
            Next

            ' The submit button is found by name among button elements. The fixed sleep runs
            ' before waitCOMPLETE, so the wait applies to the page loaded by the click rather than
            ' to the sign-in page already shown.
            collBUTTON = web.getElementsByTagName("button")
            For Each objBUTTON In collBUTTON
                If Not objBUTTON.getAttribute("name", 0) Is Nothing Then
                    strName = objBUTTON.getAttribute("name", 0).ToString()
                    If strName = "sign-in-button" Then
                        Application.DoEvents()
                        objBUTTON.click()
                        System.Threading.Thread.Sleep(intT18)
                        Application.DoEvents()
                        waitCOMPLETE(objeBrowser)
                        Exit For
                    End If
                End If
            Next

            AmazonLogin = True
        Catch ex As Exception
            AmazonLogin = False
            LogWrite(9, "mFunction.vb", "AmazonLogin", "Exception:" + ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try
    End Function
#End Region

#Region "出品中商品情報の取得"
    ''' <summary>
    ''' 出品中商品情報の取得
    ''' </summary>
    ''' <param name="objeBrowser">ＩＥオブジェト</param>
    ''' <returns>出品中商品情報のDataTable
    ''' </returns>
    Public Function getMeSyohin(ByRef objeBrowser As InternetExplorer) As DataTable

        ' Walks the open-listings summary one results page at a time and turns each listed product
        ' into a row of a table with the stored detail columns. New SKUs get default settings;
        ' SKUs already stored reuse their saved row, with name, date and quantity cleared so the
        ' page refreshes them. Returns the table, or Nothing on any exception.
        Try

            getMeSyohin = Nothing
            Dim dt As DataTable = Nothing '商品情報
            Dim web As HTMLDocument

            ' intTR counts TR and TD elements after the subToolBar marker, and the four intSYOHIN_
            ' positions record where the header cells for ASIN, title, open date and quantity fell
            ' in that count; intTD later counts cells after each SKU input and is matched against
            ' those positions.
            Dim intTR As Integer = 0
            Dim intTD As Integer = 0
            Dim intNo As Integer = 1
            Dim blGet As Boolean = False
            Dim lTbDetailsSettei As New clsTable
            Dim dtTbDetailsSettei As DataTable
            Dim strSKU As String = ""
            Dim blFirst As Boolean = True
            Dim drB As DataRow = Nothing

            Dim intSYOHIN_MEASIN As Integer = 0
            Dim intSYOHIN_MENAME As Integer = 0
            Dim intSYOHIN_MEYMD As Integer = 0
            Dim intSYOHIN_MESURYO As Integer = 0


            ' The call is used here to obtain a table with the stored columns; its rows are
            ' cleared so the result starts empty.
            dt = lTbDetailsSettei.getTbDetailsSettei("9999999")
            dt.Clear()
            'すべての出品中データを取得する
            Dim PagingNo As Integer
            ' Pages are requested with searchPageOffset 1, 2, 3 and so on; the loop ends at the
            ' first page that fails to load or adds no complete row, so 99999 only bounds the
            ' loop.
            For PagingNo = 1 To 99999
                blGet = False
                ' A blank row is prepared before each page so cells read before the first SKU
                ' input have somewhere to go; it is added only once it holds every required value.
                drB = dt.NewRow
                web = getHTMLDoc(objeBrowser, "https://sellercentral.amazon.co.jp/myi/search/OpenListingsSummary?searchPageOffset=" & PagingNo.ToString)
                If web Is Nothing Then
                    Exit For
                End If
                ' Elements are visited in document order through body.all with late binding, so
                ' tagName, getAttribute and innerText are resolved at run time for any element
                ' type.
                For Each obj In web.body.all
                    If obj.tagName = "TR" Or obj.tagName = "TD" Then
                        '商品開始
                        If obj.getAttribute("className") IsNot Nothing Then
                            If obj.getAttribute("className").ToString() = "subToolBar" Then
                                intTR = 1
                                Continue For
                            End If
                        End If
                        'ASIN/ISBN
                        If obj.getAttribute("id") IsNot Nothing Then
                            ' These ids mark header cells; recording intTR here, before the
                            ' increment below, fixes each column's position relative to the
                            ' subToolBar marker.
                            If obj.getAttribute("id").ToString() = "itemSummaryASIN" Then
                                intSYOHIN_MEASIN = intTR
                            End If
                        End If

                        '商品名
                        If obj.getAttribute("id") IsNot Nothing Then
                            If obj.getAttribute("id").ToString() = "itemSummaryTitle" Then
                                intSYOHIN_MENAME = intTR
                            End If
                        End If
                        '出品日
                        If obj.getAttribute("id") IsNot Nothing Then
                            If obj.getAttribute("id").ToString() = "openListingsDateOpened" Then
                                intSYOHIN_MEYMD = intTR
                            End If
                        End If
                        '数量
                        If obj.getAttribute("id") IsNot Nothing Then
                            If obj.getAttribute("id").ToString() = "itemSummaryQuantity" Then
                                intSYOHIN_MESURYO = intTR
                            End If
                        End If

                        intTR += 1
                    End If
                    ' An element named sku carries the listing's SKU in its value and starts a new
                    ' product: intTD is set to 2 so the following cells are counted from there.
                    ' When its value is Nothing the element is skipped, with intTD already reset.
                    If obj.getAttribute("name") IsNot Nothing AndAlso obj.getAttribute("name").ToString() = "sku" Then
                        intTD = 2
                        If Not obj.getAttribute("value") Is Nothing Then
                            strSKU = obj.getAttribute("value")
                        Else
                            Continue For
                        End If
                        ' A SKU with no stored row is filled with defaults: update flag on, price
                        ' mode 9 (common range), 9999999 for the unset price bounds, empty text,
                        ' zero numbers and fifteen empty competitor slots; setSyohinMeHaniDR then
                        ' writes the range text from those defaults. A stored SKU keeps its price
                        ' settings and scraped competitor data and clears only name, date and
                        ' quantity.
                        dtTbDetailsSettei = lTbDetailsSettei.getTbDetailsSettei(strSKU)
                        If dtTbDetailsSettei.Rows.Count = 0 Then
                            blFirst = True
                            drB("SKU") = strSKU
                            drB("MEUPDATE") = True
                            drB("KOTEIHENDONO") = "9"
                            drB("KOTEIKAKAKU") = 9999999
                            drB("HENDOLOW") = 9999999
                            drB("HENDOHIGH") = 9999999

                            drB("MEID") = ""
                            drB("SYOHIN_MEASIN") = ""
                            drB("SYOHIN_MENAME") = ""
                            drB("SYOHIN_MEYMD") = ""
                            drB("SYOHIN_MESURYO") = 0
                            drB("SYOHIN_MEKAKAKU") = 0
                            drB("SYOHIN_MESORYO") = 0
                            drB("SYOHIN_MECONDITION") = ""
                            ' A failure is only reported at level 1 and the row is still used.
                            If setSyohinMeHaniDR(drB) = False Then
                                ShowMsgBox(1, "改定価格範囲設定(DataRow)")
                            End If

                            drB("SYOHIN_RANKING") = ""
                            'SYOHIN_KAKAKU1～15
                            'SYOHIN_SORYO1～15
                            'SYOHIN_CONDITION1～15
                            'SYOHIN_KAKAKU_TENPONAM1～15
                            For intI As Integer = 1 To 15
                                drB("SYOHIN_KAKAKU" & intI) = 0
                                drB("SYOHIN_SORYO" & intI) = 0
                                drB("SYOHIN_CONDITION" & intI) = ""
                                drB("SYOHIN_KAKAKU_TENPONAM" & intI) = ""
                            Next
                        Else
                            blFirst = False
                            drB = dtTbDetailsSettei.Rows(0)
                            drB("SYOHIN_MENAME") = ""
                            drB("SYOHIN_MEYMD") = ""
                            drB("SYOHIN_MESURYO") = 0

                        End If
                        ' intNo numbers products in the order they are completed, since it rises
                        ' only when a row is added; every product found here is also flagged
                        ' SYOHIN_DEL_FLG True.
                        drB("SYOHIN_MENO") = intNo
                        drB("SYOHIN_DEL_FLG") = True


                    Else
                        ' After a SKU input, each TD and the quantity INPUT is compared with the
                        ' header positions. Example: if the title header was the fourth counted
                        ' element, intSYOHIN_MENAME is 4; intTD starts at 2, the first TD is
                        ' checked as 2, the second as 3, and the third, checked as 4, has its text
                        ' copied into SYOHIN_MENAME.
                        If intTD <> 0 And (obj.tagName = "TD" Or obj.tagName = "INPUT") Then

                            Select Case intTD
                                Case intSYOHIN_MEASIN
                                    If Not obj.innerText Is Nothing Then
                                        drB("SYOHIN_MEASIN") = Trim(obj.innerText)
                                    Else
                                        'ヌル
                                    End If
                                Case intSYOHIN_MENAME
                                    If Not obj.innerText Is Nothing Then
                                        drB("SYOHIN_MENAME") = obj.innerText
                                    Else
                                        'ヌル
                                    End If

                                Case intSYOHIN_MEYMD
                                    If Not obj.innerText Is Nothing Then
                                        drB("SYOHIN_MEYMD") = obj.innerText
                                    Else
                                        'ヌル
                                    End If

                                Case intSYOHIN_MESURYO
                                    ' The quantity position accepts only an INPUT with a numeric
                                    ' value. A TD landing on that position takes Continue For,
                                    ' skipping both its own increment and the completion check, so
                                    ' intTD stays put until the input inside the cell arrives and
                                    ' advances intTD itself.
                                    If obj.getAttribute("value") IsNot Nothing AndAlso obj.tagName = "INPUT" AndAlso IsNumeric(obj.getAttribute("value").ToString) Then
                                        intTD += 1
                                        drB("SYOHIN_MESURYO") = obj.getAttribute("value").ToString
                                    Else
                                        Continue For
                                    End If
                            End Select

                            If obj.tagName = "TD" Then intTD += 1
                        End If

                        ' A row is complete only when SKU, ASIN, title, open date and a quantity
                        ' other than 0 are all filled, so a listing with quantity 0 is never
                        ' added. The check runs after every non-SKU element, so a row is added as
                        ' soon as its last required value arrives.
                        If drB("SKU").ToString() = "" _
                            OrElse drB("SYOHIN_MEASIN").ToString() = "" _
                            OrElse drB("SYOHIN_MENAME").ToString() = "" _
                            OrElse drB("SYOHIN_MEYMD").ToString() = "" _
                            OrElse drB("SYOHIN_MESURYO").ToString() = "0" Then

                        Else
                            blGet = True
                            If blFirst = True Then
                                ' A row from dt.NewRow is added directly, while a stored row
                                ' belongs to another table and is copied in with ImportRow,
                                ' because a DataRow can belong to only one table.
                                dt.Rows.Add(drB)
                            Else
                                dt.ImportRow(drB)
                            End If
                            ' A fresh row replaces drB, and its empty SKU keeps the check above
                            ' from adding anything until the next SKU input.
                            drB = dt.NewRow

                            intNo += 1
                        End If

                    End If
                Next

                ' A page that completed no row is treated as the end of the listing.
                If blGet = False Then
                    '出力しない完了
                    Exit For
                End If

            Next

            getMeSyohin = dt

        Catch ex As Exception
            getMeSyohin = Nothing
            LogWrite(9, "mFunction.vb", "getMeSyohin", "Exception:" + ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try
    End Function
#End Region

#Region "商品詳細ランキング取得"
    ''' <summary>
    ''' 商品詳細ランキング取得
    ''' </summary>
    ''' <param name="objeBrowser">ＩＥオブジェト</param>
    ''' <param name="lSKU">SKU（Amazonの商品キー）</param>
    ''' <returns>商品詳細ランキングのDataRow
    ''' </returns>
    Public Function getDetailsRanking(ByRef objeBrowser As InternetExplorer, ByVal lSKU As String) As DataRow

        ' Reads the sales rank from the product page for the stored ASIN of lSKU and writes it
        ' into SYOHIN_RANKING of the stored row, which is returned. Returns Nothing when the SKU
        ' is not stored, the page does not load or anything throws; when no SalesRank element
        ' holds 位, the row comes back unchanged.
        Try

            getDetailsRanking = Nothing
            Dim web As HTMLDocument 'Amazon商品ページ
            Dim lTbDetailsSettei As New clsTable
            Dim dtTbDetailsSettei As DataTable
            Dim drB As DataRow

            Dim strSYOHIN_MEASIN As String
            Dim strSYOHIN_MERANK As String = ""

            dtTbDetailsSettei = lTbDetailsSettei.getTbDetailsSettei(lSKU)

            If dtTbDetailsSettei.Rows.Count = 0 Then
                Exit Function
            Else
                drB = dtTbDetailsSettei.Rows(0)
                strSYOHIN_MEASIN = drB("SYOHIN_MEASIN").ToString
            End If

            web = getHTMLDoc(objeBrowser, "http://www.amazon.co.jp/gp/product/" & strSYOHIN_MEASIN)

            If web Is Nothing Then
                Exit Function
            End If

            ' Only the first SalesRank element whose text contains 位 is used; Exit For stops the
            ' scan there.
            For Each obj In web.body.all

                If Not obj.getAttribute("id") Is Nothing AndAlso obj.getAttribute("id").ToString = "SalesRank" Then
                    strSYOHIN_MERANK = obj.innerText
                    'Amazon ベストセラー商品ランキング:
                    strSYOHIN_MERANK = strSYOHIN_MERANK.Replace("Amazon ベストセラー商品ランキング:", "")
                    strSYOHIN_MERANK = strSYOHIN_MERANK.Replace("-", "")
                    strSYOHIN_MERANK = strSYOHIN_MERANK.Replace(",", "")

                    If InStr(strSYOHIN_MERANK, "位") > 0 Then

                        strSYOHIN_MERANK = Left(strSYOHIN_MERANK, InStr(strSYOHIN_MERANK, "位"))

                        ' IsNumeric tests one character at a time; Exit For follows the
                        ' reassignment at once, so shortening the string inside the loop has no
                        ' further effect.
                        For intI As Integer = 1 To Len(strSYOHIN_MERANK)
                            If IsNumeric(Mid(strSYOHIN_MERANK, intI, 1)) Then
                                strSYOHIN_MERANK = Mid(strSYOHIN_MERANK, intI, Len(strSYOHIN_MERANK))
                                Exit For
                            End If
                        Next
                        strSYOHIN_MERANK = strSYOHIN_MERANK.Trim
                        drB("SYOHIN_RANKING") = strSYOHIN_MERANK
                        Exit For
                    End If
                End If
            Next
            getDetailsRanking = drB

        Catch ex As Exception
            getDetailsRanking = Nothing
            LogWrite(9, "mFunction.vb", "getDetailsRanking", "Exception:" + ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try

    End Function
#End Region

#Region "商品詳細取得"
    ''' <summary>
    ''' 商品詳細取得
    ''' </summary>
    ''' <param name="objeBrowser">ＩＥオブジェト</param>
    ''' <param name="lSKU">SKU（Amazonの商品キー）</param>
    ''' <returns>商品詳細のDataRow
    ''' </returns>
    Public Function getDetails(ByRef objeBrowser As InternetExplorer, ByVal lSKU As String) As DataRow

        ' Scrapes the offer list for the stored ASIN of lSKU: offers on the first page fill up to
        ' fifteen numbered price, shipping, condition and store-name slots, and the offer whose
        ' store name equals the own store name supplies SYOHIN_MEKAKAKU, SYOHIN_MESORYO and
        ' SYOHIN_MECONDITION. Later pages are read only to find that own offer. Returns the
        ' updated stored row, or Nothing when the SKU is not stored, a page fails to load or
        ' anything throws.
        Try
            getDetails = Nothing
            Dim web As HTMLDocument 'Amazon商品ページ
            Dim lTbDetailsSettei As New clsTable
            Dim dtTbDetailsSettei As DataTable

            Dim intT As Integer = 0
            Dim strTenpoName As String = ""
            Dim strSYOHIN_MECONDITION As String = ""
            Dim strVal As String = ""
            Dim intA As Integer
            Dim drB As DataRow = Nothing
            Dim strSYOHIN_MEASIN As String = ""

            Dim intSYOHIN_MEKAKAKU As Integer = 0
            Dim intSYOHIN_MESORYO As Integer = 0

            Dim intTenpoNameType As Integer = 0

            Dim blTenpoNameMeget As Boolean = False

            Dim lngFind As Long = 0
            Dim strMeTenpoName As String = ""

            ' Global setting 3 (Text1) holds the own store name compared with each offer's seller
            ' below.
            strMeTenpoName = lTbDetailsSettei.getTbGlobalData(3, "Text1")

            dtTbDetailsSettei = lTbDetailsSettei.getTbDetailsSettei(lSKU)

            If dtTbDetailsSettei.Rows.Count = 0 Then
                Exit Function
            Else
                drB = dtTbDetailsSettei.Rows(0)
                strSYOHIN_MEASIN = drB("SYOHIN_MEASIN").ToString

            End If
            '出品データ
            Dim intPaging As Integer
            ' Each page holds up to fifteen offers, so startIndex is intPaging times 15: 0, 15, 30
            ' and so on. intA is the 1-based slot of the offer being read on the current page, and
            ' blTenpoNameMeget limits the own-offer copy to the first match on each page.
            For intPaging = 0 To 999 '1～999
                intA = 1
                blTenpoNameMeget = False
                '次のデータ
                intT = intPaging * 15
                web = getHTMLDoc(objeBrowser, "http://www.amazon.co.jp/gp/offer-listing/" & strSYOHIN_MEASIN & "/ref=olp_page_2?ie=UTF8&shipPromoFilter=0&startIndex=" & intT & "&sort=sip&me=&condition=all")
                If web Is Nothing Then
                    Exit Function
                End If
                For Each obj In web.body.all
                    ' Price, shipping and condition are written into slot intA, and the
                    ' sellerInformation element then closes the slot by advancing intA; the last
                    ' values seen are the ones the own-store check copies.
                    If obj.tagName = "SPAN" OrElse obj.tagName = "DIV" OrElse obj.tagName = "UL" OrElse obj.tagName = "IMG" Then
                        '価格
                        If obj.getAttribute("classname") IsNot Nothing AndAlso obj.getAttribute("classname").ToString() = "price" Then
                            ' The intA guard stops writes once fifteen offers have been closed, so
                            ' no slot beyond 15 is addressed.
                            If intA <= 15 Then
                                ' The yen sign with its space, commas and plus signs are stripped,
                                ' and a value that still is not numeric is stored as 9999999.
                                ' Slots are written only on the first page, but intSYOHIN_MEKAKAKU
                                ' always holds the latest price seen so it can be copied when the
                                ' own store appears.
                                strVal = CStr(obj.innerText.Replace("￥ ", "").Replace(",", "").Replace("+", "").Trim)
                                If IsNumeric(strVal) = True Then
                                    If intPaging = 0 Then
                                        drB("SYOHIN_KAKAKU" & intA) = strVal
                                    End If
                                    intSYOHIN_MEKAKAKU = CInt(strVal)
                                Else
                                    If intPaging = 0 Then
                                        drB("SYOHIN_KAKAKU" & intA) = 9999999
                                    End If
                                    intSYOHIN_MEKAKAKU = 9999999
                                End If
                            End If
                        End If

                        ' Shipping is handled the same way as price, with 9999999 for a
                        ' non-numeric value.
                        If obj.getAttribute("classname") IsNot Nothing AndAlso obj.getAttribute("classname").ToString() = "price_shipping" Then
                            If intA <= 15 Then
                                strVal = CStr(obj.innerText.Replace("￥ ", "").Replace(",", "").Replace("+", "").Trim)
                                If IsNumeric(strVal) = True Then
                                    If intPaging = 0 Then
                                        drB("SYOHIN_SORYO" & intA) = strVal
                                    End If
                                    intSYOHIN_MESORYO = CInt(strVal)
                                Else
                                    If intPaging = 0 Then
                                        drB("SYOHIN_SORYO" & intA) = 9999999
                                    End If
                                    intSYOHIN_MESORYO = 9999999
                                End If
                            End If
                        End If

                        If obj.getAttribute("classname") IsNot Nothing AndAlso obj.getAttribute("classname").ToString() = "supersaver" Then
                            If intA <= 15 Then
                                ' Offers with this text set the slot's shipping to 0; the text
                                ' must match exactly, including the trailing 詳細.
                                If obj.innerText = "通常配送無料 詳細" Then
                                    If intPaging = 0 Then
                                        drB("SYOHIN_SORYO" & intA) = "0"
                                    End If
                                    intSYOHIN_MESORYO = 0
                                End If
                            End If
                        End If

                        If obj.getAttribute("classname") IsNot Nothing AndAlso obj.getAttribute("classname").ToString() = "condition" Then
                            If intA <= 15 Then
                                ' The 中古品 and コレクター商品 prefixes are removed so the stored condition
                                ' is the bare grade, such as 良い or 非常に良い, that AmazonEdit
                                ' compares.
                                strVal = CStr(obj.innerText.Replace("中古品 - ", "").Trim)
                                strVal = strVal.Replace("コレクター商品 - ", "").Trim
                                If intPaging = 0 Then
                                    drB("SYOHIN_CONDITION" & intA) = strVal
                                End If
                                strSYOHIN_MECONDITION = strVal
                            End If
                        End If

                        If obj.getAttribute("classname") IsNot Nothing AndAlso obj.getAttribute("classname").ToString() = "sellerInformation" Then

                            If intA <= 15 Then

                                ' The store name is the text before 出品者の評価 once the 出品者: label and
                                ' apostrophes are removed. When that marker is missing, the name
                                ' is left empty and intTenpoNameType is set to 1 so a later IMG
                                ' can supply it. Each sellerInformation element advances intA, so
                                ' a value of 16 means fifteen offers were read.
                                strVal = CStr(obj.innerText.Replace("出品者: ", "").Replace("'", "").trim)
                                lngFind = strVal.IndexOf("出品者の評価")
                                '値が見つからないときは、-1を返す
                                If lngFind < 0 Then
                                    strVal = ""
                                    intTenpoNameType = 1
                                Else
                                    strVal = Left(strVal, CInt(lngFind)).Trim
                                End If

                                If intPaging = 0 Then
                                    drB("SYOHIN_KAKAKU_TENPONAM" & intA) = strVal
                                End If
                                strTenpoName = strVal
                                intA += 1
                            End If
                        End If

                        '※店舗名metaがないのがある。
                        '有り合ったなのを使う。
                        If strTenpoName = "" AndAlso obj.tagName = "IMG" AndAlso intTenpoNameType = 2 Then
                            intTenpoNameType = 0
                            If Not obj.getAttribute("ALT") Is Nothing Then
                                strTenpoName = obj.getAttribute("ALT").ToString()

                                If intPaging = 0 AndAlso intA <= 16 Then

                                    drB("SYOHIN_KAKAKU_TENPONAM" & intA - 1) = strTenpoName
                                End If

                            End If
                        End If
                        If intTenpoNameType = 1 Then intTenpoNameType = 2
                        ' strTenpoName keeps its value across elements, so this check fires on the
                        ' element that set the name. Values of 0 or empty are not copied, leaving
                        ' whatever the stored row already held.
                        If strTenpoName = strMeTenpoName AndAlso blTenpoNameMeget = False Then
                            blTenpoNameMeget = True
                            If intSYOHIN_MEKAKAKU <> 0 Then
                                drB("SYOHIN_MEKAKAKU") = intSYOHIN_MEKAKAKU
                            End If
                            If intSYOHIN_MESORYO <> 0 Then
                                drB("SYOHIN_MESORYO") = intSYOHIN_MESORYO
                            End If
                            If strSYOHIN_MECONDITION <> "" Then
                                drB("SYOHIN_MECONDITION") = strSYOHIN_MECONDITION
                            End If
                        End If
                    End If
                Next



                ' On the first page, slots from intA to 15 that no offer filled are reset; with
                ' nine offers intA ends at 10, so slots 10 to 15 are cleared and competitors from
                ' an earlier scrape do not remain.
                If intPaging = 0 Then
                    For intT = intA To 15
                        drB("SYOHIN_KAKAKU" & intT) = 0
                        drB("SYOHIN_SORYO" & intT) = 0
                        drB("SYOHIN_CONDITION" & intT) = ""
                        drB("SYOHIN_KAKAKU_TENPONAM" & intT) = ""

                    Next
                End If

                ' Paging stops when the page held fewer than fifteen offers (intA is not 16) or
                ' when the own price, shipping and condition are all set, values kept from an
                ' earlier scrape included; only a full page with the own offer still incomplete
                ' leads to the next page.
                If intA <> 16 OrElse (drB("SYOHIN_MEKAKAKU") <> 0 AndAlso drB("SYOHIN_MESORYO") <> 0 AndAlso drB("SYOHIN_MECONDITION") <> "") Then
                    Exit For
                Else
                    Continue For
                End If
            Next

            getDetails = drB

        Catch ex As Exception
            getDetails = Nothing
            LogWrite(9, "mFunction.vb", "getDetails", "Exception:" + ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try

    End Function
#End Region

#Region "改定価格範囲設定(DataTable)"
    ''' <summary>
    ''' 改定価格範囲設定(DataTable)
    ''' </summary>
    ''' <param name="lDatatable">設定対象のDataTable</param>
    ''' <returns>True: 変換成功、False: 変換失敗</returns>
    Public Function setSyohinMeHaniDT(ByRef lDatatable As DataTable) As Boolean

        ' Applies setSyohinMeHaniDR to each row in order and stops at the first row that fails,
        ' returning False with the earlier rows already updated.
        Try
            setSyohinMeHaniDT = False
            Dim dr As DataRow
            For Each dr In lDatatable.Rows
                If setSyohinMeHaniDR(dr) = False Then
                    LogWrite(9, "mFunction.vb", "setSyohinMeHaniDT", "改定価格範囲設定(DataRow)の設定に失敗しました。")
                    ShowMsgBox(1, "改定価格範囲設定(DataRow)の設定に失敗しました。")
                    Exit Function
                End If
            Next
            setSyohinMeHaniDT = True
        Catch ex As Exception
            setSyohinMeHaniDT = False
            LogWrite(9, "mFunction.vb", "setSyohinMeHaniDT", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try

    End Function
#End Region

#Region "改定価格範囲設定(DataRow)"
    ''' <summary>
    ''' 改定価格範囲設定(DataRow)
    ''' </summary>
    ''' <param name="lRow">設定対象のDataRow</param>
    ''' <returns>True: 変換成功、False: 変換失敗</returns>
    Public Function setSyohinMeHaniDR(ByRef lRow As DataRow) As Boolean

        ' Builds the display text of a row's repricing range from its price mode and writes it to
        ' SYOHIN_MEHANI: mode 1 shows the fixed price, mode 2 the row's own low and high bounds,
        ' mode 9 the common bounds from global settings 5 and 6, and any other mode an empty
        ' string.
        Try
            setSyohinMeHaniDR = False
            Dim lTbGlobalData As New clsTable
            Dim strMeHani As String
            Dim intCommonLowPrice As Integer
            Dim intCommonHighPrice As Integer
            Dim intKotei As Integer = 9
            Dim intKoteiKakaku As Integer = 9999999
            Dim intHendoLow As Integer = 9999999
            Dim intHendoHigh As Integer = 9999999

            intCommonLowPrice = CInt(lTbGlobalData.getTbGlobalData(5, "Number1"))
            intCommonHighPrice = CInt(lTbGlobalData.getTbGlobalData(6, "Number1"))

            ' DataRow column lookup by name ignores case, so these read the columns getMeSyohin
            ' writes as KOTEIHENDONO, KOTEIKAKAKU, HENDOLOW and HENDOHIGH. A DBNull or non-numeric
            ' value makes CInt throw, which returns False and leaves SYOHIN_MEHANI untouched.
            intKotei = CInt(lRow("KoteiHendoNo").ToString())
            intKoteiKakaku = CInt(lRow("KoteiKakaku"))
            intHendoLow = CInt(lRow("HendoLow"))
            intHendoHigh = CInt(lRow("HendoHigh"))

            ' Example: mode 2 with HendoLow 800 and HendoHigh 1200 gives 変動(800～1200); mode 9 with
            ' common settings 500 and 5000 gives 共通(500～5000), which is also what a new row from
            ' getMeSyohin shows.
            Select Case intKotei
                Case 1
                    strMeHani = "固定(" & intKoteiKakaku.ToString & ")"
                Case 2
                    strMeHani = "変動(" & intHendoLow.ToString & "～" & intHendoHigh.ToString & ")"
                Case 9
                    strMeHani = "共通(" & intCommonLowPrice.ToString & "～" & intCommonHighPrice.ToString & ")"
                Case Else
                    strMeHani = ""
            End Select
            lRow("SYOHIN_MEHANI") = strMeHani
            setSyohinMeHaniDR = True
        Catch ex As Exception
            setSyohinMeHaniDR = False
            LogWrite(9, "mFunction.vb", "setSyohinMeHani", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try

    End Function
#End Region

#Region "gvMainのレイアウト変更"
    ''' <summary>
    ''' gvMainのレイアウト変更
    ''' </summary>
    ''' <param name="lgvMain">レイアウトを変換対象 DataGridView
    ''' </param>
    ''' <param name="lMyColor">【テーブル項目9】  色 
    ''' </param>
    ''' <returns>True: 取得成功、False: 取得失敗</returns>
    ''' <remarks></remarks>
    Public Function setgvMain(ByRef lgvMain As DataGridView, _
                                 ByVal lMyColor As Color) As Boolean
        ' Formats a grid already bound to the product table. It must run after binding, because
        ' row heights and the first-column color apply only to rows present now, and every column
        ' name used below must exist; otherwise the exception is caught and False is returned with
        ' the layout partly applied.
        Try
            setgvMain = False

            Dim lbtnMeKakakuBut As New DataGridViewButtonColumn
            Dim Column1 As DataGridViewColumn
            Dim Column3 As DataGridViewColumn
            Dim intI As Integer
            Dim intT3 As Integer
            Dim Column4 As DataGridViewColumn
            Dim i As Integer

            ' Wrapping, row height and the sort setting are applied before the button column is
            ' inserted, so that column keeps its defaults.
            For Each Column4 In lgvMain.Columns
                Column4.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            Next

            For i = 0 To lgvMain.Rows.Count - 1
                lgvMain.Rows(i).Height = 26
            Next

            'カラム選択不可にする 
            For Each Column3 In lgvMain.Columns
                Column3.SortMode = DataGridViewColumnSortMode.NotSortable
            Next


            lbtnMeKakakuBut.Name = "MEKAKAKUBUTTAN"
            lbtnMeKakakuBut.HeaderText = "価格" & vbCrLf & "設定"
            lbtnMeKakakuBut.Text = "設定"
            lbtnMeKakakuBut.Width = 50
            lbtnMeKakakuBut.UseColumnTextForButtonValue = True

            ' Inserting at index 0 shifts every bound column one place to the right;
            ' UseColumnTextForButtonValue makes each button show 設定 instead of a cell value.
            lgvMain.Columns.Insert(0, lbtnMeKakakuBut)


            For intT3 = 0 To lgvMain.Rows.Count - 1
                ' lgvMain(0, row) is now the button column, colored with the caller's color.
                lgvMain(0, intT3).Style.BackColor = lMyColor
            Next

            For Each Column1 In lgvMain.Columns
                ' Only MEUPDATE stays editable, so the update flag is the one value users can
                ' change in the grid.
                If Column1.Name <> "MEUPDATE" Then Column1.ReadOnly = True
            Next

            ' Columns carrying settings and identifiers are hidden rather than removed, so the
            ' bound rows still hold them for the pricing code.
            lgvMain.Columns.Item("SYOHIN_DEL_FLG").Visible = False

            lgvMain.Columns.Item("MEUPDATE").HeaderText = "更新" & vbCrLf & "対象"
            lgvMain.Columns.Item("MEUPDATE").Width = 35
            lgvMain.Columns.Item("KOTEIHENDONO").Visible = False
            lgvMain.Columns.Item("KOTEIKAKAKU").Visible = False
            lgvMain.Columns.Item("HENDOLOW").Visible = False
            lgvMain.Columns.Item("HENDOHIGH").Visible = False


            lgvMain.Columns.Item("SYOHIN_MENO").HeaderText = "№"
            lgvMain.Columns.Item("SYOHIN_MENO").Width = 30
            lgvMain.Columns.Item("SYOHIN_MENO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


            lgvMain.Columns.Item("SKU").HeaderText = "SKU"
            lgvMain.Columns.Item("SKU").Visible = False

            lgvMain.Columns.Item("SYOHIN_MEASIN").HeaderText = "ASIN/ISBN"
            lgvMain.Columns.Item("SYOHIN_MEASIN").Visible = False


            lgvMain.Columns.Item("MEID").HeaderText = "出品ID"
            lgvMain.Columns.Item("MEID").Visible = False

            lgvMain.Columns.Item("SYOHIN_MENAME").HeaderText = "商品名"
            lgvMain.Columns.Item("SYOHIN_MENAME").Width = 250
            lgvMain.Columns.Item("SYOHIN_MEYMD").HeaderText = "出品開始"
            lgvMain.Columns.Item("SYOHIN_MEYMD").Width = 70

            lgvMain.Columns.Item("SYOHIN_MESURYO").HeaderText = "数量"
            lgvMain.Columns.Item("SYOHIN_MESURYO").Width = 35
            lgvMain.Columns.Item("SYOHIN_MESURYO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            lgvMain.Columns.Item("SYOHIN_MEKAKAKU").Visible = False
            lgvMain.Columns.Item("SYOHIN_MESORYO").Visible = False
            lgvMain.Columns.Item("SYOHIN_MECONDITION").Visible = False

            lgvMain.Columns.Item("SYOHIN_RANKING").HeaderText = "ランキング"
            lgvMain.Columns.Item("SYOHIN_RANKING").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            lgvMain.Columns.Item("SYOHIN_RANKING").Width = 70

            lgvMain.Columns.Item("SYOHIN_MEHANI").HeaderText = "改定価格範囲"
            lgvMain.Columns.Item("SYOHIN_MEHANI").Width = 70


            ' The fifteen offer slots get numbered headers; setColor finds store-name columns by
            ' the 店舗名 text set here, so these headers must keep that word.
            For intI = 1 To 15
                lgvMain.Columns.Item("SYOHIN_KAKAKU" & intI.ToString).HeaderText = "最安値" & intI.ToString
                lgvMain.Columns.Item("SYOHIN_KAKAKU" & intI.ToString).Width = 40
                lgvMain.Columns.Item("SYOHIN_KAKAKU" & intI.ToString).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                lgvMain.Columns.Item("SYOHIN_SORYO" & intI.ToString).HeaderText = "送料" & intI.ToString
                lgvMain.Columns.Item("SYOHIN_SORYO" & intI.ToString).Width = 40
                lgvMain.Columns.Item("SYOHIN_SORYO" & intI.ToString).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                lgvMain.Columns.Item("SYOHIN_CONDITION" & intI.ToString).HeaderText = "コンディション" & intI.ToString
                lgvMain.Columns.Item("SYOHIN_CONDITION" & intI.ToString).Width = 50

                lgvMain.Columns.Item("SYOHIN_KAKAKU_TENPONAM" & intI.ToString).HeaderText = "店舗名" & intI.ToString
            Next

            setgvMain = True

        Catch ex As Exception
            setgvMain = False
            LogWrite(9, "mFunction.vb", "setgvMain", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try
    End Function
#End Region

#Region "setColor"
    ''' <summary>
    ''' setColor
    ''' </summary>
    ''' <param name="lgvMain">DataGridView
    ''' </param>
    ''' <returns>True: 取得成功、False: 取得失敗</returns>
    ''' <remarks></remarks>
    Public Function setColor(ByRef lgvMain As DataGridView) As Boolean

        ' Colors pink each cell in a column whose header contains 店舗名 and whose value equals the
        ' own store name from global setting 3, together with the three cells immediately to its
        ' left in the same row.
        Try

            setColor = False

            Dim lTbGlobalData As New clsTable
            Dim intI As Integer
            Dim intT As Integer
            Dim strMeTenpoName As String = ""
            strMeTenpoName = lTbGlobalData.getTbGlobalData(3, "Text1")

            ' With EnableHeadersVisualStyles off, the grid draws headers with its own styles
            ' instead of the system theme, so header colors set on the grid take effect.
            lgvMain.EnableHeadersVisualStyles = False


            For intI = 0 To lgvMain.Columns.Count - 1

                For intT = 0 To lgvMain.Rows.Count - 1

                    ' DBNull and empty cells are skipped before ToString, so an empty own store
                    ' name never matches. Each matching store-name column needs at least three
                    ' columns to its left; otherwise the negative index throws and the method
                    ' returns False.
                    If Not (System.DBNull.Value.Equals(lgvMain.Item(intI, intT).Value) OrElse String.IsNullOrEmpty(lgvMain.Item(intI, intT).Value)) AndAlso InStr(lgvMain.Columns(intI).HeaderText, "店舗名") > 0 AndAlso lgvMain.Item(intI, intT).Value.ToString() = strMeTenpoName Then
                        lgvMain.Item(intI, intT).Style.BackColor = Color.Pink
                        lgvMain.Item(intI - 1, intT).Style.BackColor = Color.Pink
                        lgvMain.Item(intI - 2, intT).Style.BackColor = Color.Pink
                        lgvMain.Item(intI - 3, intT).Style.BackColor = Color.Pink
                    End If
                Next
            Next

            setColor = True

        Catch ex As Exception
            setColor = False
            LogWrite(9, "mFunction.vb", "setColor", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try
    End Function
#End Region

#Region "AmazonEdit"
    ''' <summary>
    ''' Computes a new price for the stored row of lSKU from the scraped competitor slots and, when
    ''' it differs from the current own price, logs the change and submits it through the product
    ''' edit form. Returns True after a submission and whenever no change is made; False comes from
    ''' an exception or a KakakuAdd failure.
    ''' </summary>
    Public Function AmazonEdit(ByRef objeBrowser As InternetExplorer, ByVal lSKU As String) As Boolean

        Try
            AmazonEdit = False
            Dim lTbGlobalData As New clsTable
            Dim lTbDetailsSettei As New clsTable
            Dim web As HTMLDocument 'Amazon商品ページ

            Dim collBUTTON As IHTMLElementCollection
            Dim objBUTTON As IHTMLElement
            Dim strName As String
            Dim intCommonLowPrice As Integer = 9999999
            Dim intCommonHighPrice As Integer = 9999999

            ' Five buckets, one per condition grade from 可 (1) to 新品 (5), each hold the cheapest
            ' competitor price and shipping; 9999999 in both marks an empty bucket.
            Dim intKakaku1 As Integer = 9999999
            Dim intKakaku2 As Integer = 9999999
            Dim intKakaku3 As Integer = 9999999
            Dim intKakaku4 As Integer = 9999999
            Dim intKakaku5 As Integer = 9999999

            Dim intKaiteiKakaku As Integer = 9999999

            Dim intSoryo1 As Integer = 9999999
            Dim intSoryo2 As Integer = 9999999
            Dim intSoryo3 As Integer = 9999999
            Dim intSoryo4 As Integer = 9999999
            Dim intSoryo5 As Integer = 9999999

            Dim intSYOHIN_MESORYO As Integer = 0
            Dim intSYOHIN_SORYO As Integer = 9999999
            Dim strSYOHIN_MECONDITION As String = ""

            Dim strTenpoName As String = ""
            Dim strMeTenpoName As String = ""

            Dim strSYOHIN_CONDITION As String

            Dim intSYOHIN_KAKAKU As Integer = 9999999

            Dim dtTbDetailsSettei As DataTable
            Dim strSKU As String
            Dim strASIN As String
            Dim strSYOHIN_MENAME As String
            Dim intKoteiHendoNo As Integer = 0
            Dim intKoteiKakakuA As Integer = 9999999
            Dim intHendoLowA As Integer = 9999999
            Dim intHendoHighA As Integer = 9999999
            Dim intSYOHIN_MEKAKAKU As Integer = 0

            Dim drB1 As DataRow

            ' Setting 18 is the post-click wait in milliseconds, and setting 3 the own store name
            ' used to skip own offers.
            Dim intT18 As Integer = CInt(lTbGlobalData.getTbGlobalData(18, "Number1"))
            strMeTenpoName = lTbGlobalData.getTbGlobalData(3, "Text1")

            dtTbDetailsSettei = lTbDetailsSettei.getTbDetailsSettei(lSKU)

            intCommonLowPrice = CInt(lTbGlobalData.getTbGlobalData(5, "Number1"))
            intCommonHighPrice = CInt(lTbGlobalData.getTbGlobalData(6, "Number1"))
            For Each drB1 In dtTbDetailsSettei.Rows
                strSKU = drB1("SKU").ToString
                strASIN = drB1("SYOHIN_MEASIN").ToString
                strSYOHIN_MENAME = drB1("SYOHIN_MENAME").ToString

                intKoteiHendoNo = CInt(drB1("KoteiHendoNo").ToString())
                intKoteiKakakuA = CInt(drB1("KoteiKakaku"))
                intHendoLowA = CInt(drB1("HendoLow"))
                intHendoHighA = CInt(drB1("HendoHigh"))
                intSYOHIN_MEKAKAKU = CInt(drB1("SYOHIN_MEKAKAKU"))
                intSYOHIN_MESORYO = CInt(drB1("SYOHIN_MESORYO"))
                strSYOHIN_MECONDITION = drB1("SYOHIN_MECONDITION").ToString()

                ' A zero own price is the default from getMeSyohin and is replaced only when
                ' getDetails finds the own offer, so a row without it changes nothing and returns
                ' True.
                If intSYOHIN_MEKAKAKU = 0 Then
                    AmazonEdit = True
                    Exit Function
                End If

                ' Own offers are skipped; for other slots the lowest price plus shipping is kept
                ' per condition, and empty slots have condition "" and match no case. Example: 良い
                ' offers at 1000 + 300 and 1100 + 0 leave bucket 2 at 1100 and 0, because 1100 is
                ' below 1300.
                For intI2 As Integer = 1 To 15
                    intSYOHIN_KAKAKU = CInt(drB1("SYOHIN_KAKAKU" & intI2))
                    intSYOHIN_SORYO = CInt(drB1("SYOHIN_SORYO" & intI2))
                    strTenpoName = CStr(drB1("SYOHIN_KAKAKU_TENPONAM" & intI2))

                    If strMeTenpoName <> strTenpoName Then


                        strSYOHIN_CONDITION = drB1("SYOHIN_CONDITION" & intI2).ToString

                        Select Case (strSYOHIN_CONDITION)

                                '価格 + 送料
                            Case "可"

                                If intKakaku1 + intSoryo1 > intSYOHIN_KAKAKU + intSYOHIN_SORYO Then
                                    intKakaku1 = intSYOHIN_KAKAKU
                                    intSoryo1 = intSYOHIN_SORYO
                                End If
                            Case "良い"
                                If intKakaku2 + intSoryo2 > intSYOHIN_KAKAKU + intSYOHIN_SORYO Then
                                    intKakaku2 = intSYOHIN_KAKAKU
                                    intSoryo2 = intSYOHIN_SORYO
                                End If
                            Case "非常に良い"
                                If intKakaku3 + intSoryo3 > intSYOHIN_KAKAKU + intSYOHIN_SORYO Then
                                    intKakaku3 = intSYOHIN_KAKAKU
                                    intSoryo3 = intSYOHIN_SORYO
                                End If
                            Case "ほぼ新品"
                                If intKakaku4 + intSoryo4 > intSYOHIN_KAKAKU + intSYOHIN_SORYO Then
                                    intKakaku4 = intSYOHIN_KAKAKU
                                    intSoryo4 = intSYOHIN_SORYO
                                End If
                            Case "新品"
                                If intKakaku5 + intSoryo5 > intSYOHIN_KAKAKU + intSYOHIN_SORYO Then
                                    intKakaku5 = intSYOHIN_KAKAKU
                                    intSoryo5 = intSYOHIN_SORYO
                                End If

                        End Select
                    End If
                Next

                ' The own condition selects a row of offset settings: key 100 plus 10 per own
                ' grade step plus the competitor grade step, so an own 良い item uses keys 110 to
                ' 114 for competitors from 可 to 新品. A -1 from KakakuAdd ends the method with
                ' False, and an own condition outside the five grades leaves the price unchanged.
                Select Case (strSYOHIN_MECONDITION)
                    Case "可"
                        intKakaku1 = KakakuAdd(100, intKakaku1)
                        intKakaku2 = KakakuAdd(101, intKakaku2)
                        intKakaku3 = KakakuAdd(102, intKakaku3)
                        intKakaku4 = KakakuAdd(103, intKakaku4)
                        intKakaku5 = KakakuAdd(104, intKakaku5)
                        If intKakaku1 = -1 Or intKakaku2 = -1 Or intKakaku3 = -1 Or intKakaku4 = -1 Or intKakaku5 = -1 Then
                            LogWrite(9, "mFunction.vb", "AmazonEdit", "価格を設定_可_llowKakaku1:" & intKakaku1.ToString & "_llowKakaku2:" & intKakaku2.ToString & "_llowKakaku3:" & intKakaku3.ToString & "_llowKakaku4:" & intKakaku4.ToString & "_llowKakaku5:" & intKakaku5.ToString)
                            Exit Function
                        End If
                    Case "良い"
                        intKakaku1 = KakakuAdd(110, intKakaku1)
                        intKakaku2 = KakakuAdd(111, intKakaku2)
                        intKakaku3 = KakakuAdd(112, intKakaku3)
                        intKakaku4 = KakakuAdd(113, intKakaku4)
                        intKakaku5 = KakakuAdd(114, intKakaku5)
                        If intKakaku1 = -1 Or intKakaku2 = -1 Or intKakaku3 = -1 Or intKakaku4 = -1 Or intKakaku5 = -1 Then
                            LogWrite(9, "mFunction.vb", "AmazonEdit", "価格を設定_良い_llowKakaku1:" & intKakaku1.ToString & "_llowKakaku2:" & intKakaku2.ToString & "_llowKakaku3:" & intKakaku3.ToString & "_llowKakaku4:" & intKakaku4.ToString & "_llowKakaku5:" & intKakaku5.ToString)
                            Exit Function
                        End If
                    Case "非常に良い"
                        intKakaku1 = KakakuAdd(120, intKakaku1)
                        intKakaku2 = KakakuAdd(121, intKakaku2)
                        intKakaku3 = KakakuAdd(122, intKakaku3)
                        intKakaku4 = KakakuAdd(123, intKakaku4)
                        intKakaku5 = KakakuAdd(124, intKakaku5)
                        If intKakaku1 = -1 Or intKakaku2 = -1 Or intKakaku3 = -1 Or intKakaku4 = -1 Or intKakaku5 = -1 Then
                            LogWrite(9, "mFunction.vb", "AmazonEdit", "価格を設定_非常に良い_llowKakaku1:" & intKakaku1.ToString & "_llowKakaku2:" & intKakaku2.ToString & "_llowKakaku3:" & intKakaku3.ToString & "_llowKakaku4:" & intKakaku4.ToString & "_llowKakaku5:" & intKakaku5.ToString)
                            Exit Function
                        End If
                    Case "ほぼ新品"
                        intKakaku1 = KakakuAdd(130, intKakaku1)
                        intKakaku2 = KakakuAdd(131, intKakaku2)
                        intKakaku3 = KakakuAdd(132, intKakaku3)
                        intKakaku4 = KakakuAdd(133, intKakaku4)
                        intKakaku5 = KakakuAdd(134, intKakaku5)
                        If intKakaku1 = -1 Or intKakaku2 = -1 Or intKakaku3 = -1 Or intKakaku4 = -1 Or intKakaku5 = -1 Then
                            LogWrite(9, "mFunction.vb", "AmazonEdit", "価格を設定_ほぼ新品_llowKakaku1:" & intKakaku1.ToString & "_llowKakaku2:" & intKakaku2.ToString & "_llowKakaku3:" & intKakaku3.ToString & "_llowKakaku4:" & intKakaku4.ToString & "_llowKakaku5:" & intKakaku5.ToString)
                            Exit Function
                        End If
                    Case "新品"
                        intKakaku1 = KakakuAdd(140, intKakaku1)
                        intKakaku2 = KakakuAdd(141, intKakaku2)
                        intKakaku3 = KakakuAdd(142, intKakaku3)
                        intKakaku4 = KakakuAdd(143, intKakaku4)
                        intKakaku5 = KakakuAdd(144, intKakaku5)
                        If intKakaku1 = -1 Or intKakaku2 = -1 Or intKakaku3 = -1 Or intKakaku4 = -1 Or intKakaku5 = -1 Then
                            LogWrite(9, "mFunction.vb", "AmazonEdit", "価格を設定_新品_llowKakaku1:" & intKakaku1.ToString & "_llowKakaku2:" & intKakaku2.ToString & "_llowKakaku3:" & intKakaku3.ToString & "_llowKakaku4:" & intKakaku4.ToString & "_llowKakaku5:" & intKakaku5.ToString)
                            Exit Function
                        End If
                    Case Else
                        AmazonEdit = True
                        Exit Function
                End Select


                ' getMin starts from 9999999, so empty buckets, whose sums are 19999998, never
                ' win, and with no competitor at all the result is 9999999.
                intKaiteiKakaku = CInt(getMin(intKakaku1 + intSoryo1, _
                    intKakaku2 + intSoryo2, _
                    intKakaku3 + intSoryo3, _
                    intKakaku4 + intSoryo4, _
                    intKakaku5 + intSoryo5))

                ' Own shipping is subtracted so the new price plus own shipping equals the
                ' cheapest adjusted competitor total. Example: a 良い bucket of 1000 and 300 with
                ' key 111 set to add -10 yen gives 990 + 300 = 1290; with own shipping 350 the
                ' target is 940.
                intKaiteiKakaku = intKaiteiKakaku - intSYOHIN_MESORYO

                ' The price mode bounds the result: 1 uses the fixed price regardless of
                ' competitors, 2 clamps to the row's low and high, 9 to the common bounds from
                ' settings 5 and 6, and any other mode changes nothing. The 940 from the example
                ' above stays 940 under mode 9 with bounds 500 and 5000, while a 9999999 result
                ' with no competitors drops to the high bound in modes 2 and 9.
                Select Case intKoteiHendoNo

                    Case 1
                        intKaiteiKakaku = intKoteiKakakuA

                    Case 2
                        If intHendoLowA > intKaiteiKakaku Then intKaiteiKakaku = intHendoLowA
                        If intHendoHighA < intKaiteiKakaku Then intKaiteiKakaku = intHendoHighA
                    Case 9
                        If intCommonLowPrice > intKaiteiKakaku Then intKaiteiKakaku = intCommonLowPrice
                        If intCommonHighPrice < intKaiteiKakaku Then intKaiteiKakaku = intCommonHighPrice
                    Case Else
                        AmazonEdit = True
                        Exit Function
                End Select
                ' A target below 1 or equal to the current own price is not submitted.
                If intKaiteiKakaku < 1 OrElse intSYOHIN_MEKAKAKU = intKaiteiKakaku Then
                    AmazonEdit = True
                    Exit Function
                End If
                ' The change is recorded through clsTable before the edit page opens, so the entry
                ' exists even if the submission then fails.
                Call lTbDetailsSettei.setTbLog("価格変更:" & intSYOHIN_MEKAKAKU & "円→" & intKaiteiKakaku & "円(" & lSKU & ":" & strSYOHIN_MENAME & ")")

                Dim strEditURL As String
                strEditURL = "sku=" & strSKU & "&asin=" & Trim(strASIN)
                ' The edit page is addressed by SKU and trimmed ASIN. If it does not load, web is
                ' Nothing and the next line throws into the False path.
                web = getHTMLDoc(objeBrowser, "https://catalog-sc.amazon.co.jp/abis/product/DisplayEditProduct?" & strEditURL)

                ' The our_price input receives the new price, and the button with id
                ' productTableSaveAndFinish submits it, followed by the same sleep and wait used
                ' after sign-in.
                collBUTTON = web.getElementsByTagName("input")
                For Each objBUTTON In collBUTTON
                    If Not objBUTTON.getAttribute("name", 0) Is Nothing Then
                        strName = objBUTTON.getAttribute("name", 0).ToString()
                        If strName = "our_price" Then
                            objBUTTON.setAttribute("value", intKaiteiKakaku, 1)
                            Exit For
                        End If
                    End If
                Next

                collBUTTON = web.getElementsByTagName("button")
                For Each objBUTTON In collBUTTON
                    If Not objBUTTON.getAttribute("id", 0) Is Nothing Then
                        strName = objBUTTON.getAttribute("id", 0).ToString()
                        If strName = "productTableSaveAndFinish" Then
                            Application.DoEvents()
                            objBUTTON.click()
                            System.Threading.Thread.Sleep(intT18)
                            Application.DoEvents()
                            waitCOMPLETE(objeBrowser)
                            Exit For
                        End If
                    End If
                Next
            Next


            AmazonEdit = True
        Catch ex As Exception
            AmazonEdit = False
            LogWrite(9, "mFunction.vb", "AmazonEdit", "Exception:" + ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try

    End Function
#End Region

#Region "KakakuAdd"
    ''' <summary>
    ''' Adjusts a competitor price by the offset stored under global setting lKeyID: Text1 "0" means
    ''' Number1 is added in yen, and any other Text1 means Number1 is a percentage. The result is
    ''' kept within 1 to 9999999, 9999999 passes through unchanged as an empty bucket, and -1 is
    ''' returned when a lookup or conversion throws.
    ''' </summary>
    Public Function KakakuAdd(ByVal lKeyID As Integer, ByVal llow1 As Integer) As Integer

        Try
            KakakuAdd = -1

            Dim clsT As New clsTable
            Dim intOffset As Integer
            Dim strOffsetType As String
            Dim lKekka As Long

            If llow1 = 9999999 Then KakakuAdd = 9999999 : Exit Function

            intOffset = CInt(clsT.getTbGlobalData(lKeyID, "Number1"))
            strOffsetType = clsT.getTbGlobalData(lKeyID, "Text1")
            If strOffsetType = "0" Then
                lKekka = llow1 + intOffset
            Else
                ' The percentage is applied as llow1 × (100 + offset) / 100 in floating point, and
                ' CLng rounds to the nearest whole yen with ties to even: 1000 with -5 gives 950,
                ' and 999 with 5 gives 1048.95, rounded to 1049.
                lKekka = CLng(llow1 * (100 + intOffset) / 100)

            End If

            ' A large negative offset therefore floors the price at 1 yen instead of reaching zero
            ' or below.
            If lKekka < 1 Then
                lKekka = 1
            ElseIf lKekka > 9999999 Then
                lKekka = 9999999
            End If
            KakakuAdd = CInt(lKekka)

        Catch ex As Exception
            KakakuAdd = -1
            LogWrite(9, "mFunction.vb", "KakakuAdd", "Exception:" + ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try
    End Function
#End Region


    ''' <summary>
    ''' Returns the smallest argument as an Integer, but never more than 9999999 because that is the
    ''' starting value; no arguments give 9999999, and an argument CInt cannot convert gives -1.
    ''' </summary>
    Public Function getMin(ByVal ParamArray Arg() As Object) As Object
        Try
            Dim obj As Object
            Dim min As Integer

            min = 9999999
            For Each obj In Arg
                min = Math.Min(CInt(obj), min)
            Next

            getMin = min
        Catch ex As Exception
            getMin = -1
            LogWrite(9, "mFunction.vb", "getMin", "Exception:" + ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try
    End Function

#Region "ライセンス正体検証"
    ''' <summary>
    ''' ライセンス正体検証
    ''' </summary>
    ''' <param name="objeBrowser">ＩＥオブジェト</param>
    ''' <param name="hLicenseKey">検索文字列</param>
    ''' <returns>True: 有り、False: 無し</returns>
    Public Function getLicense(ByRef objeBrowser As InternetExplorer, ByVal hLicenseKey As String) As Boolean

        ' Decides whether the program may run. It passes at once if a check already succeeded
        ' today and fails if an element on the first remote page is named after the key. While
        ' setting 10 is 0 it passes when clsT.CheckRegTaiken returns True; otherwise it needs a
        ' record with the same key and a date range containing today, and that success stores the
        ' end date, today's date and the flag.
        Try
            getLicense = False

            Dim web As HTMLDocument = Nothing
            Dim clsT As clsTable = New clsTable
            Dim strT As String = ""
            Dim intT18 As Integer
            Dim strNowDate As String
            Dim strLicKey As String = ""
            Dim strLisSDate As String = ""
            Dim strLisEDate As String = ""
            Dim strKouryokukagen As String = ""
            Dim intI As Integer
            Dim intST As Integer

            ' Setting 16 holds the date of the last successful check as yyyy/MM/dd text, and
            ' setting 10 a flag that the record check sets from 0 to 1; the variable intT18 is
            ' reused here for setting 10.
            strT = clsT.getTbGlobalData(16, "Text1")
            intT18 = CInt(clsT.getTbGlobalData(10, "Number1"))
            strNowDate = DateTime.Now.ToString("yyyy/MM/dd")

            '起動間隔未消化の場合
            If strNowDate = strT Then
                getLicense = True
                Exit Function
            End If

            ' Up to five loads are tried, and each getHTMLDoc can wait up to two minutes, so an
            ' unreachable host can hold this loop for roughly ten minutes before the failure
            ' message.
            For intI = 1 To 5
                web = getHTMLDoc(objeBrowser, "http://www.license-host.example/AJDDAHY0.html")
                If Not web Is Nothing Then Exit For
            Next
            If intI > 5 Then
                LogWrite(9, "mFunction.vb", "getLicense", "ネットからのライセンス情報取得に失敗しました。")
                ShowMsgBox(1, "ネットからのライセンス情報取得に失敗しました。" & vbCrLf & "システムを終了します。")
                Exit Function
            End If


            For Each obj In web.body.all
                ' Any element whose name equals the key ends the check with False and the expiry
                ' message.
                If Not obj.getAttribute("name") Is Nothing AndAlso obj.getAttribute("name").ToString() = hLicenseKey Then
                    getLicense = False
                    LogWrite(9, "mFunction.vb", "getLicense", "ライセンスの有効期限が切れました。")
                    ShowMsgBox(1, "ライセンスの有効期限が切れました。" & vbCrLf & "システムを終了します。")
                    Exit Function
                End If
            Next
            ' Only while setting 10 is 0 can clsT.CheckRegTaiken pass the check without the record
            ' page; once the flag is 1, the record lookup below is required.
            If (intT18 = 0) Then
                Dim blNiti As Boolean
                blNiti = clsT.CheckRegTaiken()
                If blNiti = True Then
                    getLicense = True
                    Exit Function
                End If
            End If


            If getLicense = False Then
                web = getHTMLDoc(objeBrowser, "http://www.license-host.example/cgi-bin/license/get.cgi")
                If web Is Nothing Then
                    LogWrite(9, "mFunction.vb", "getLicense", "ネットからのライセンス情報取得に失敗しました。")
                    ShowMsgBox(1, "ネットからのライセンス情報取得に失敗しました。" & vbCrLf & "システムを終了します。")
                    Exit Function
                End If
                ' Only elements named buffer with non-empty text are parsed. For a token found at
                ' position p with length n, the value is the ten characters starting at p + n + 1,
                ' skipping the token and one separator character; a later occurrence of the same
                ' token overwrites an earlier one.
                For Each obj In web.body.all
                    If Not obj.getAttribute("name") Is Nothing AndAlso obj.getAttribute("name").ToString() = "buffer" _
                        AndAlso Not obj.innerText Is Nothing AndAlso obj.innerText <> "" Then

                        strKouryokukagen = obj.innerText
                        For intST = 1 To Len(strKouryokukagen)
                            If Mid(strKouryokukagen, intST, Len("licensekey")) = "licensekey" Then
                                strLicKey = Mid(strKouryokukagen, intST + Len("licensekey") + 1, 10)
                            End If
                            If Mid(strKouryokukagen, intST, Len("satrtdate")) = "satrtdate" Then
                                strLisSDate = Mid(strKouryokukagen, intST + Len("satrtdate") + 1, 10)
                            End If
                            If Mid(strKouryokukagen, intST, Len("enddate")) = "enddate" Then
                                strLisEDate = Mid(strKouryokukagen, intST + Len("enddate") + 1, 10)
                            End If
                        Next
                        ' Both dates must parse and today must lie within them inclusively,
                        ' compared as dates rather than strings.
                        If strLicKey = hLicenseKey AndAlso IsDate(strLisSDate) AndAlso IsDate(strLisEDate) Then
                            If CDate(DateTime.Now.ToString("yyyy/MM/dd")) >= CDate(strLisSDate) _
                                AndAlso CDate(DateTime.Now.ToString("yyyy/MM/dd")) <= CDate(strLisEDate) Then
                                ' The settings are written in order, and a failed write returns
                                ' False at once, so the end date may be stored without today's
                                ' date.
                                If clsT.setTbGlobalData(19, "Text1", strLisEDate) = False Then
                                    ShowMsgBox(9, "「ライセンス有効期限」設定失敗")
                                    Exit Function
                                End If
                                If clsT.setTbGlobalData(16, "Text1", strNowDate) = False Then
                                    ShowMsgBox(9, "ライセンス有効日時失敗")
                                    Exit Function
                                End If
                                If intT18 = 0 Then
                                    If clsT.setTbGlobalData(10, "Number1", CStr(1)) = False Then
                                        ShowMsgBox(9, "体験フラグ(0:体験版、1:本番)失敗")
                                        Exit Function
                                    End If
                                End If
                                getLicense = True

                                Exit Function
                            End If
                        End If
                    End If
                Next
            End If
            ' Reaching here with False means no buffer record matched the key and date range.
            If getLicense = False Then
                LogWrite(9, "mFunction.vb", "getLicense", "ライセンスの有効期限が切れました。")
                ShowMsgBox(1, "ライセンスの有効期限が切れました。" & vbCrLf & "システムを終了します。")
                Exit Function
            End If


            getLicense = True

        Catch ex As Exception
            getLicense = False
            LogWrite(9, "mFunction.vb", "getLicense", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try

    End Function
#End Region

#Region "バージョンチェック"
    ''' <summary>
    ''' バージョンチェック
    ''' </summary>
    ''' <param name="objeBrowser">ＩＥオブジェト</param>
    ''' <param name="Version">検索文字列</param>
    ''' <returns>True: 同じ、False: 違う</returns>
    Public Function getVersion(ByRef objeBrowser As InternetExplorer, ByVal Version As String) As Boolean
        ' Checks the running version against a remote page: dots are removed to form element
        ' names, so version 1.2.3 looks for 123_FLG and 123_MSG. A message, if present, is shown;
        ' the flag decides the result, with a missing flag reported as a connection failure, 0
        ' returning False silently and any other value returning True.
        Try
            getVersion = False
            Dim clsT As New clsTable
            Dim strFLG As String
            Dim strMSG As String
            Dim strFLGv As String = "-1"
            Dim strMSGv As String = ""
            Dim web As HTMLDocument

            strFLG = Version.Replace(".", "") & "_FLG"
            strMSG = Version.Replace(".", "") & "_MSG"

            web = getHTMLDoc(objeBrowser, "http://www.license-host.example/Version.html")
            If web Is Nothing Then
                LogWrite(9, "fmain.vb", "getVersion", "インターネットに接続出来ませんでした。")
                ShowMsgBox(1, "インターネットに接続出来ませんでした。")
                Exit Function
            End If

            ' Every element is scanned, so when several carry the same name the last one wins.
            For Each obj In web.body.all
                If Not obj.getAttribute("name") Is Nothing AndAlso obj.getAttribute("name").ToString() = strFLG Then
                    If Not obj.innerText Is Nothing Then strFLGv = Trim(obj.innerText)
                End If
                If Not obj.getAttribute("name") Is Nothing AndAlso obj.getAttribute("name").ToString() = strMSG Then
                    If Not obj.innerText Is Nothing Then strMSGv = Trim(obj.innerText)
                End If
            Next

            If strMSGv <> "" Then
                ' LogWrite writes only level 9 under its fixed filter, so this message reaches the
                ' user through the message box alone.
                LogWrite(1, "mFunction.vb", "getVersion", "メッセージ:" & strMSGv)
                ShowMsgBox(1, strMSGv)
            End If


            If strFLGv = "-1" Then
                LogWrite(9, "mFunction.vb", "getVersion", "インターネットに接続出来ませんでした。")
                ShowMsgBox(1, "インターネットに接続出来ませんでした。")
                Exit Function
            ElseIf strFLGv = "0" Then
                Exit Function
            End If

            getVersion = True
        Catch ex As Exception
            getVersion = False
            LogWrite(9, "mFunction.vb", "getVersion", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try

    End Function
#End Region

#Region "ハイタチェック"
    ''' <summary>
    ''' Returns False only when global setting 9 (Number1) is exactly "1"; any other value,
    ''' including empty, returns True, and an exception also returns False.
    ''' </summary>
    Public Function getHaita() As Boolean

        Try
            getHaita = False
            Dim clsT9 As New clsTable()
            Dim strT9 As String = clsT9.getTbGlobalData(9, "Number1")
            'テーブル項目9
            If strT9 = "1" Then
                Exit Function
            End If
            getHaita = True

        Catch ex As Exception
            getHaita = False
            LogWrite(9, "mFunction.vb", "getHaita", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try

    End Function
#End Region

#Region "getRandomMoji"
    ''' <summary>
    ''' getRandomMoji
    ''' </summary>
    ''' <param name="intKeyLen">取得桁数</param>
    ''' <returns>取得結果</returns>
    Public Function getRandomMoji(ByVal intKeyLen As Integer) As String
        ' Builds a string of intKeyLen characters drawn from digits and ASCII letters; a length of
        ' zero or less returns an empty string.
        getRandomMoji = ""
        Dim kekka As String = ""
        Dim wv As String

        ' RollDice(75) gives 1 to 75, so adding 47 yields character codes 48 to 122, the span from
        ' 0 to z. The 13 punctuation codes in that span are rejected and redrawn, leaving 62
        ' accepted characters, so the loop runs until enough characters have been kept.
        Do While Len(kekka) < intKeyLen
            wv = Chr(RollDice(75) + 47)
            Select Case (wv)
                Case "0" To "9", "A" To "Z", "a" To "z"
                    kekka &= wv

            End Select

        Loop
        getRandomMoji = kekka
    End Function
#End Region

#Region "RollDice"
    ''' <summary>
    ''' Returns 1 to NumSides from one cryptographic random byte; a byte has only 256 values, so
    ''' results above 256 never occur, and NumSides of 0 throws on the Mod.
    ''' </summary>
    Private Function RollDice(ByVal NumSides As Integer) As Integer
        ' Create a byte array to hold the random value.
        Dim randomNumber(0) As Byte
        Dim intT As Integer
        ' Create a new instance of the RNGCryptoServiceProvider
        ' class.
        Dim Gen As New System.Security.Cryptography.RNGCryptoServiceProvider()

        ' Fill the array with a random value.
        Gen.GetBytes(randomNumber)
        ' Return the random number mod the number
        ' of sides. The possible values are zero-
        ' based, so we add one.
        intT = System.Convert.ToInt32(randomNumber(0))
        Return (intT Mod NumSides) + 1
    End Function
#End Region

End Module
