Imports System.Collections.Generic
Imports System.Drawing.Printing
Imports NetTopologySuite.IO.Esri.Dbf.Fields

Public Class VatueTesty
    Implements IDisposable

    ' vatue reads its tables beside its own program: here that is the test host's folder.
    Private ReadOnly folder As String = System.Windows.Forms.Application.StartupPath

    Public Sub New()
        ZapiszTabele(Path.Combine(folder, "firma.dbf"), Tekstowe("modb"), {New Dictionary(Of String, Object) From {{"modb", "dane"}}})
        ' The state a new vatue process starts with.
        Ustaw(ModulVatue, "strona", CShort(1))
        For Each zalacznik In {"a", "b", "c"}
            Ustaw(ModulVatue, "vat_ue_" & zalacznik, "")
            Ustaw(ModulVatue, "vat_ue_" & zalacznik & "_licznik", "1")
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each plik In {"firma", "RAP_UE0", "KONTR", "DEKL7"}
            File.Delete(Path.Combine(folder, plik & ".dbf"))
            File.Delete(Path.Combine(folder, plik & ".cpg"))
        Next
        For Each plik In {"vatue.ppp", "vatue.txt"}
            File.Delete(plik)
        Next
    End Sub

    Private Sub Drukuj_do(ByVal nazwa As String, ByVal co As String)
        Ustaw(ModulVatue, "sciezka_do_pliku", nazwa)
        Ustaw(ModulVatue, "co_drukowac", co)
    End Sub

    <Fact>
    Public Sub VatUe_drukuje_formularz_z_zalacznikami_A_B_C()
        Dim naglowek = Tekstowe("nip", "rp", "kwartal", "miesiac", "rok", "us", "nodb", "nodb1", "nodb2", "imie", "nazw", "tel")
        naglowek.Add(New DbfDateField("data"))
        ZapiszTabele(Path.Combine(folder, "RAP_UE0.dbf"), naglowek, {New Dictionary(Of String, Object) From {
            {"nip", "987-654-32-10"}, {"rp", "PODATNIK"}, {"miesiac", "03"}, {"rok", "2026"}, {"us", "Urząd Skarbowy w Bochni"},
            {"nodb", "Firma Łódzka"}, {"imie", "Jan"}, {"nazw", "Kowalski"}, {"tel", "123456789"}, {"data", New DateTime(2026, 4, 15)}}})
        Dim pola = Tekstowe("e_i", "nip_kraj", "regon", "x")
        pola.Add(New DbfNumericDoubleField("kwota", 12, 2))
        Dim wiersze As New List(Of Dictionary(Of String, Object))
        ' 13 E rows: one over part C. 72 I rows: 60 over part D, two VAT-UE/B of 59. 13 W rows.
        For Each rodzaj In {"E", "I", "W"}
            For i = 1 To If(rodzaj = "I", 72, 13)
                wiersze.Add(New Dictionary(Of String, Object) From {{"e_i", rodzaj}, {"nip_kraj", "DE"}, {"regon", rodzaj & i}, {"kwota", 100.0 + i}})
            Next
        Next
        ZapiszTabele(Path.Combine(folder, "KONTR.dbf"), pola, wiersze)
        Drukuj_do("KONTR", "vatue")

        Dim strony = Drukuj("druk_vat")

        ' The main form, one VAT-UE/A, two VAT-UE/B and one VAT-UE/C, each on two sides.
        Assert.Equal(10, strony.Length)
        Assert.True(Ciemne(strony(0), 100, 56, 200, 12) > 0, "NIP w polu 1")
        Assert.True(Ciemne(strony(2), 133, 416, 100, 18) > 0, "13. dostawa w 1. wierszu VAT-UE/A")
        Assert.True(Ciemne(strony(6), 133, 416, 100, 18) > 0, "72. nabycie w 1. wierszu drugiego VAT-UE/B")
        Assert.Equal(0, Ciemne(strony(6), 133, 444, 100, 18))
    End Sub

    <Fact>
    Public Sub Vat7_drukuje_dwie_strony_z_polami_tabeli()
        Dim pola = Tekstowe("P01", "P04", "P05", "P06", "P07", "P08", "P09")
        For i = 10 To 74
            pola.Add(New DbfCharacterField("P" & i, 20))
        Next
        ZapiszTabele(Path.Combine(folder, "DEKL7.dbf"), pola, {New Dictionary(Of String, Object) From {
            {"P01", "1234567890"}, {"P04", "3"}, {"P05", "2026"}, {"P06", "Urząd Skarbowy w Bochni"}, {"P07", "1"}, {"P08", "1"},
            {"P09", "Firma Testowa"}, {"P20", "1 234"}, {"P21", "0"}}})
        Drukuj_do("DEKL7", "vat7")

        Dim strony = Drukuj("druk_vat7")

        Assert.Equal(2, strony.Length)
        Assert.True(Ciemne(strony(0), 100, 56, 200, 12) > 0, "NIP w polu 1")
        Assert.True(Ciemne(strony(0), 640, 570, 118, 20) > 0, "kwota w polu 20")
        Assert.Equal(0, Ciemne(strony(0), 450, 598, 118, 20))
    End Sub

    <Fact>
    Public Sub Vatue_ppp_zapisuje_liste_drukarek()
        File.WriteAllText("vatue.ppp", "")

        ' Without firma.dbf in the working folder Main does nothing.
        Wywolaj(ModulVatue, "Main", New Object() {New String() {}})
        Assert.False(File.Exists("vatue.txt"))

        ' A name with no table and co_drukowac empty: the page printed stays blank.
        Drukuj_do("brak", "")
        Ustaw(ModulVatue, "ilosc_rekordow", 0)
        Wywolaj(ModulVatue, "Button2_Click")
        Dim drukarki = PrinterSettings.InstalledPrinters.Cast(Of String)().ToArray()
        Assert.NotEmpty(drukarki)
        Assert.Equal(drukarki, File.ReadAllLines("vatue.txt"))
    End Sub
End Class
