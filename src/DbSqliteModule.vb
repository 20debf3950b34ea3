Imports System.Data.SQLite

Module DbSqliteModule

    ''' <summary>
    ''' Every public query method assigns a new DataTable here before calling DbConnect, which fills
    ''' or resets it in place. DbConnect therefore needs this field to be non-Nothing before it is
    ''' called.
    ''' </summary>
    Private _dt As DataTable

    ''' <summary>
    ''' Only the cmd values "select" and "execute" run the SQL. Any other value opens and closes the
    ''' connection without executing anything.
    ''' </summary>
    Private Sub DbConnect(cmd As String, sql As String)
        Using objConn As New SQLiteConnection()
            ' The data source is DBPath joined directly with the text read from Data.config under
            ' AppPath, with no separator added between them.
            objConn.ConnectionString = "Data Source=" & RegistrationModule.DBPath & GetContent(RegistrationModule.AppPath & "\Data\Data.config") & ";"
            objConn.Open() 'Open connection
            Dim objCmd As New SQLiteCommand 'Create a new command
            objCmd.Connection = objConn
            objCmd.CommandText = sql                 'Set connection and SQL string
            If cmd = "select" Then
                Dim r As SQLiteDataReader = objCmd.ExecuteReader() 'Execute and grab a data reader
                ' Reset clears both schema and rows, so Load rebuilds the columns from this query
                ' rather than merging with a previous result.
                _dt.Reset()
                _dt.Load(r)                                        'Load datatable with reader
            ElseIf cmd = "execute" Then
                objCmd.ExecuteNonQuery()
                _dt.Reset()
            End If

            objConn.Close()
        End Using
    End Sub

    Private Function FieldAutoType(ByVal fld As String) As String
        Return If(IsNumeric(fld), fld, "'" & fld & "'")
    End Function

    Private Function DbSelect(strTbl As String, arrGet As String(), ByVal arrWhr As String(,)) As String
        Dim sql As String = "SELECT " & String.Join(",", arrGet) & " FROM [" & strTbl & "]" & DbWhere(arrWhr)
        Return sql
    End Function

    Private Function DbWhere(Optional ByVal arr As String(,) = Nothing) As String
        Dim sql As String = ""
        If arr IsNot Nothing Then
            Dim i, cnt As Integer
            Dim j As String = ""
            Dim ar As String()
            ' arr is a two-dimensional array with one row per condition. UBound(arr) is the last
            ' condition index.
            cnt = UBound(arr)
            ReDim ar(cnt)
            For i = 0 To UBound(arr)
                ' A two-column array (second upper bound 1) always uses "=". With three columns,
                ' the third column supplies the operator.
                j = If(UBound(arr, 2) = 1, "=", arr(i, 2))

                ' Except for " IN ", values are quoted and single quotes are doubled. For example,
                ' {"name","O'Neil"} gives [name]='O''Neil'. With " IN ", the value is inserted
                ' raw, so {"ID"," IN ","(1,2)"} gives [ID] IN (1,2).
                ar(i) = If(j <> " IN ", "[" & arr(i, 0) & "]" & j & "'" & Replace(arr(i, 1), "'", "''") & "'", "[" & arr(i, 0) & "]" & j & arr(i, 1))
                ' The clause is rebuilt on each pass, so after the last row it joins every
                ' condition with AND.
                sql = " WHERE " & String.Join(" AND ", ar)
            Next
        End If
        Return sql
    End Function

    Public Sub DbInsert(tblName As String, arrVal As String(,))
        Dim cnt As Integer
        Dim sql As String
        cnt = UBound(arrVal)
        Dim arrF(cnt), arrV(cnt) As String
        For i As Integer = 0 To cnt
            arrF(i) = arrVal(i, 0)
            arrV(i) = FixQuote(arrVal(i, 1))
        Next
        ' Every value is wrapped in single quotes, including numbers. For example,
        ' {{"a","1"},{"b","x"}} gives INSERT INTO [t] ([a], [b]) VALUES ('1', 'x'), with each
        ' value first passed through FixQuote.
        sql = "INSERT INTO [" & tblName & "] ([" & String.Join("], [", arrF) & "]) VALUES ('" & String.Join("', '", arrV) & "')"
        DbConnect("execute", sql)
    End Sub

    Public Sub DbUpdate(tblName As String, arrSet As String(,), ByVal arrWhr As String(,))
        'UPDATE tblName SET field=value
        Dim cnt, i As Integer
        Dim sql As String
        cnt = UBound(arrSet)
        Dim arr(cnt) As String
        For i = 0 To cnt
            arr(i) = "[" & arrSet(i, 0) & "]='" & FixQuote(arrSet(i, 1)) & "'"
        Next
        ' A Nothing arrWhr produces an empty WHERE clause, so every row in the table is updated.
        sql = "UPDATE [" & tblName & "] SET " & String.Join(", ", arr) & DbWhere(arrWhr)
        DbConnect("execute", sql)
    End Sub

    Public Sub DbDelete(tblName As String, id As Integer)
        'DELETE FROM table_name WHERE [condition];
        Dim strQuery As String = "DELETE FROM [" & tblName & "] WHERE ID = " & id
        DbConnect("execute", strQuery)
    End Sub

    Public Function DbLoadData(strTbl As String, Optional ByVal arrWhr As String(,) = Nothing) As DataTable
        Dim strQuery As String
        _dt = New DataTable(strTbl)
        strQuery = DbSelect(strTbl, New String() {"*"}, arrWhr)
        DbConnect("select", strQuery)
        Return _dt
    End Function

    Public Function DbGetData(tblName As String, arrGet As String(), Optional ByVal arrWhr As String(,) = Nothing) As String(,)
        Dim arrData As String(,) = Nothing
        Dim j, i, Columns, Rows As Integer

        ' All columns are loaded first, and only the names in arrGet are copied out afterwards.
        Dim data As DataTable = DbLoadData(tblName, arrWhr)
        If data.Rows.Count > 0 Then
            Columns = arrGet.Length - 1
            Rows = data.Rows.Count - 1
            ' The result is indexed as (row, column), in the same column order as arrGet. When
            ' nothing matches, it is returned as Nothing rather than an empty array.
            ReDim arrData(Rows, Columns)

            For i = 0 To Columns
                For j = 0 To Rows
                    arrData(j, i) = data.Rows(j)(arrGet(i)).ToString()
                Next
            Next
        End If

        Return arrData
    End Function

    Public Function DbCount(strTbl As String, Optional ByVal arrWhr As String(,) = Nothing) As Integer
        Dim strQuery As String
        _dt = New DataTable(strTbl)
        strQuery = DbSelect(strTbl, New String() {"COUNT(*)"}, arrWhr)
        DbConnect("select", strQuery)
        ' COUNT(*) returns one row with one column, so cell (0,0) holds the total.
        Return CInt(_dt.Rows(0)(0))
    End Function

    Public Function DbIsLoginValid(arrWhr As String(,)) As Boolean
        Dim tblName As String = "tbl_user"
        _dt = New DataTable(tblName)
        Dim sql As String = DbSelect(tblName, New String() {"*"}, arrWhr)
        DbConnect("select", sql)
        ' The login is valid when at least one user row matches every condition in arrWhr.
        Return If(_dt.Rows.Count > 0, True, False)
    End Function

    Public Function DbIsAdmin() As Boolean
        Dim tblName As String = "tbl_user"
        _dt = New DataTable(tblName)
        Dim arrWhr As String(,) = New String(0, 1) {{"username", USER_NAME}}
        Dim sql As String = DbSelect(tblName, New String() {"*"}, arrWhr)
        DbConnect("select", sql)
        ' The result is True only when the first user row matching USER_NAME has an ID of 1. The
        ' ID text is compared with the number 1 through Visual Basic conversion.
        Return If(_dt.Rows.Count > 0, If(_dt.Rows(0)("ID").ToString() = 1, True, False), False)
    End Function

    Public Function DbSGetTotalQuery(sql As String) As Integer
        _dt = New DataTable("tbl_total")
        DbConnect("select", sql)
        ' This returns the number of rows the query produced, not a value selected by the query. A
        ' SELECT COUNT(*) would therefore return 1.
        Return _dt.Rows.Count
    End Function

    Public Function DbSLoadDataQuery(sql As String) As DataTable
        ' The caller supplies the complete SQL text, which is run as-is.
        _dt = New DataTable("tbl_query")
        DbConnect("select", sql)
        Return _dt
    End Function

End Module
