' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0, Extended Properties=dBase IV),
' which exists only on Windows. It holds just what vatue's mainModule calls and answers its SQL
' (select * / select count(*) from a table, optionally where FIELD='VALUE') from the .dbf files of
' the Data Source folder, read with NetTopologySuite's DbfReader (text in code page 1250).
Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports NetTopologySuite.IO.Esri.Dbf

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        ' With the dBase provider the Data Source is a folder, and each .dbf file in it a table.
        Friend ReadOnly Folder As String

        Public Sub New(ByVal connectionString As String)
            Folder = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
        End Sub

        Public Sub Open()
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly sql As String
        Private ReadOnly connection As OleDbConnection

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Me.sql = sql
            Me.connection = connection
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Dim query As Match = Regex.Match(sql, "^\s*select\s+(\*|count\(\*\))\s+from\s+(`[^`]+`|\S+)(?:\s+where\s+(\w+)\s*=\s*'([^']*)')?\s*;?\s*$", RegexOptions.IgnoreCase)
            If Not query.Success Then Throw New NotSupportedException("Nieobsługiwane zapytanie: " & sql)
            ' A table is a name in back quotes or a path without extension, as Jet takes them: unquoted,
            ' it ends at the first space.
            Dim table As String = query.Groups(2).Value.Trim("`"c).Replace("\"c, Path.DirectorySeparatorChar)
            Dim names As New List(Of String)
            Dim rows As New List(Of Object())
            Dim result As New OleDbDataReader(names, rows)
            Using dbf As New DbfReader(Path.Combine(connection.Folder, table & ".dbf"), Encoding.GetEncoding(1250))
                For i As Integer = 0 To dbf.Fields.Count - 1
                    names.Add(dbf.Fields(i).Name)
                Next
                Dim where As Integer = If(query.Groups(3).Success, result.GetOrdinal(query.Groups(3).Value), -1)
                Do While dbf.Read()
                    Dim row(names.Count - 1) As Object
                    For i As Integer = 0 To names.Count - 1
                        ' A blank date, number or logical comes as Nothing: Jet gives DBNull.
                        row(i) = If(dbf.Fields(i).Value, DBNull.Value)
                    Next
                    If where < 0 OrElse String.Equals(Convert.ToString(row(where)).Trim(), query.Groups(4).Value, StringComparison.OrdinalIgnoreCase) Then rows.Add(row)
                Loop
            End Using
            If query.Groups(1).Value <> "*" Then Return New OleDbDataReader(New List(Of String) From {"Expr1000"}, New List(Of Object()) From {New Object() {rows.Count}})
            Return result
        End Function

        Public Function ExecuteScalar() As Object
            Dim reader As OleDbDataReader = ExecuteReader()
            If reader.Read() Then Return reader.GetValue(0)
            Return Nothing
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly names As List(Of String)
        Private ReadOnly rows As List(Of Object())
        Private current As Integer = -1

        Friend Sub New(ByVal names As List(Of String), ByVal rows As List(Of Object()))
            Me.names = names
            Me.rows = rows
        End Sub

        Public Function Read() As Boolean
            current += 1
            Return current < rows.Count
        End Function

        ' Field names are matched without regard to case, as Jet does.
        Public Function GetOrdinal(ByVal name As String) As Integer
            Dim i As Integer = names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return rows(current)(ordinal)
        End Function

        Public Sub Close()
        End Sub
    End Class

End Namespace
