''' <summary>
''' Reads table names and runs select, insert, update, delete and existence queries against
''' Access-style databases through OLE DB, plus one insert through SQL Server's client. Every query
''' method opens its own connection from the given connection string, builds the SQL text by joining
''' the caller's table name, field list, values or condition verbatim, runs it, then closes the
''' connection, so no state is shared between calls. Failures are not passed on as exceptions: each
''' method reports them through its return value, a message box or skipped statements.
''' </summary>
Public Class Cls_Data


#Region "读取数据类"

    Public Function GetDataTables_OleDb(ByVal OleConn As System.Data.OleDb.OleDbConnection) As ArrayList
        ' Errors are skipped rather than raised, so a failed schema query yields a partial or
        ' empty list.
        On Error Resume Next
        Dim _list As New ArrayList
        Dim aTable As System.Data.DataTable = OleConn.GetSchema("Tables")
        For i As Integer = 0 To aTable.Rows.Count - 1
            ' In the OLE DB Tables schema, column 3 is TABLE_TYPE and column 2 is TABLE_NAME;
            ' keeping only "TABLE" leaves out views and system tables.
            If aTable.Rows(i).ItemArray(3).ToString = "TABLE" Then
                _list.Add(aTable.Rows(i).ItemArray(2).ToString)
            End If
        Next
        Return _list
    End Function


#End Region

#Region "Access存取类"


    Public Function AccessData_Search(ByVal strConTask As String, ByVal _TableName As String, ByVal selectField As String, ByVal whereStr As String) As System.Data.DataView
        Try
            If selectField = "" Then
                selectField = "*"
            End If
            Dim connection As New System.Data.OleDb.OleDbConnection(strConTask)
            connection.Open()
            Dim strSql As String
            ' With whereStr "ID=3" and table Users this yields select * from [Users] where (ID=3);
            ' an empty whereStr returns every row.
            If whereStr <> "" Then
                strSql = "select " & selectField & " from [" & _TableName & "] where (" & whereStr & ")"
            Else
                strSql = "select " & selectField & " from [" & _TableName & "]"
            End If
            Dim adapter As New System.Data.OleDb.OleDbDataAdapter(strSql, connection)
            Dim ds As New DataSet
            ' Naming the filled table after _TableName lets the next line fetch it by that same
            ' name.
            adapter.Fill(ds, _TableName)
            Dim myDt As DataTable = ds.Tables(_TableName)
            ds.Dispose()
            adapter.Dispose()
            connection.Close()
            connection.Dispose()
            Dim v As New System.Data.DataView
            v.Table = myDt
            Return v
        Catch ex As Exception
            ' Any failure, including a bad connection string or bad SQL, gives Nothing, so callers
            ' must check before using the view.
            Return Nothing
        End Try
    End Function

    Public Function AccessData_Save(ByVal strConTask As String, ByVal _TableName As String, ByVal _Fields As String, ByVal _Value As String) As String
        Try
            Dim strSql As String
            Dim connection As New System.Data.OleDb.OleDbConnection(strConTask)
            connection.Open()
            ' Fields and values are pasted in as given, so _Fields "Name,Age" with _Value
            ' "'Tom',20" gives VALUES ('Tom',20); text values must carry their own quotes.
            strSql = "INSERT INTO [" & _TableName & "] (" & _Fields & ") VALUES (" & _Value & ")"
            Dim objCommand As New System.Data.OleDb.OleDbCommand(strSql, connection)
            objCommand.ExecuteNonQuery()
            objCommand.Dispose()
            strSql = Nothing
            connection.Close()
            connection.Dispose()
            ' Success is signalled by the literal "OK"; on failure this method prefixes the
            ' message with its name, unlike the other writers.
            Return "OK"
        Catch ex As Exception
            Return "AccessData_Save:" & ex.Message
        End Try
    End Function

    Public Function AccessData_Update(ByVal strConTask As String, ByVal _TableName As String, ByVal SetStr As String, ByVal WhereStr As String) As String
        Try
            Dim connection As New System.Data.OleDb.OleDbConnection(strConTask)
            connection.Open()
            Dim strSql As String
            ' SetStr is a ready-made assignment list such as Age=21, pasted in as given.
            strSql = "update [" & _TableName & "] Set " & SetStr & " where (" & WhereStr & ")"
            Dim objCommand As New System.Data.OleDb.OleDbCommand(strSql, connection)
            objCommand.ExecuteNonQuery()
            objCommand.Dispose()
            strSql = Nothing
            connection.Close()
            connection.Dispose()
            Return "OK"
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Function AccessData_IFTrue(ByVal strConTask As String, ByVal _TableName As String, ByVal WhereStr As String) As Boolean
        Try
            Dim connection As New System.Data.OleDb.OleDbConnection(strConTask)
            connection.Open()
            Dim strSql As String
            strSql = "select * from [" & _TableName & "] where (" & WhereStr & ")"
            Dim objCommand As New System.Data.OleDb.OleDbCommand(strSql, connection)
            ' ExecuteScalar gives the first column of the first row, or Nothing when the query
            ' returns no rows.
            Dim objValue As Object = objCommand.ExecuteScalar
            objCommand.Dispose()
            strSql = Nothing
            connection.Close()
            connection.Dispose()
            If objValue Is Nothing Then ' no matching row
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            ' Errors are shown to the user and then reported as no match.
            MessageBox.Show("【AccessData_Select】 Err：" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    Public Function AccessData_Delete(ByVal strConTask As String, ByVal _TableName As String, ByVal WhereStr As String) As String
        Try
            Dim connection As New System.Data.OleDb.OleDbConnection(strConTask)
            connection.Open()
            Dim strSql As String
            strSql = "Delete from [" & _TableName & "] where (" & WhereStr & ")"
            Dim objCommand As New System.Data.OleDb.OleDbCommand(strSql, connection)
            objCommand.ExecuteNonQuery()
            objCommand.Dispose()
            strSql = Nothing
            connection.Close()
            connection.Dispose()
            Return "OK"
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Function SaveSQLData(ByVal strConTask As String, ByVal _TableName As String, ByVal _Fields As String, ByVal _Value As String) As String
        Try
            ' Uses the SQL Server client, so strConTask must be a SqlClient connection string
            ' rather than an OLE DB one.
            Dim objConn As New System.Data.SqlClient.SqlConnection(strConTask)
            objConn.Open()
            Dim strSql As String
            strSql = "INSERT INTO [" & _TableName & "] (" & _Fields & ") VALUES (" & _Value & ")"
            Dim objCommand As New System.Data.SqlClient.SqlCommand(strSql, objConn)
            objCommand.ExecuteNonQuery()
            objCommand.Dispose()
            strSql = Nothing
            objConn.Close()
            objConn.Dispose()
            Return "OK"
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function


#End Region


End Class
