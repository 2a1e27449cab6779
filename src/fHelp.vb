''' <summary>
''' Dialog that shows the stored license state and sends a license request through a browser object
''' supplied by the caller. The ShowDialog overload stores that browser before opening the form, and
''' btnLicense_Click later uses it to send the request and then to close the browser. Load fills the
''' key, edition label, date and a three-item period combo. The click handler reads that combo by
''' index to compute the end date, asks for confirmation, sends the request, waits, and then ends
''' the application. The link labels open pages through showIE.
''' </summary>
Public Class fHelp
    ''' <summary>
    ''' Set only by the ShowDialog overload, so opening the form through the inherited ShowDialog
    ''' leaves it Nothing when the license button passes it to getHTMLDoc and CloseBrowser.
    ''' </summary>
    Private pobjeBrowser As SHDocVw.InternetExplorer

    Public Overloads Sub ShowDialog(ByRef objeBrowser As SHDocVw.InternetExplorer)
        Try
            pobjeBrowser = objeBrowser
            ' Calls the inherited parameterless ShowDialog, which blocks until the form closes.
            ShowDialog()

        Catch oExcept As Exception
            LogWrite(9, "fHelp.vb", "ShowDialog", "Exception:" & oExcept.Message)
            ShowMsgBox(9, oExcept.Message)
        End Try
    End Sub

    Private Sub fHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Const METHOD As String = "fHelp_Load"

        Try
            Dim oTable As New clsTable

            Dim strLicenseKey As String = oTable.getTbGlobalData(12, "Text1")
            ' CInt throws on non-numeric text, so execution jumps to the Catch and the combo fill
            ' below is skipped.
            Dim intTakenFlg As Integer = CInt(oTable.getTbGlobalData(10, "Number1"))
            Dim strLicenseDate As String = oTable.getTbGlobalData(19, "Text1")

            txtLicenseKey.Text = strLicenseKey
            ' Zero shows the trial label; any other number shows the production label.
            If intTakenFlg = 0 Then
                lblTakenFlg.Text = "体験版"
            Else
                lblTakenFlg.Text = "本番"
            End If
            ' Text that IsDate rejects is blanked instead of shown.
            If IsDate(strLicenseDate) Then
                lblLicenseDate.Text = strLicenseDate
            Else
                lblLicenseDate.Text = ""
            End If

            ' Controls.Find searches recursively, so the combo is found even inside a container;
            ' if none exists the list is left unfilled.
            Dim enableControls() As Control = Me.Controls.Find("cmbLicense", True)
            If enableControls.Length > 0 Then
                Dim oComBox As ComboBox = CType(enableControls(0), ComboBox)

                oComBox.Items.Clear()
                ' Item order matters: btnLicense_Click maps SelectedIndex 0, 1 and 2 to 30, 60 and
                ' 90 days.
                oComBox.Items.Add("１ヶ月(30日)")
                oComBox.Items.Add("２ヶ月(60日)")
                oComBox.Items.Add("３ヶ月(90日)")
                ' DropDownList blocks typed text, so SelectedIndex stays -1 until an item is
                ' picked.
                oComBox.DropDownStyle = ComboBoxStyle.DropDownList

                oComBox = Nothing
            End If

        Catch oExcept As Exception
            LogWrite(9, "fHelp.vb", METHOD, "Exception:" & oExcept.Message)
            ShowMsgBox(9, oExcept.Message)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Const METHOD As String = "cmdCancel_Click"
        Try
            Me.Close()

        Catch oExcept As Exception
            LogWrite(9, "fHelp.vb", METHOD, "Exception:" & oExcept.Message)
            ShowMsgBox(9, oExcept.Message)
        End Try
    End Sub

    Private Sub lnkHomePage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHomePage.LinkClicked
        Const METHOD As String = "lnkHomePage_LinkClicked"
        Try
            If Not showIE("http://www.helpsite.example/home/app/") Then
                ShowMsgBox(9, "ホームページ表示失敗")
            End If
        Catch oExcept As Exception
            LogWrite(9, "fHelp.vb", METHOD, "Exception:" & oExcept.Message)
            ShowMsgBox(9, oExcept.Message)
        End Try
    End Sub

    Private Sub lnkLicense_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLicense.LinkClicked
        Const METHOD As String = "lnkLicense_LinkClicked"
        Try
            If Not showIE("http://www.helpsite.example/home/app/License.html") Then
                ShowMsgBox(9, "ライセンス認証表示失敗")
            End If
        Catch oExcept As Exception
            LogWrite(9, "fHelp.vb", METHOD, "Exception:" & oExcept.Message)
            ShowMsgBox(9, oExcept.Message)
        End Try
    End Sub

    Private Sub btnLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicense.Click
        Const METHOD As String = "btnLicense_Click"
        Try
            ' Both buttons stay disabled while the request runs; the Finally re-enables them after
            ' each validation Exit Sub, a No answer or an error.
            btnLicense.Enabled = False
            cmdCancel.Enabled = False

            Dim oTable As New clsTable
            Dim strLicenseKey As String = oTable.getTbGlobalData(12, "Text1")
            Dim strStartDate As String = Now.ToString("yyyy/MM/dd")
            Dim strEndDate As String = ""

            Dim FName As String = txtFName.Text
            ' Strips commas, quotes, ASCII and full-width spaces, and ?, &, ; and :, which would
            ' otherwise split or change the query parameters; for example "A & B" becomes "AB".
            FName = FName.Replace(",", "").Replace("'", "").Replace(" ", "").Replace("　", "")
            FName = FName.Replace("?", "").Replace("&", "").Replace(";", "").Replace(":", "")
            ' Empty input stops with a message before any request is built.
            If txtFName.Text = "" Then
                ShowMsgBox(1, "振込者名が未入力です。")
                Exit Sub
            End If

            Dim enableControls() As Control = Me.Controls.Find("cmbLicense", True)
            If enableControls.Length > 0 Then
                ' Index -1 (nothing picked) falls to Case Else and stops. Picking index 1 gives
                ' today plus 60 days. If the combo is absent, strEndDate stays empty.
                Select Case CType(enableControls(0), ComboBox).SelectedIndex
                    Case 0
                        strEndDate = Now.AddDays(30).ToString("yyyy/MM/dd")
                    Case 1
                        strEndDate = Now.AddDays(60).ToString("yyyy/MM/dd")
                    Case 2
                        strEndDate = Now.AddDays(90).ToString("yyyy/MM/dd")
                    Case Else
                        ShowMsgBox(1, "ライセンス月が未選択です。")
                        Exit Sub
                End Select
            End If

            ' Button2 (No) is the default, so pressing Enter cancels.
            If MessageBox.Show("認証処理を行ってもよろしいですか？" & vbCrLf _
                        & "認証処理後、当システムを終了します。" & vbCrLf _
                        & "お手数ですが、再度起動してください", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                Dim oDoc As MSHTML.HTMLDocument
                ' The key, name and both dates travel in the query string through the stored
                ' browser; the returned document is not examined.
                oDoc = getHTMLDoc(pobjeBrowser, "http://www.helpsite.example/home/app/cgi-bin/license/set.cgi?licensekey=" & strLicenseKey _
                                   & "&fname=" & FName _
                                   & "&satrtdate=" & strStartDate _
                                   & "&enddate=" & strEndDate)
                '５秒待つ
                Threading.Thread.Sleep(5000)
                LogWrite(1, "fHelp.vb", METHOD, "認証処理が終わりました。")
                ' After this message the browser is closed and End stops the process at once,
                ' which matches the prompt asking the user to restart.
                ShowMsgBox(1, "認証処理が終わりました。" & vbCrLf & "システムを終了します。")

                'インターネットエクスプローラをクローズする(自分のではなく、Cドライブにあるコピーを起動させるため)
                CloseBrowser(pobjeBrowser)

                End

            End If
        Catch oExcept As Exception
            LogWrite(9, "fHelp.vb", METHOD, "Exception:" & oExcept.Message)
            ShowMsgBox(9, oExcept.Message)
        Finally
            btnLicense.Enabled = True
            cmdCancel.Enabled = True
        End Try
    End Sub
End Class
