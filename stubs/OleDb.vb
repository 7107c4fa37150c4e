' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which is not to be had off Windows.
' It declares the OleDb classes and members that the program calls and hands the work on to
' Mono.Data.Sqlite: the Jet connection string becomes an SQLite one, Jet date literals #m/d/yyyy#
' become the text in which SQLite keeps dates, and the tables' relations are enforced as Jet does.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As New SqliteConnection()

        Public Sub New()
        End Sub

        ''' <summary>Only the file in Data Source is kept; the backslash before its name is a Windows one.</summary>
        Public Sub New(connectionString As String)
            Me.New()
            Dim path As String = Regex.Match(connectionString, "Data Source\s*=\s*'?([^';]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Inner.ConnectionString = "Data Source=" & path.Replace("\"c, IO.Path.DirectorySeparatorChar) & ";FailIfMissing=True"
        End Sub

        Public Sub Open()
            Inner.Open()
            ' Jet keeps the relations between tables, cascades included.
            Using cmd As New SqliteCommand("PRAGMA foreign_keys = ON;", Inner)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Friend ReadOnly Inner As SqliteCommand

        ''' <summary>Parameters are the ? marks of the text, bound in the order they are added.</summary>
        Public Sub New(cmdText As String, connection As OleDbConnection)
            Dim sql As String = Regex.Replace(cmdText, "#(\d{1,2})/(\d{1,2})/(\d{4})#",
                Function(m) "'" & New Date(CInt(m.Groups(3).Value), CInt(m.Groups(1).Value), CInt(m.Groups(2).Value)).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'")
            Inner = New SqliteCommand(sql, connection.Inner)
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return New OleDbParameterCollection(Inner.Parameters)
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Inner.ExecuteScalar()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    ''' <summary>The ? marks are bound by position, as OleDb does: the names mean nothing and may repeat.</summary>
    Public Class OleDbParameterCollection
        Private ReadOnly inner As SqliteParameterCollection

        Friend Sub New(inner As SqliteParameterCollection)
            Me.inner = inner
        End Sub

        Public Function AddWithValue(parameterName As String, value As Object) As SqliteParameter
            Return inner.AddWithValue(Nothing, value)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Friend ReadOnly Inner As SqliteDataAdapter

        Public Sub New()
            Inner = New SqliteDataAdapter()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Inner = New SqliteDataAdapter(selectCommand.Inner)
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            Me.New(New OleDbCommand(selectCommandText, selectConnection))
        End Sub

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Fill = Inner.Fill(dataSet, srcTable)
            JetNames(dataSet.Tables(srcTable))
        End Function

        Public Function Fill(dataTable As DataTable) As Integer
            Fill = Inner.Fill(dataTable)
            JetNames(dataTable)
        End Function

        ''' <summary>
        ''' SQLite reads a parenthesised Jet join as a subquery and names its repeated columns
        ''' "name:1"; Jet names a column as the query does.
        ''' </summary>
        Private Shared Sub JetNames(table As DataTable)
            For Each col As DataColumn In table.Columns
                Dim name As String = Regex.Replace(col.ColumnName, ":\d+$", "")
                If Not table.Columns.Contains(name) Then col.ColumnName = name
            Next
        End Sub

        Public Function Update(dataTable As DataTable) As Integer
            Return Inner.Update(dataTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    ''' <summary>Gives the adapter the INSERT, UPDATE and DELETE of its SELECT's table.</summary>
    Public Class OleDbCommandBuilder
        Private ReadOnly inner As SqliteCommandBuilder

        Public Sub New()
            inner = New SqliteCommandBuilder()
        End Sub

        Public Sub New(adapter As OleDbDataAdapter)
            inner = New SqliteCommandBuilder(adapter.Inner)
        End Sub
    End Class

End Namespace
