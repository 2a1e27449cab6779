''' <summary>
''' Shows the log table in a grid where every column is read-only, and closes when the cancel button
''' is clicked; in both handlers any exception is written to the log and shown to the user at level
''' 9.
''' </summary>
Public Class fLog

#Region "画面部品用関数"

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            Me.Close()


        Catch ex As Exception
            Call mFunction.LogWrite(9, "fLog.vb", "cmdCancel_Click", "Exception:" & ex.Message)
            Call mFunction.ShowMsgBox(9, ex.Message)
        End Try
    End Sub


#End Region

#Region "一覧関連関数"
    Private Sub fLog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            '------------------------------------
            'テーブル情報の取得
            Dim cTable As New clsTable
            Dim dtLog As DataTable = cTable.getTbLog


            '------------------------------------
            'データを一覧に反映する
            Me.gvLog.DataSource = dtLog

            '列のプロパティを設定する
            Dim column As DataGridViewColumn
            ' Columns exist only after the DataSource is set, so this loop must stay after the
            ' binding.
            For Each column In gvLog.Columns
                column.ReadOnly = True
            Next
            ' Columns are looked up by name, so a table without KEYID, CDATE or MSG raises an
            ' exception, which the Catch below handles.
            Me.gvLog.Columns("KEYID").HeaderText = "№"
            Me.gvLog.Columns("KEYID").Width = 40

            Me.gvLog.Columns("CDATE").HeaderText = "日付"
            Me.gvLog.Columns("CDATE").Width = 110


            Me.gvLog.Columns("MSG").HeaderText = "内容"
            Me.gvLog.Columns("MSG").Width = 1000


        Catch ex As Exception
            Call mFunction.LogWrite(9, "fLog.vb", "fLog_Load", "Exception:" & ex.Message)
            Call mFunction.ShowMsgBox(9, ex.Message)
        End Try
    End Sub

#End Region

End Class
