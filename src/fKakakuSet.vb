' Shows a pricing settings dialog for one SKU, which the caller passes through the ShowDialog
' overload so that it is set before the form loads. Load displays two global values and copies the
' SKU's detail setting rows into the option buttons and text boxes. Save reads those controls
' again and writes the same values into every detail row for the SKU. It then passes each row to
' setSyohinMeHaniDR and setSyohin, and closes the dialog.
Imports SHDocVw
Imports mshtml
Imports Microsoft.win32
Imports System.io
Public Class fKakakuSet
    Private pobjeBrowser As InternetExplorer
    ''' <summary>
    ''' Set only by the ShowDialog overload; both Load and Save query detail rows with it.
    ''' </summary>
    Private pSKU As String
    ''' <summary>
    ''' 料金設定
    ''' </summary>
    ''' <param name="objeBrowser"></param>
    ''' <remarks></remarks>
    Overloads Sub ShowDialog(ByRef objeBrowser As InternetExplorer, ByVal lSKU As String)
        Try
            ' The fields are assigned before the modal call because the Load event fires inside it
            ' and reads pSKU.
            pSKU = lSKU
            pobjeBrowser = objeBrowser

            Me.ShowDialog()
        Catch ex As Exception
            LogWrite(9, "fKakakuSet.vb", "ShowDialog", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try
    End Sub
  
    Private Sub fKakakuSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim objTbl As New clsTable
            ' These two values are only displayed; Save never reads them.
            lblGlobalLow.Text = objTbl.getTbGlobalData(5, "Number1")
            lblGlobalHigh.Text = objTbl.getTbGlobalData(6, "Number1")

            Dim objDTab As DataTable
            objDTab = objTbl.getTbDetailsSettei(pSKU)
            If Not objDTab Is Nothing AndAlso objDTab.Rows.Count <> 0 Then
                For Each objDRow As DataRow In objDTab.Rows
                    Dim strKoteiHendoNo As String = objDRow("KoteiHendoNo").ToString
                    Dim strKotei As String = objDRow("KoteiKakaku").ToString
                    Dim strLow As String = objDRow("HendoLow").ToString
                    Dim strHigh As String = objDRow("HendoHigh").ToString
                    ' Codes 1, 2 and 9 select the matching option button; any other code leaves
                    ' the buttons as they were.
                    Select Case strKoteiHendoNo
                        Case 1 '固定
                            rdoKotei.Checked = True
                        Case 2 '変動
                            rdoHendo.Checked = True
                        Case 9 '共通
                            rdoKyotu.Checked = True
                        Case Else
                    End Select
                    ' When there are several rows, the last row's values are the ones left in the
                    ' controls.
                    txtKotei.Text = strKotei
                    txtLow.Text = strLow
                    txtHigh.Text = strHigh
                Next
            Else
                ' With no detail row, or no table from a failed lookup, the dialog shows the shared
                ' option, but saving writes nothing.
                rdoKyotu.Checked = True
            End If

        Catch ex As Exception
            LogWrite(9, "fKakakuSet.vb", "fKakakuSet_Load", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without writing anything.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            Dim objTbl As New clsTable
            Dim strKotei As String
            Dim strHigh As String
            Dim strLow As String
            ' Stays "0" and is saved as-is if no option button is checked.
            Dim strKoteiHendoNo As String = "0"

            If rdoKotei.Checked = True Then
                strKoteiHendoNo = "1" '固定
            ElseIf rdoHendo.Checked = True Then
                strKoteiHendoNo = "2" '変動
            ElseIf rdoKyotu.Checked = True Then
                strKoteiHendoNo = "9" '共通
            End If
            strKotei = txtKotei.Text
            strLow = txtLow.Text
            strHigh = txtHigh.Text

            Dim objDTab As DataTable
            ' The rows are fetched again rather than reusing Load's table, and each one gets
            ' identical values; with no rows, nothing is written but the dialog still closes.
            objDTab = objTbl.getTbDetailsSettei(pSKU)
            If Not objDTab Is Nothing AndAlso objDTab.Rows.Count <> 0 Then
                For Each objDRow As DataRow In objDTab.Rows
                    objDRow("KOTEIHENDONO") = strKoteiHendoNo
                    objDRow("KOTEIKAKAKU") = strKotei
                    objDRow("HENDOLOW") = strLow
                    objDRow("HENDOHIGH") = strHigh

                    ' A failed range update only shows a message; the row is still passed to
                    ' setSyohin and the loop goes on.
                    If setSyohinMeHaniDR(objDRow) = False Then
                        ShowMsgBox(1, "改定価格範囲設定(DataRow)")
                    End If
                    '商品マスタの改定情報設定 
                    If objTbl.setSyohin(objDRow) = False Then
                        ShowMsgBox(1, "データ保存失敗")
                    End If
                Next
            End If

            ' Reached even after save failures; an exception skips this, so the dialog stays open.
            Me.Close()
        Catch ex As Exception
            LogWrite(9, "fKakakuSet.vb", "cmdSave_Click", "Exception:" & ex.Message)
            ShowMsgBox(9, ex.Message)
        End Try
    End Sub


End Class
