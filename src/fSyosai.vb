' Edits two numeric settings held in the global data table through clsTable, and offers a full
' delete of the product data. On load each stored number is mapped to a fixed combo box index, and
' on save that index is mapped back to a number and written. Both mappings must keep the same item
' order, or a saved value will reload as a different choice. The delete button ends the process
' once the delete succeeds, after closing the browser passed to the ShowDialog overload. Open the
' form through that overload so the browser reference is set before the delete runs.
Imports SHDocVw

Public Class fSyosai

    '** Classレベル変数定義
    Private pobjeBrowser As InternetExplorer

    '========================================================================
    '  *** 関数名   : ShowDialog
    '  *** 機能概要 : フォーム表示
    '  *** 引数説明 : objeBrowser:IE操作
    '  *** 戻り値   :
    '========================================================================
    Public Overloads Sub ShowDialog(ByRef objeBrowser As InternetExplorer)
        Try
            ' Stored before the modal call, because Me.ShowDialog blocks until the form closes and
            ' every button handler runs inside that call.
            pobjeBrowser = objeBrowser
            ' The parameterless call resolves to the inherited Form.ShowDialog, not back to this
            ' overload, because the signatures differ.
            Me.ShowDialog()
        Catch ex As Exception
            Call LogWrite(9, "fKakakuSet.vb", "ShowDialog", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    '========================================================================
    '  *** 関数名   : fSyosai_Load
    '  *** 機能概要 : 項目初期表示
    '  *** 引数説明 :
    '  *** 戻り値   :
    '========================================================================
    Private Sub fSyosai_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objControl As Control()
        Dim objTable As clsTable
        Dim lngKousin As Integer
        Dim lngSokudo As Integer
        Try
            objTable = New clsTable

            lngKousin = 0
            lngSokudo = 0

            '自動更新間隔
            lngKousin = objTable.getTbGlobalData(4, "Number1")
            ' Controls.Find with True also searches nested containers; if the combo box is
            ' missing, the block is skipped and that setting is neither shown nor saved.
            objControl = Me.Controls.Find("cmbKousin", True)
            If objControl.Length > 0 Then
                With CType(objControl(0), ComboBox)
                    .Items.Clear()
                    .Items.Add("１時間毎")
                    .Items.Add("２時間毎")
                    .Items.Add("３時間毎")
                    .Items.Add("６時間毎")
                    .Items.Add("９時間毎")
                    .Items.Add("１２時間毎")
                    ' With DropDownList, assigning Text selects the matching item, which sets the
                    ' SelectedIndex that cmdSave_Click later reads.
                    .DropDownStyle = ComboBoxStyle.DropDownList
                    ' The stored value is matched against minutes, so 360 selects index 3
                    ' ("６時間毎"); any other value, including 0 when nothing is stored, falls back to
                    ' index 0.
                    Select Case lngKousin
                        Case Is = 60
                            .Text = .GetItemText(.Items(0))
                        Case Is = 120
                            .Text = .GetItemText(.Items(1))
                        Case Is = 180
                            .Text = .GetItemText(.Items(2))
                        Case Is = 360
                            .Text = .GetItemText(.Items(3))
                        Case Is = 540
                            .Text = .GetItemText(.Items(4))
                        Case Is = 720
                            .Text = .GetItemText(.Items(5))
                        Case Else
                            .Text = .GetItemText(.Items(0))
                    End Select
                End With
            End If

            '回線速度
            lngSokudo = objTable.getTbGlobalData(18, "Number1")
            ' Unlike the interval above, the default here is the middle item, index 1.
            objControl = Me.Controls.Find("cmbSokudo", True)
            If objControl.Length > 0 Then
                With CType(objControl(0), ComboBox)
                    .Items.Clear()
                    .Items.Add("速い")
                    .Items.Add("普通")
                    .Items.Add("遅い")
                    .DropDownStyle = ComboBoxStyle.DropDownList
                    ' 2000, 5000 and 20000 map to indexes 0, 1 and 2; for example 7000 shows "普通"
                    ' and is written back as 5000 if the user then saves.
                    Select Case lngSokudo
                        Case Is = 2000
                            .Text = .GetItemText(.Items(0))
                        Case Is = 5000
                            .Text = .GetItemText(.Items(1))
                        Case Is = 20000
                            .Text = .GetItemText(.Items(2))
                        Case Else
                            .Text = .GetItemText(.Items(1))
                    End Select
                End With
            End If

        Catch ex As Exception
            Call LogWrite(9, "fSyosai.vb", "fSyosai_Load", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    '========================================================================
    '  *** 関数名   : cmdCancel_Click
    '  *** 機能概要 : 閉じる
    '  *** 引数説明 :
    '  *** 戻り値   :
    '========================================================================
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Nothing is written, so the stored values stay as they were when the form loaded.
        Me.Close()
    End Sub

    '========================================================================
    '  *** 関数名   : cmdSave_Click
    '  *** 機能概要 : 保存処理
    '  *** 引数説明 :
    '  *** 戻り値   :
    '========================================================================
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim objControl As Control()
        Dim objTable As clsTable
        Dim lngKousin As Integer
        Dim lngSokudo As Integer
        Try
            objTable = New clsTable

            lngKousin = 0
            lngSokudo = 0

            '自動更新間隔
            objControl = Me.Controls.Find("cmbKousin", True)
            If objControl.Length > 0 Then
                With CType(objControl(0), ComboBox)
                    ' Reverse of the load mapping; index 4 gives 540, and an index of -1 (no
                    ' selection) is stored as 60.
                    Select Case .SelectedIndex
                        Case 0
                            lngKousin = 60
                        Case 1
                            lngKousin = 120
                        Case 2
                            lngKousin = 180
                        Case 3
                            lngKousin = 360
                        Case 4
                            lngKousin = 540
                        Case 5
                            lngKousin = 720
                        Case Else
                            lngKousin = 60
                    End Select
                    ' A failed write is reported, but processing still goes on to the line speed
                    ' setting and the form still closes.
                    If Not objTable.setTbGlobalData(4, "Number1", lngKousin) Then
                        Call LogWrite(9, "mFunction.vb", "getHTMLDoc", "自動更新間隔ＤＢ登録失敗")
                        Call ShowMsgBox(9, "自動更新間隔ＤＢ登録失敗")
                    End If
                End With
            End If

            '回線速度
            objControl = Me.Controls.Find("cmbSokudo", True)
            If objControl.Length > 0 Then
                With CType(objControl(0), ComboBox)
                    Select Case .SelectedIndex
                        Case 0
                            lngSokudo = 2000
                        Case 1
                            lngSokudo = 5000
                        Case 2
                            lngSokudo = 20000
                        Case Else
                            lngSokudo = 5000
                    End Select
                    ' Uses the same key column as the interval setting but a different key, so the
                    ' two writes are independent.
                    If Not objTable.setTbGlobalData(18, "Number1", lngSokudo) Then
                        Call LogWrite(9, "mFunction.vb", "getHTMLDoc", "回線速度ＤＢ登録失敗")
                        Call ShowMsgBox(9, "回線速度ＤＢ登録失敗")
                    End If
                End With
            End If

            ' Reached only when no exception is thrown; after an exception the form stays open
            ' with the user's choices intact.
            Call Me.Close()

        Catch ex As Exception
            Call LogWrite(9, "fSyosai.vb", "cmdSave_Click", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    '========================================================================
    '  *** 関数名   : btnSyohinDel_Click
    '  *** 機能概要 : 商品データ全削除
    '  *** 引数説明 :
    '  *** 戻り値   :
    '========================================================================
    Private Sub btnSyohinDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyohinDel.Click
        Dim objTable As clsTable

        Try
            objTable = New clsTable
            ' Button2 makes No the default button, so pressing Enter on the prompt does not start
            ' the delete.
            If MessageBox.Show("商品データの全削除を実行してもよろしいですか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                '実行中はボタンを無効化
                Me.btnSyohinDel.Enabled = False : Me.cmdCancel.Enabled = False : Me.cmdSave.Enabled = False
                ' The buttons stay disabled only while the delete runs; on failure, Exit Sub still
                ' passes through Finally, which enables them again.
                If Not objTable.delSyohin() Then
                    Call LogWrite(9, "fSyosai.vb", "btnSyohinDel_Click", "全商品削除失敗")
                    Call ShowMsgBox(9, "全商品削除失敗")
                    Exit Sub
                End If
                Call LogWrite(1, "fSyosai.vb", "btnSyohinDel_Click", "商品データ全削除実行")
                Call ShowMsgBox(1, "商品データ全削除しました。" & vbCrLf & "システムを終了します。")
                ' The browser is closed first because End stops the process immediately, without
                ' closing forms or running any further handler code.
                Call mFunction.CloseBrowser(pobjeBrowser)
                End
            End If
        Catch ex As Exception
            Call LogWrite(9, "fSyosai.vb", "btnSyohinDel_Click", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        Finally
            ' End does not run Finally blocks, so this re-enabling only takes effect after No, a
            ' failed delete or an exception.
            Me.btnSyohinDel.Enabled = True : Me.cmdSave.Enabled = True : Me.cmdCancel.Enabled = True
        End Try
    End Sub
End Class
