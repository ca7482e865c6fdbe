' Stand-in for the Jet engine behind System.Data.OleDb (Mono's OleDb only throws): the members the
' program's files call, running their SQL on the SQLite file named by "Data Source" through
' Mono.Data.Sqlite. Jet's "?" markers are bound by position; a multi-column "alter table ... add
' column a ..., b ..." is run as one ALTER per column, as SQLite takes only one.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Implements IDisposable
        Public ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        ''' <summary>Opens the file of "Data Source"; like Jet, a missing file is an error.</summary>
        Public Sub Open()
            Dim Path As String = ""
            For Each Part As String In ConnectionString.Split(";"c)
                Dim Pair As String() = Part.Split(New Char() {"="c}, 2)
                If Pair.Length = 2 AndAlso Pair(0).Trim().ToLower() = "data source" Then Path = Pair(1).Trim().Replace("\", "/")
            Next
            If Not IO.File.Exists(Path) Then Throw New IO.FileNotFoundException("Could not find file '" & Path & "'.", Path)
            Sqlite = New SqliteConnection("Data Source=" & Path & ";Default Timeout=30")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>"Tables": one row per table, TABLE_NAME in column 2 and TABLE_TYPE in column 3.</summary>
        Public Function GetSchema(ByVal CollectionName As String) As DataTable
            Dim Table As New DataTable(CollectionName)
            For Each Name As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                Table.Columns.Add(Name)
            Next
            Using Cmd As New SqliteCommand("select name from sqlite_master where type='table'", Sqlite)
                Using Reader As SqliteDataReader = Cmd.ExecuteReader()
                    While Reader.Read()
                        Dim Name As String = Reader.GetString(0)
                        Table.Rows.Add(Nothing, Nothing, Name, If(Name.StartsWith("sqlite_"), "SYSTEM TABLE", "TABLE"))
                    End While
                End Using
            End Using
            Return Table
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>The name is ignored: Jet binds the "?" markers in the order they are added.</summary>
        Public Sub AddWithValue(ByVal ParameterName As String, ByVal Value As Object)
            Values.Add(If(Value, DBNull.Value))
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public CommandText As String
        Public Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New(ByVal CommandText As String, ByVal Connection As OleDbConnection)
            Me.CommandText = CommandText
            Me.Connection = Connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Dim Count As Integer
            For Each Cmd As SqliteCommand In Translate(CommandText, Parameters, Connection)
                Count += Cmd.ExecuteNonQuery()
            Next
            Return Count
        End Function

        ''' <summary>First column of the first row, Nothing when there is no row.</summary>
        Public Function ExecuteScalar() As Object
            Dim Commands As List(Of SqliteCommand) = Translate(CommandText, Parameters, Connection)
            For i As Integer = 0 To Commands.Count - 2
                Commands(i).ExecuteNonQuery()
            Next
            Return Commands(Commands.Count - 1).ExecuteScalar()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>
        ''' SQLite commands for Jet SQL: each "?" outside quotes becomes @pN bound to the N-th value,
        ''' and "alter table T add column a ..., b ..." becomes one ALTER per column.
        ''' </summary>
        Friend Shared Function Translate(ByVal Sql As String, ByVal Parameters As OleDbParameterCollection, ByVal Connection As OleDbConnection) As List(Of SqliteCommand)
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Dim Text As New Text.StringBuilder
            Dim Quote As Char = Nothing
            Dim N As Integer
            For Each C As Char In Sql
                If Quote <> Nothing Then
                    If C = Quote Then Quote = Nothing
                ElseIf C = "'"c Or C = """"c Then
                    Quote = C
                ElseIf C = "?"c Then
                    Text.Append("@p" & N)
                    N += 1
                    Continue For
                End If
                Text.Append(C)
            Next
            Dim Statements As New List(Of String)
            Dim Alter As Match = Regex.Match(Text.ToString(), "^\s*alter\s+table\s+(\S+)\s+add\s+column\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Alter.Success Then
                For Each Column As String In Regex.Split(Alter.Groups(2).Value, ",(?![^(]*\))")
                    Statements.Add("alter table " & Alter.Groups(1).Value & " add column " & Column.Trim())
                Next
            Else
                Statements.Add(Text.ToString())
            End If
            Dim Commands As New List(Of SqliteCommand)
            For Each Statement As String In Statements
                Dim Cmd As New SqliteCommand(Statement, Connection.Sqlite)
                For i As Integer = 0 To N - 1
                    Cmd.Parameters.AddWithValue("@p" & i, If(i < Parameters.Values.Count, Parameters.Values(i), DBNull.Value))
                Next
                Commands.Add(Cmd)
            Next
            Return Commands
        End Function
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Private ReadOnly Command As OleDbCommand

        Public Sub New(ByVal SelectCommandText As String, ByVal SelectConnection As OleDbConnection)
            Command = New OleDbCommand(SelectCommandText, SelectConnection)
        End Sub

        ''' <summary>Fills (or adds) the named table; a closed connection is opened for the call.</summary>
        Public Function Fill(ByVal DataSet As DataSet, ByVal SrcTable As String) As Integer
            Dim WasClosed As Boolean = Command.Connection.Sqlite Is Nothing
            If WasClosed Then Command.Connection.Open()
            Try
                Using Adapter As New SqliteDataAdapter(OleDbCommand.Translate(Command.CommandText, Command.Parameters, Command.Connection)(0))
                    Return Adapter.Fill(DataSet, SrcTable)
                End Using
            Finally
                If WasClosed Then Command.Connection.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
