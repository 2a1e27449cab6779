''' <summary>
''' Form for viewing and editing three values kept through clsTable: an e-mail address, a password
''' and a tenponame, each under the "Text1" field of keys 1, 2 and 3. Loading copies them into text
''' boxes, and saving writes them back under the same keys before the form closes.
''' </summary>
Public Class fAccountMain
    ''' <summary>
    ''' 戻るボタン押下
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '--------------------> Close
        Me.Close()
        '--------------------< Close
    End Sub

    ''' <summary>
    ''' フォーム起動時の処理
    ''' </summary>
    Private Sub fAccountMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '--------------------> データロード
            Dim objTB As New clsTable
            ' Keys 1 to 3 must match those used in cmdSave_Click, since each key holds exactly one
            ' of the three values.
            Dim eMail As String = objTB.getTbGlobalData(1, "Text1")
            Dim pwd As String = objTB.getTbGlobalData(2, "Text1")
            Dim tenponame As String = objTB.getTbGlobalData(3, "Text1")
            Me.txtEMail.Text = eMail
            Me.txtPassword.Text = pwd
            Me.txtTenpoName.Text = tenponame
            '--------------------< データロード
        Catch ex As Exception
            ' All three reads come before any text box is set, so an exception in any read leaves
            ' every box unchanged while the form still opens.
            Call LogWrite(9, "fAccountMain.vb", "fAccountMain_Load", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 保存ボタン押下
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            '--------------------> 保存
            Dim objTB As New clsTable
            Dim eMail As String = Me.txtEMail.Text
            Dim pwd As String = Me.txtPassword.Text
            Dim tenponame As String = Me.txtTenpoName.Text
            ' Each write is checked on its own: a failure shows a message but does not stop the
            ' later writes.
            If objTB.setTbGlobalData(1, "Text1", eMail) = False Then
                Call ShowMsgBox(1, "ＤＢ更新失敗1")
            End If
            If objTB.setTbGlobalData(2, "Text1", pwd) = False Then
                Call ShowMsgBox(1, "ＤＢ更新失敗2")
            End If
            If objTB.setTbGlobalData(3, "Text1", tenponame) = False Then
                Call ShowMsgBox(1, "ＤＢ更新失敗3")
            End If
            ' Reached after all three writes whatever their results; an exception anywhere above
            ' skips it and leaves the form open.
            Me.Close()
            '--------------------< 保存
        Catch ex As Exception
            Call LogWrite(9, "fAccountMain.vb", "cmdSave_Click", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Sub
End Class
