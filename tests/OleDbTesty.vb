Imports System.Collections.Generic
Imports System.Data.OleDb
Imports NetTopologySuite.IO.Esri.Dbf.Fields

' The queries that vatue sends to the Jet stand-in in stubs/OleDb, on a table of this test's.
Public Class OleDbTesty
    <Fact>
    Public Sub Zapytania_jak_w_Jet()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "oledb-testy")
        Directory.CreateDirectory(folder)
        Dim pola = Tekstowe("e_i", "regon")
        pola.Add(New DbfNumericDoubleField("kwota", 12, 2))
        pola.Add(New DbfDateField("data"))
        ZapiszTabele(Path.Combine(folder, "KONTR.dbf"), pola, {
            New Dictionary(Of String, Object) From {{"e_i", "E"}, {"regon", "Łódź"}, {"kwota", 12.5}, {"data", New DateTime(2026, 4, 15)}},
            New Dictionary(Of String, Object) From {{"e_i", "I"}, {"regon", "B"}},
            New Dictionary(Of String, Object) From {{"e_i", "E"}, {"regon", "C"}, {"kwota", 3.0}}})
        Dim polaczenie As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & folder & ";Extended Properties=dBase IV")
        polaczenie.Open()

        ' A table as a path without extension, or by name in back quotes; count(*) and the where filter.
        Assert.Equal(3, New OleDbCommand("select count(*) from " & folder & "\KONTR ;", polaczenie).ExecuteScalar())
        Assert.Equal(2, New OleDbCommand("select count(*) from " & folder & "\KONTR where e_i='E'  ;", polaczenie).ExecuteScalar())

        Dim wiersze = New OleDbCommand("select * from `KONTR` ;", polaczenie).ExecuteReader()
        Assert.True(wiersze.Read())
        ' Field names are found whatever their case; text in code page 1250; a date as DateTime.
        Assert.Equal("Łódź", wiersze.GetValue(wiersze.GetOrdinal("REGON")))
        Assert.Equal(12.5, wiersze.GetValue(wiersze.GetOrdinal("Kwota")))
        Assert.Equal(New DateTime(2026, 4, 15), wiersze.GetValue(wiersze.GetOrdinal("data")))
        Assert.True(wiersze.Read())
        ' Blank number and date: DBNull, as Jet gives them.
        Assert.Equal(DBNull.Value, wiersze.GetValue(wiersze.GetOrdinal("kwota")))
        Assert.Equal(DBNull.Value, wiersze.GetValue(wiersze.GetOrdinal("data")))
        Assert.Throws(Of IndexOutOfRangeException)(Function() wiersze.GetOrdinal("brak"))
        Assert.True(wiersze.Read())
        Assert.False(wiersze.Read())
        wiersze.Close()
        polaczenie.Close()
        Directory.Delete(folder, True)
    End Sub
End Class
