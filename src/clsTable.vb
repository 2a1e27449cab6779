''' <summary>
''' Wraps the program's reads and writes to a password-protected Jet database file in the
''' executable's folder, plus a trial check that ties a date in the registry to one stored in the
''' database. Each data method opens its own connection through dbConnection, runs one or two
''' commands, and closes the connection on both the success and the Catch path. Failures are logged
''' and shown in a message, and the method returns False, an empty string or Nothing instead of
''' throwing. tbGlobalData is a key/value table addressed by KeyID and column name; setRegEdit
''' writes it through setTbGlobalData and CheckRegTaiken reads it back through getTbGlobalData, so
''' all three must agree on which key and column hold which value. TbDetailsSettei rows are keyed by
''' SKU and written whole by setSyohin, while TbLog gets numbered rows from setTbLog and a 180-day
''' purge from delTbLog.
''' </summary>
Public Class clsTable

#Region "dbConnection"
    ''' <summary>
    ''' Returns a new connection that has not been opened; every caller opens and closes it itself,
    ''' so no connection is shared between calls. Callers call Open on the result directly, so if
    ''' this returns Nothing the failure surfaces again as an exception inside the caller's own
    ''' Catch.
    ''' </summary>
    Function dbConnection() As System.Data.OleDb.OleDbConnection
        Try

            ' The database is looked up in the folder the executable started from, not the current
            ' working directory, so starting the program from another folder still finds it.
            Dim dbFile As String = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "Data100.mdb")
            Dim cs As String = "Provider=Microsoft.Jet.OLEDB.4.0;"
            cs = cs & "Data Source=" & dbFile & ";"
            cs = cs & "Persist Security Info=True;"
            cs = cs & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            '
            dbConnection = New System.Data.OleDb.OleDbConnection(cs)
        Catch ex As Exception
            dbConnection = Nothing
            ' Failures are logged with the file and method name and also shown to the user. The
            ' same pattern ends the Catch blocks below, except in setRegEdit.
            Call LogWrite(9, "clsTable.vb", "dbConnection", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal; Nothing and
    ''' DBNull become an empty string. Example: O'Neil becomes O''Neil.
    ''' </summary>
    Private Function EscapeSql(lValue As Object) As String
        If lValue Is Nothing OrElse IsDBNull(lValue) Then
            Return ""
        End If
        Return CStr(lValue).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Turns Nothing or DBNull into an empty string and anything else into its string form, so text
    ''' parameters never pass DBNull to the database.
    ''' </summary>
    Private Function TextValue(lValue As Object) As String
        If lValue Is Nothing OrElse IsDBNull(lValue) Then
            Return ""
        End If
        Return CStr(lValue)
    End Function

#End Region

#Region "Globalデータテーブルアクセス"
    ''' <summary>
    ''' Reads one column of the tbGlobalData row with the given KeyID and returns it as text. The
    ''' result is an empty string for a missing row, a NULL value or any exception, and callers
    ''' cannot tell these apart. The column name goes into the SQL text as given, so it must name an
    ''' existing column.
    ''' </summary>
    Function getTbGlobalData(lKeyID As Integer, lColumn As String) As String
        Dim dbConn As System.Data.OleDb.OleDbConnection = Nothing
        Dim sdr As System.Data.OleDb.OleDbDataReader = Nothing

        Try

            getTbGlobalData = ""
            Dim OleDbc As System.Data.OleDb.OleDbCommand
            '
            dbConn = dbConnection()
            dbConn.Open()
            OleDbc = dbConn.CreateCommand
            ' Only the key is a value here; lColumn is spliced in as an identifier because OLE DB
            ' parameters bind values, not column names.
            OleDbc.CommandText = "SELECT " & lColumn & " FROM tbGlobalData WHERE KeyID = " & lKeyID & vbCrLf
            sdr = OleDbc.ExecuteReader()

            If sdr.HasRows Then

                ' Only the first row is read, so KeyID is expected to identify a single row.
                sdr.Read()
                If IsDBNull(sdr(lColumn)) Then
                    getTbGlobalData = ""
                Else
                    ' Assigning to the String result converts the value to text, so a numeric
                    ' column value of 42 comes back as "42".
                    getTbGlobalData = sdr(lColumn)
                End If

            End If

            If Not sdr Is Nothing Then
                sdr.Close()
                sdr.Dispose()
            End If
            '
            If Not dbConn Is Nothing Then
                dbConn.Close()
                dbConn.Dispose()
            End If

        Catch ex As Exception
            getTbGlobalData = ""
            If Not sdr Is Nothing Then sdr.Close()
            If Not dbConn Is Nothing Then dbConn.Close()
            Call LogWrite(9, "clsTable.vb", "getTbGlobalData", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try


    End Function
    ''' <summary>
    ''' Writes one column of one tbGlobalData row: a SELECT on KeyID decides between UPDATE and
    ''' INSERT. Returns True only when the write and cleanup ran without an exception; otherwise it
    ''' logs, shows a message and returns False.
    ''' </summary>
    Function setTbGlobalData(lKeyID As Integer, lColumn As String, lsetColumn As String) As Boolean
        Dim dbConn As System.Data.OleDb.OleDbConnection = Nothing
        Dim sdr As System.Data.OleDb.OleDbDataReader = Nothing
        Try

            setTbGlobalData = False
            Dim OleDbc_select As System.Data.OleDb.OleDbCommand
            Dim OleDbc_insupd As System.Data.OleDb.OleDbCommand
            '
            dbConn = dbConnection()
            dbConn.Open()
            OleDbc_select = dbConn.CreateCommand
            OleDbc_insupd = dbConn.CreateCommand
            OleDbc_select.CommandText = "SELECT " & lColumn & " FROM tbGlobalData WHERE KeyID = " & lKeyID & vbCrLf
            ' The reader only tests whether the row exists and stays open until the write has run.
            sdr = OleDbc_select.ExecuteReader()

            If sdr.HasRows Then
                ' OLE DB matches ? placeholders by position and ignores the @ name, so each value
                ' must be added in the same order as its ? appears in the text.
                OleDbc_insupd.CommandText = "UPDATE tbGlobalData " & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " set " & lColumn & " = ?" & vbCrLf
                ' Number1 gets the string unchanged so the provider converts it to the column's
                ' type; other columns go through TextValue, which turns Nothing into an empty
                ' string.
                If lColumn = "Number1" Then
                    OleDbc_insupd.Parameters.AddWithValue("@" & lColumn, lsetColumn)
                Else
                    OleDbc_insupd.Parameters.AddWithValue("@" & lColumn, TextValue(lsetColumn))
                End If
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " WHERE KeyID = " & lKeyID & vbCrLf
                OleDbc_insupd.ExecuteNonQuery()
            Else
                ' With no row for this KeyID, the new row is inserted with only KeyID and this one
                ' column; no other columns appear in the insert.
                OleDbc_insupd.CommandText = "INSERT INTO tbGlobalData " & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "( " & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " KeyID " & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "," & lColumn & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ") " & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " VALUES ( " & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & lKeyID & "," & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "?" & vbCrLf
                If lColumn = "Number1" Then
                    OleDbc_insupd.Parameters.AddWithValue("@" & lColumn, lsetColumn)
                Else
                    OleDbc_insupd.Parameters.AddWithValue("@" & lColumn, TextValue(lsetColumn))
                End If
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " ) " & vbCrLf
                OleDbc_insupd.ExecuteNonQuery()
            End If

            If Not sdr Is Nothing Then
                sdr.Close()
                sdr.Dispose()
            End If
            '
            If Not dbConn Is Nothing Then
                dbConn.Close()
                dbConn.Dispose()
            End If
            ' Set only after both the write and the cleanup have finished.
            setTbGlobalData = True


        Catch ex As Exception
            setTbGlobalData = False
            If Not sdr Is Nothing Then sdr.Close()
            If Not dbConn Is Nothing Then dbConn.Close()
            Call LogWrite(9, "clsTable.vb", "setTbGlobalData", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try

    End Function
#End Region

#Region "定価改定テーブル"
#Region "商品改定テーブルから読み込み"
    ''' <summary>
    ''' Loads TbDetailsSettei into a DataTable ordered by SYOHIN_MENO. With an empty SKU it returns
    ''' every row whose SYOHIN_DEL_FLG is True; with a SKU it returns the rows for that SKU whatever
    ''' their flag. Returns Nothing when anything throws, and an empty table when nothing matches.
    ''' </summary>
    Function getTbDetailsSettei(Optional lSKU As String = "") As DataTable
        Dim dbConn As System.Data.OleDb.OleDbConnection = Nothing

        Try

            getTbDetailsSettei = Nothing
            dbConn = dbConnection()
            Dim oledbc As System.Data.OleDb.OleDbCommand = dbConn.CreateCommand
            ' The adapter wraps this same command object, so the CommandText built below is what
            ' Fill runs.
            Dim oledbd As New System.Data.OleDb.OleDbDataAdapter(oledbc)
            Dim dt As New DataTable
            dbConn.Open()

            oledbc.CommandText = "                   SELECT * " & vbCrLf
            oledbc.CommandText = oledbc.CommandText & " FROM   TbDetailsSettei" & vbCrLf
            If lSKU = "" Then
                oledbc.CommandText = oledbc.CommandText & " WHERE  SYOHIN_DEL_FLG = True " & vbCrLf
            Else
                oledbc.CommandText = oledbc.CommandText & " WHERE  SKU = ?" & vbCrLf
                ' The SKU is bound as a parameter, so quotes inside it need no escaping.
                oledbc.Parameters.AddWithValue("@SKU", lSKU)
            End If
            oledbc.CommandText = oledbc.CommandText & " ORDER BY SYOHIN_MENO " & vbCrLf

            '結果テーブルにデータを移す
            oledbd.Fill(dt)

            If Not dt Is Nothing Then
                getTbDetailsSettei = dt
            End If

            oledbd.Dispose()
            oledbc.Dispose()
            If Not dbConn Is Nothing Then
                dbConn.Close()
                dbConn.Dispose()
            End If

        Catch ex As Exception
            getTbDetailsSettei = Nothing
            If Not dbConn Is Nothing Then dbConn.Close()
            Call LogWrite(9, "clsTable.vb", "getTbDetailsSettei", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Writes one product row to TbDetailsSettei, keyed by the trimmed SKU of lDataRow. It updates
    ''' every column but SKU when the SKU exists and inserts otherwise. lDataRow must contain every
    ''' column named below, including the 15 numbered groups, or the lookup throws and the method
    ''' returns False. Text columns go through TextValue so DBNull becomes an empty string; numeric
    ''' and flag columns are passed as they are.
    ''' </summary>
    Function setSyohin(lDataRow As System.Data.DataRow) As Boolean
        Dim dbConn As System.Data.OleDb.OleDbConnection = Nothing
        Dim sdr As System.Data.OleDb.OleDbDataReader = Nothing

        Try

            Dim OleDbc_select As System.Data.OleDb.OleDbCommand
            Dim OleDbc_insupd As System.Data.OleDb.OleDbCommand
            Dim sSKU As String

            setSyohin = False
            '
            dbConn = dbConnection()
            dbConn.Open()
            OleDbc_select = dbConn.CreateCommand
            OleDbc_insupd = dbConn.CreateCommand
            '
            sSKU = Trim(lDataRow("SKU")).ToString

            OleDbc_select.CommandText = "SELECT * FROM TbDetailsSettei " & _
                                        "WHERE SKU = ?" & vbCrLf
            OleDbc_select.Parameters.AddWithValue("@SKU", sSKU)
            sdr = OleDbc_select.ExecuteReader()

            ' The update sets 16 named columns and 60 numbered ones, then binds SKU last for the
            ' WHERE clause: 77 placeholders, whose order must match the order of the AddWithValue
            ' calls.
            If sdr.HasRows Then 'データが存在している場合UPDATE
                OleDbc_insupd.CommandText = "UPDATE TbDetailsSettei " & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " set " & "SYOHIN_DEL_FLG" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_DEL_FLG", lDataRow("SYOHIN_DEL_FLG"))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "MEUPDATE" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@MEUPDATE", lDataRow("MEUPDATE"))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "KOTEIHENDONO" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@KOTEIHENDONO", TextValue(lDataRow("KOTEIHENDONO")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "KOTEIKAKAKU" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@KOTEIKAKAKU", lDataRow("KOTEIKAKAKU"))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "HENDOLOW" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@HENDOLOW", lDataRow("HENDOLOW"))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "HENDOHIGH" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@HENDOHIGH", lDataRow("HENDOHIGH"))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "SYOHIN_MENO" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MENO", TextValue(lDataRow("SYOHIN_MENO")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "SYOHIN_MEASIN" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MEASIN", TextValue(lDataRow("SYOHIN_MEASIN")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "SYOHIN_MENAME" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MENAME", TextValue(lDataRow("SYOHIN_MENAME")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "SYOHIN_MEYMD" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MEYMD", TextValue(lDataRow("SYOHIN_MEYMD")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "SYOHIN_MESURYO" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MESURYO", lDataRow("SYOHIN_MESURYO"))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "SYOHIN_MEKAKAKU" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MEKAKAKU", lDataRow("SYOHIN_MEKAKAKU"))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "SYOHIN_MESORYO" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MESORYO", lDataRow("SYOHIN_MESORYO"))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "SYOHIN_MECONDITION" & "= ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MECONDITION", TextValue(lDataRow("SYOHIN_MECONDITION")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "SYOHIN_MEHANI" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MEHANI", TextValue(lDataRow("SYOHIN_MEHANI")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "    ," & "SYOHIN_RANKING" & " = ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_RANKING", TextValue(lDataRow("SYOHIN_RANKING")))


                ' Fifteen groups of four columns; for iLoop = 3 it adds SYOHIN_KAKAKU3,
                ' SYOHIN_SORYO3, SYOHIN_CONDITION3 and SYOHIN_KAKAKU_TENPONAM3.
                Dim iLoop As Integer = 1

                While (iLoop <= 15)
                    OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " ," & "SYOHIN_KAKAKU" & iLoop & " = ?" & vbCrLf
                    OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_KAKAKU" & iLoop, lDataRow("SYOHIN_KAKAKU" & iLoop))
                    OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " ," & "SYOHIN_SORYO" & iLoop & " = ?" & vbCrLf
                    OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_SORYO" & iLoop, lDataRow("SYOHIN_SORYO" & iLoop))
                    OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " ," & "SYOHIN_CONDITION" & iLoop & " = ?" & vbCrLf
                    OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_CONDITION" & iLoop, TextValue(lDataRow("SYOHIN_CONDITION" & iLoop)))
                    OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " ," & "SYOHIN_KAKAKU_TENPONAM" & iLoop & " = ?" & vbCrLf
                    OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_KAKAKU_TENPONAM" & iLoop, TextValue(lDataRow("SYOHIN_KAKAKU_TENPONAM" & iLoop)))
                    iLoop = iLoop + 1

                End While

                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " WHERE SKU= ?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SKU", sSKU)
                OleDbc_insupd.ExecuteNonQuery()

            Else
                '
                OleDbc_insupd.CommandText = "INSERT INTO TbDetailsSettei " & vbCrLf
                ' The insert lists 17 named columns and then the same 60 numbered ones. The values
                ' further down must follow exactly this order.
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "( " & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "SKU" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",SYOHIN_DEL_FLG" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",MEUPDATE" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",KOTEIHENDONO" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",KOTEIKAKAKU" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",HENDOLOW" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",HENDOHIGH" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",SYOHIN_MENO" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",SYOHIN_MEASIN" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",SYOHIN_MENAME" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",SYOHIN_MEYMD" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",SYOHIN_MESURYO" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",SYOHIN_MEKAKAKU" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",SYOHIN_MESORYO" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",SYOHIN_MECONDITION" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",SYOHIN_MEHANI" & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",SYOHIN_RANKING" & vbCrLf

                ' Column names for the 15 numbered groups, in the same order as the value loop
                ' below that uses iLoop2.
                Dim iLoop As Integer = 1

                While (iLoop <= 15)
                    OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " ,SYOHIN_KAKAKU" & iLoop & vbCrLf
                    OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " ,SYOHIN_SORYO" & iLoop & vbCrLf
                    OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " ,SYOHIN_CONDITION" & iLoop & vbCrLf
                    OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " ,SYOHIN_KAKAKU_TENPONAM" & iLoop & vbCrLf
                    iLoop = iLoop + 1

                End While

                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ") " & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " VALUES ( " & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "?" & vbCrLf
                ' SKU is the first of 71 bound values in the insert: SKU, the ten SYOHIN_ME and
                ' RANKING columns, and the 60 numbered columns.
                OleDbc_insupd.Parameters.AddWithValue("@SKU", sSKU)
                ' A new row always starts with SYOHIN_DEL_FLG and MEUPDATE True, KOTEIHENDONO 9,
                ' and KOTEIKAKAKU, HENDOLOW and HENDOHIGH 9999999, whatever lDataRow holds for
                ' them. Only a later update copies those columns from the row.
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",True" & vbCrLf '有効
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",True" & vbCrLf '適用
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "," & 9 & vbCrLf
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "," & 9999999 & vbCrLf '固定発売価格
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "," & 9999999 & vbCrLf 'buyboxが変動した場合 1より小さくなった場合の固定
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & "," & 9999999 & vbCrLf 'buyboxが変動した場合 2より大きくなった場合の固定
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MENO", TextValue(lDataRow("SYOHIN_MENO")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MEASIN", TextValue(lDataRow("SYOHIN_MEASIN")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MENAME", TextValue(lDataRow("SYOHIN_MENAME")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MEYMD", TextValue(lDataRow("SYOHIN_MEYMD")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MESURYO", lDataRow("SYOHIN_MESURYO"))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MEKAKAKU", lDataRow("SYOHIN_MEKAKAKU"))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MESORYO", lDataRow("SYOHIN_MESORYO"))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MECONDITION", TextValue(lDataRow("SYOHIN_MECONDITION")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_MEHANI", TextValue(lDataRow("SYOHIN_MEHANI")))
                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_RANKING", TextValue(lDataRow("SYOHIN_RANKING")))

                ' Four placeholders per group, matching the column list built by the earlier loop.
                Dim iLoop2 As Integer = 1

                While (iLoop2 <= 15)
                    OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                    OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_KAKAKU" & iLoop2, lDataRow("SYOHIN_KAKAKU" & iLoop2))
                    OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                    OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_SORYO" & iLoop2, lDataRow("SYOHIN_SORYO" & iLoop2))
                    OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                    OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_CONDITION" & iLoop2, TextValue(lDataRow("SYOHIN_CONDITION" & iLoop2)))
                    OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & ",?" & vbCrLf
                    OleDbc_insupd.Parameters.AddWithValue("@SYOHIN_KAKAKU_TENPONAM" & iLoop2, TextValue(lDataRow("SYOHIN_KAKAKU_TENPONAM" & iLoop2)))
                    iLoop2 = iLoop2 + 1

                End While

                OleDbc_insupd.CommandText = OleDbc_insupd.CommandText & " ) " & vbCrLf
                OleDbc_insupd.ExecuteNonQuery()
            End If

            If Not sdr Is Nothing Then
                sdr.Close()
                sdr.Dispose()
            End If

            If Not dbConn Is Nothing Then
                dbConn.Close()
                dbConn.Dispose()
            End If

            ' Reached only when the chosen statement ran and both the reader and connection were
            ' closed.
            setSyohin = True

        Catch ex As Exception

            setSyohin = False
            If Not sdr Is Nothing Then sdr.Close()
            If Not dbConn Is Nothing Then dbConn.Close()
            Call LogWrite(9, "clsTable.vb", "setSyohin", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)

        End Try

    End Function

#End Region
    ''' <summary>
    ''' Deletes every row of TbDetailsSettei with no condition. Returns True when the statement ran,
    ''' and False after logging and a message when it threw.
    ''' </summary>
    Function delSyohin() As Boolean
        Dim dbConn As System.Data.OleDb.OleDbConnection = Nothing
        Try
            Dim oleDbWk As System.Data.OleDb.OleDbCommand
            delSyohin = False
            dbConn = dbConnection()
            dbConn.Open()
            oleDbWk = dbConn.CreateCommand
            oleDbWk.CommandText = "delete * " & vbCrLf
            oleDbWk.CommandText = oleDbWk.CommandText & " from TbDetailsSettei  " & vbCrLf
            oleDbWk.ExecuteNonQuery()

            If Not dbConn Is Nothing Then
                dbConn.Close()
                dbConn.Dispose()
            End If

            delSyohin = True
        Catch ex As Exception
            delSyohin = False
            If Not dbConn Is Nothing Then dbConn.Close()
            Call LogWrite(9, "clsTable.vb", "delSyohin", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try


    End Function

#End Region

#Region "TBログ書込み"
    ''' <summary>
    ''' Appends one row to TbLog holding the next KeyID, the current time and the message. KeyID is
    ''' the current maximum plus one, so with keys up to 41 the new row gets 42.
    ''' </summary>
    Function setTbLog(lMSG As String) As Boolean
        Dim dbConn As System.Data.OleDb.OleDbConnection = Nothing
        Dim sdr As System.Data.OleDb.OleDbDataReader = Nothing

        Try

            setTbLog = False
            Dim OleDbc_select As System.Data.OleDb.OleDbCommand
            Dim OleDbc_insert As System.Data.OleDb.OleDbCommand
            Dim SysDate As DateTime = Date.Now
            Dim iMaxKeyID As Integer

            '
            dbConn = dbConnection()
            dbConn.Open()
            OleDbc_select = dbConn.CreateCommand
            OleDbc_insert = dbConn.CreateCommand

            OleDbc_select.CommandText = "SELECT MAX(KeyID) AS WKMAX FROM TbLog " & vbCrLf
            sdr = OleDbc_select.ExecuteReader()

            ' MAX returns a single row even for an empty table, with a NULL value, so the DBNull
            ' branch is what starts numbering at 1.
            If sdr.HasRows Then
                sdr.Read()
                If IsDBNull(sdr("WKMAX")) Then
                    iMaxKeyID = 1
                Else
                    iMaxKeyID = CInt(sdr("WKMAX")) + 1
                End If
            Else
                iMaxKeyID = 1
            End If

            ' The message is placed inside a quoted literal in the SQL text, so single quotes are
            ' removed rather than doubled; "it's" is stored as "its".
            lMSG = lMSG.Replace("'", "")
            '
            OleDbc_insert.CommandText = "INSERT INTO TbLog " & vbCrLf
            OleDbc_insert.CommandText = OleDbc_insert.CommandText & "( " & vbCrLf
            OleDbc_insert.CommandText = OleDbc_insert.CommandText & " KeyID " & vbCrLf
            OleDbc_insert.CommandText = OleDbc_insert.CommandText & ",CDate " & vbCrLf
            OleDbc_insert.CommandText = OleDbc_insert.CommandText & ",MSG " & vbCrLf
            OleDbc_insert.CommandText = OleDbc_insert.CommandText & ") " & vbCrLf
            OleDbc_insert.CommandText = OleDbc_insert.CommandText & " VALUES ( " & vbCrLf

            OleDbc_insert.CommandText = OleDbc_insert.CommandText & iMaxKeyID & vbCrLf
            ' The time is concatenated as text in the current culture's date format, and the
            ' database parses that text back into CDate.
            OleDbc_insert.CommandText = OleDbc_insert.CommandText & ",'" & SysDate & "'" & vbCrLf
            OleDbc_insert.CommandText = OleDbc_insert.CommandText & ",'" & lMSG & "'" & vbCrLf

            OleDbc_insert.CommandText = OleDbc_insert.CommandText & " ) " & vbCrLf
            OleDbc_insert.ExecuteNonQuery()

            If Not sdr Is Nothing Then
                sdr.Close()
                sdr.Dispose()
            End If

            If Not dbConn Is Nothing Then
                dbConn.Close()
                dbConn.Dispose()
            End If

            setTbLog = True

        Catch ex As Exception

            setTbLog = False
            If Not sdr Is Nothing Then sdr.Close()
            If Not dbConn Is Nothing Then dbConn.Close()
            Call LogWrite(9, "clsTable.vb", "setTbLog", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Returns every TbLog row with the newest CDate first, or Nothing if anything throws.
    ''' </summary>
    Function getTbLog() As DataTable
        Dim dbConn As System.Data.OleDb.OleDbConnection = Nothing

        Try

            getTbLog = Nothing
            dbConn = dbConnection()
            Dim oledbc As System.Data.OleDb.OleDbCommand = dbConn.CreateCommand
            Dim oledbd As New System.Data.OleDb.OleDbDataAdapter(oledbc)
            Dim dt As New DataTable
            dbConn.Open()

            oledbc.CommandText = "                   SELECT * " & vbCrLf
            oledbc.CommandText = oledbc.CommandText & " FROM   TbLog " & vbCrLf
            oledbc.CommandText = oledbc.CommandText & " ORDER BY CDate DESC " & vbCrLf
            '結果テーブルにデータを移す
            oledbd.Fill(dt)

            If Not dt Is Nothing Then
                getTbLog = dt
            End If

            oledbd.Dispose()
            oledbc.Dispose()
            If Not dbConn Is Nothing Then
                dbConn.Close()
                dbConn.Dispose()
            End If

        Catch ex As Exception
            getTbLog = Nothing
            If Not dbConn Is Nothing Then dbConn.Close()
            Call LogWrite(9, "clsTable.vb", "getTbLog", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Deletes log rows whose CDate is at or before the moment exactly 180 days before now.
    ''' Example: a row written 181 days ago is removed, and one written 179 days ago stays. Returns
    ''' False after logging if the delete throws.
    ''' </summary>
    Function delTbLog() As Boolean
        Dim dbConn As System.Data.OleDb.OleDbConnection = Nothing
        Try
            delTbLog = False
            Dim oleDbWk As System.Data.OleDb.OleDbCommand
            Dim SysDate As DateTime = Date.Now

            SysDate = SysDate.AddDays(-180)
            dbConn = dbConnection()
            dbConn.Open()
            oleDbWk = dbConn.CreateCommand

            oleDbWk.CommandText = "delete * " & vbCrLf
            oleDbWk.CommandText = oleDbWk.CommandText & " from TbLog  " & vbCrLf
            ' The cutoff is passed as a date parameter, so no culture's date format is read.
            oleDbWk.CommandText = oleDbWk.CommandText & " Where CDate  <= ?" & vbCrLf
            oleDbWk.Parameters.AddWithValue("@CDate", SysDate)
            oleDbWk.ExecuteNonQuery()

            If Not dbConn Is Nothing Then
                dbConn.Close()
                dbConn.Dispose()
            End If

            delTbLog = True

        Catch ex As Exception
            delTbLog = False
            If Not dbConn Is Nothing Then dbConn.Close()
            Call LogWrite(9, "clsTable.vb", "delTbLog", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try

    End Function

#End Region

#Region "レジストリ"
    ''' <summary>
    ''' Stores SysDate as the value "DateTime" under a key in HKEY_LOCAL_MACHINE. It then saves the
    ''' same moment in tbGlobalData row 11 and that moment plus 30 days in row 19, both in column
    ''' Text1. The registry is written first, so a failed table write still leaves the registry
    ''' value set. A failure on row 11 skips row 19.
    ''' </summary>
    Function setRegEdit(SysDate As DateTime) As Boolean
        Try
            setRegEdit = False

            Dim regKey As Microsoft.Win32.RegistryKey = _
                Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\BelleVik")
            ' clsTable keeps no state, so this new instance behaves the same as calling the
            ' methods on Me.
            Dim clsTb As New clsTable

            regKey.SetValue("DateTime", SysDate)

            ' The date is passed into setTbGlobalData's String parameter, so the stored text
            ' follows the current culture's date format, and CheckRegTaiken reads it back in that
            ' format.
            If Not clsTb.setTbGlobalData(11, "Text1", SysDate) Then
                setRegEdit = False
                Call ShowMsgBox(9, "「インストール年月日」テーブルに書き込み失敗")
                Call LogWrite(9, "clsTable.vb", "setRegEdit", "「インストール年月日」テーブルに書き込み失敗")
                Exit Function
            End If

            If Not clsTb.setTbGlobalData(19, "Text1", SysDate.AddDays(30)) Then
                setRegEdit = False
                Call ShowMsgBox(9, "「ライセンス有効期限」テーブルに書き込み失敗")
                Call LogWrite(9, "clsTable.vb", "setRegEdit", "「ライセンス有効期限」テーブルに書き込み失敗")
                Exit Function
            End If
            setRegEdit = True
        Catch ex As Exception
            setRegEdit = False
            Call LogWrite(9, "clsTable.vb", "setRegEdit", "Exception:" & ex.Message)
            ' This Catch shows the message directly with MessageBox rather than through
            ' ShowMsgBox.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when the registry date and the row-11 date both exist and print the same,
    ''' at most 30 days have passed since that date, and the count in row 15 column Number1 is at
    ''' most 500. When there is neither a registry key nor a row-11 date, it first calls setRegEdit
    ''' with the current time and then checks against what was written. Any other mismatch, a
    ''' missing value or an exception returns False.
    ''' </summary>
    Function CheckRegTaiken() As Boolean

        Try

            CheckRegTaiken = False

            Dim clsTB As New clsTable
            Dim RegKEY As String = "Software\BelleVik"
            Dim rgstValue As String = "DateTime"

            ' Assigning Nothing to a Date gives its default value, which the checks below take to
            ' mean no stored date.
            Dim rgDateTime As Date = Nothing
            Dim tbDateTime As Date = Nothing
            Dim iUploadCount As Integer = 0

            Dim rgNOWDateTime As Date = Date.Now
            Dim rgNowDateTime2 As Date = rgNOWDateTime


            ' Row 11 is used only when its text parses as a date; otherwise tbDateTime keeps the
            ' default value.
            If IsDate(clsTB.getTbGlobalData(11, "Text1")) Then
                tbDateTime = clsTB.getTbGlobalData(11, "Text1")
            End If

            Dim RegistryKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(RegKEY)

            ' The text result is converted to Integer implicitly; an empty string, returned for a
            ' missing row or NULL, cannot convert and sends control to the Catch, so the check
            ' returns False.
            iUploadCount = clsTB.getTbGlobalData(15, "Number1")


            ' A missing key with no stored date is treated as a first run; a stored date without
            ' the key returns False.
            If RegistryKey Is Nothing Then

                If tbDateTime = Nothing Then 'レジストリがなくTBに値もない場合はレジストリを作成
                    If Not setRegEdit(rgNOWDateTime) Then
                        CheckRegTaiken = False
                        Exit Function
                    End If
                    ' Rereading row 11 makes the comparison below use the text the database now
                    ' holds, not the in-memory time.
                    tbDateTime = clsTB.getTbGlobalData(11, "Text1")
                Else
                    CheckRegTaiken = False
                    Exit Function
                End If

            Else

                ' With the key present, its DateTime value must parse as a date; it replaces the
                ' current time held in rgNowDateTime2.
                If IsDate(RegistryKey.GetValue(rgstValue)) Then
                    rgNowDateTime2 = RegistryKey.GetValue(rgstValue)
                Else
                    CheckRegTaiken = False
                    Exit Function
                End If


            End If


            'レジストリに値があれば日付に変換
            If IsDate(rgNowDateTime2) Then
                ' The comparison below uses the default ToString form, which shows whole seconds.
                ' On a first run, the fraction of a second lost when the time was stored as text
                ' therefore causes no mismatch.
                rgDateTime = rgNowDateTime2
            Else
                CheckRegTaiken = False
                Exit Function
            End If

            'インストール年月日がレジストリと別の場合
            If rgDateTime.ToString <> tbDateTime.ToString Then
                CheckRegTaiken = False
                Exit Function

            End If
            'ライセンス期限が過ぎたらアウト
            If tbDateTime.AddDays(30) < Now Then
                ' The limit is the stored date plus 30 days: a date 31 days old fails here and one
                ' 29 days old passes.
                CheckRegTaiken = False
                Exit Function
            End If
            '500品以上登録されたらアウト
            If iUploadCount > 500 Then
                ' A count of 500 still passes; 501 fails.
                CheckRegTaiken = False
                Exit Function
            End If

            If Not RegistryKey Is Nothing Then
                RegistryKey.Close()
            End If

            Return True

        Catch ex As Exception
            CheckRegTaiken = False
            Call LogWrite(9, "clsTable.vb", "CheckRegEdit", "Exception:" & ex.Message)
            Call ShowMsgBox(9, ex.Message)
        End Try

    End Function
#End Region

End Class
