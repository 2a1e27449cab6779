''' <summary>
''' Edits price-revision settings that are kept as global table rows: a low/high range under IDs 5
''' and 6, and one signed rule per ID in RuleKeyIDs. The Load handler spreads each stored rule over
''' three controls found by name, and the Save handler rebuilds the stored values from those
''' controls. For each rule, Number1 holds a signed amount whose magnitude goes in the text box and
''' whose sign picks 低い or 高い, and Text1 holds the index of 円 or ％. Saving also pushes every row
''' returned by getTbDetailsSettei through setSyohinMeHaniDR and setSyohin before any rule is
''' written.
''' </summary>
Public Class fKakakuUpdate

    ''' <summary>
    ''' Each ID names its controls by pattern, so 100 maps to txt100_1, cmb100_2 and cmb100_3; an ID
    ''' whose controls are not on the form is skipped by both handlers.
    ''' </summary>
    Private RuleKeyIDs() As Integer = {100, 101, 102, 103, 104, 110, 111, 112, 113, 114, _
                                        120, 121, 122, 123, 124, 130, 131, 132, 133, 134, _
                                        140, 141, 142, 143, 144}


    Private Sub fKakakuUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim clsTbl As New clsTable
            Dim I As Integer
            Dim intRuleValue As Integer
            Dim ctls() As Control
            Dim cmb2 As ComboBox
            Dim cmb3 As ComboBox

            '上限下限を設定する。
            txtGlobalLow.Text = clsTbl.getTbGlobalData(5, "Number1")
            txtGlobalHigh.Text = clsTbl.getTbGlobalData(6, "Number1")

            For I = 0 To UBound(RuleKeyIDs)
                '文字列を格納する。
                intRuleValue = clsTbl.getTbGlobalData(RuleKeyIDs(I), "Number1")
                ' Find with True also searches inside nested containers such as panels and tabs.
                ctls = Me.Controls.Find("txt" & RuleKeyIDs(I).ToString & "_1", True)
                If ctls.Length > 0 Then
                    If intRuleValue > 0 Then
                        CType(ctls(0), TextBox).Text = intRuleValue
                    Else
                        ' Only the magnitude is shown and the sign is restored through cmb*_3, so
                        ' a stored -15 displays as 15.
                        CType(ctls(0), TextBox).Text = intRuleValue * -1
                    End If
                End If

                'コンボボックスを初期化、格納する。
                intRuleValue = clsTbl.getTbGlobalData(RuleKeyIDs(I), "Text1")
                ctls = Me.Controls.Find("cmb" & RuleKeyIDs(I).ToString & "_2", True)
                If ctls.Length > 0 Then
                    cmb2 = CType(ctls(0), ComboBox)
                    cmb2.Items.Clear()
                    cmb2.Items.Add("円")
                    cmb2.Items.Add("％")
                    cmb2.DropDownStyle = ComboBoxStyle.DropDownList
                    ' Text1 is used as an item index, so only 0 (円) or 1 (％) will load; any other
                    ' value throws and is reported by the Catch below.
                    cmb2.Text = cmb2.GetItemText(cmb2.Items.Item(intRuleValue))
                    cmb2 = Nothing
                End If

                intRuleValue = clsTbl.getTbGlobalData(RuleKeyIDs(I), "Number1")
                ctls = Me.Controls.Find("cmb" & RuleKeyIDs(I).ToString & "_3", True)
                If ctls.Length > 0 Then
                    cmb3 = CType(ctls(0), ComboBox)
                    cmb3.Items.Clear()
                    cmb3.Items.Add("低い")
                    cmb3.Items.Add("高い")
                    cmb3.DropDownStyle = ComboBoxStyle.DropDownList
                    ' A stored negative selects 低い; zero or positive selects 高い, so a stored 0
                    ' shows as 0 and 高い.
                    If intRuleValue < 0 Then
                        cmb3.Text = cmb3.GetItemText(cmb3.Items.Item(0))
                    Else
                        cmb3.Text = cmb3.GetItemText(cmb3.Items.Item(1))
                    End If
                    cmb3 = Nothing
                End If
            Next


        Catch ex As Exception
            Call LogWrite(9, "fKakakuUpdate.vb", "fKakakuUpdate_Load", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Try
            Dim ctls() As Control
            Dim clsTbl As New clsTable
            Dim dtData As DataTable
            Dim strHigh As String
            Dim strLow As String
            Dim intOffset As Integer = 0
            Dim I As Integer

            'Global DB範囲を更新する。
            strLow = txtGlobalLow.Text
            strHigh = txtGlobalHigh.Text
            ' The range is written before any validation below, so it stays saved even if a later
            ' rule is rejected.
            If Not clsTbl.setTbGlobalData(5, "Number1", strLow) Then
                Call ShowMsgBox(1, "下限失敗")
            End If
            If Not clsTbl.setTbGlobalData(6, "Number1", strHigh) Then
                Call ShowMsgBox(1, "上限失敗")
            End If


            ' This runs after IDs 5 and 6 are written and before the rules; a failed row shows a
            ' message and the loop carries on with the next row.
            dtData = clsTbl.getTbDetailsSettei("")
            For Each dr As DataRow In dtData.Rows
                If Not setSyohinMeHaniDR(dr) Then Call ShowMsgBox(1, "改定価格範囲設定(DataRow)")
                If Not clsTbl.setSyohin(dr) Then
                    Call ShowMsgBox(1, "データ保存失敗")
                End If
            Next

            For I = 0 To UBound(RuleKeyIDs)
                ctls = Me.Controls.Find("txt" & RuleKeyIDs(I).ToString & "_1", True)
                If ctls.Length = 0 Then Continue For
                ' Zero, negative and non-numeric entries all stop the save here, leaving the form
                ' open; rules handled earlier in the loop are already stored.
                If IsNumeric(CType(ctls(0), TextBox).Text) AndAlso _
                        CInt(CType(ctls(0), TextBox).Text) > 0 Then
                    intOffset = CType(ctls(0), TextBox).Text
                Else
                    Call ShowMsgBox(1, "未入力・マイナス・数値以外のデータが存在します。")
                    Exit Sub
                End If

                ctls = Me.Controls.Find("cmb" & RuleKeyIDs(I).ToString & "_2", True)
                If ctls.Length > 0 Then
                    If Not clsTbl.setTbGlobalData(RuleKeyIDs(I), "Text1", _
                                                    CType(ctls(0), ComboBox).SelectedIndex) Then
                        Call ShowMsgBox(9, "ＤＢ更新失敗")
                    End If
                End If

                ctls = Me.Controls.Find("cmb" & RuleKeyIDs(I).ToString & "_3", True)
                If ctls.Length > 0 Then
                    ' Index 0 is 低い and stores the amount as negative, so an entry of 15 with 低い
                    ' is saved as -15 and reloads as 15 with 低い.
                    If CType(ctls(0), ComboBox).SelectedIndex = 0 Then
                        intOffset = intOffset * -1
                    End If
                    If Not clsTbl.setTbGlobalData(RuleKeyIDs(I), "Number1", _
                                                    intOffset) Then
                        Call ShowMsgBox(9, "ＤＢ更新失敗")
                    End If
                End If
            Next

            Me.Close()

        Catch ex As Exception
            Call LogWrite(9, "fKakakuUpdate.vb", "cmdSave_Click", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try

    End Sub


End Class
