Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Drawing.Printing
Imports NetTopologySuite.IO.Esri.Dbf.Fields

Public Class VatueTesty
    Implements IDisposable

    ' vatue reads its tables beside its own program: here that is the test host's folder.
    Private ReadOnly folder As String = System.Windows.Forms.Application.StartupPath
    ' vatue installed in a folder whose path has a space, as the usual program folder has.
    Private ReadOnly zainstalowany As String = Path.Combine(Path.GetTempPath(), "vatue testy")

    Public Sub New()
        ZapiszTabele(Path.Combine(folder, "firma.dbf"), Tekstowe("modb"), {New Dictionary(Of String, Object) From {{"modb", "dane"}}})
        Stan_startowy()
    End Sub

    ' The state a new vatue process starts with.
    Private Sub Stan_startowy()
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
        For Each plik In {"vatue.ppp", "vatue.txt", "vatue.pri"}
            File.Delete(plik)
        Next
        If Directory.Exists(zainstalowany) Then Directory.Delete(zainstalowany, True)
    End Sub

    ' The number of the last print job that CUPS has had, done or not (lines such as "PDF-12 root ...").
    Private Function Ostatnie_zlecenie() As Integer
        Dim lpstat = Process.Start(New ProcessStartInfo("lpstat", "-W all -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim wiersze = lpstat.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        lpstat.WaitForExit()
        Return wiersze.Select(Function(w) CInt(w.Split(" "c)(0).Split("-"c).Last())).DefaultIfEmpty(0).Max()
    End Function

    ' Installs vatue with this test's tables in that folder and starts it there as the README says;
    ' True when its print job reached the printer.
    Private Function Drukuje_zainstalowany(ByVal argumenty As String) As Boolean
        Directory.CreateDirectory(zainstalowany)
        Dim program = AppDomain.CurrentDomain.BaseDirectory
        For Each plik In Directory.GetFiles(program, "*.dll").Concat({Path.Combine(program, "vatue.exe")}).Concat(Directory.GetFiles(folder, "*.dbf"))
            File.Copy(plik, Path.Combine(zainstalowany, Path.GetFileName(plik)), True)
        Next
        Dim przed = Ostatnie_zlecenie()
        Process.Start(New ProcessStartInfo("mono", "vatue.exe " & argumenty) With {.WorkingDirectory = zainstalowany, .UseShellExecute = False}).WaitForExit()
        Return Ostatnie_zlecenie() = przed + 1
    End Function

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
        ' Rows of KONTR: 13 E (one over part C), 72 I (60 over part D, two VAT-UE/B of 59), 13 W.
        Dim kontrahenci = Sub(dostawy As Integer, nabycia As Integer, uslugi As Integer)
                              Dim wiersze As New List(Of Dictionary(Of String, Object))
                              For Each rodzaj In {"E", "I", "W"}
                                  For i = 1 To If(rodzaj = "E", dostawy, If(rodzaj = "I", nabycia, uslugi))
                                      wiersze.Add(New Dictionary(Of String, Object) From {{"e_i", rodzaj}, {"nip_kraj", "DE"}, {"regon", rodzaj & i}, {"kwota", 100.0 + i}})
                                  Next
                              Next
                              ZapiszTabele(Path.Combine(folder, "KONTR.dbf"), pola, wiersze)
                              Drukuj_do("KONTR", "vatue")
                          End Sub
        kontrahenci(13, 72, 13)

        Dim strony = Drukuj("druk_vat")

        ' The main form, one VAT-UE/A, two VAT-UE/B and one VAT-UE/C, each on two sides.
        Assert.Equal(10, strony.Length)
        Assert.True(Ciemne(strony(0), 100, 56, 200, 12) > 0, "NIP w polu 1")
        Assert.True(Ciemne(strony(2), 133, 416, 100, 18) > 0, "13. dostawa w 1. wierszu VAT-UE/A")
        Assert.True(Ciemne(strony(6), 133, 416, 100, 18) > 0, "72. nabycie w 1. wierszu drugiego VAT-UE/B")
        Assert.Equal(0, Ciemne(strony(6), 133, 444, 100, 18))

        ' No VAT-UE/A due: the VAT-UE/B pages follow the main form's back.
        Stan_startowy()
        kontrahenci(3, 72, 3)
        strony = Drukuj("druk_vat")
        Assert.Equal(6, strony.Length)
        Assert.True(Ciemne(strony(4), 133, 416, 100, 18) > 0, "72. nabycie w 1. wierszu drugiego VAT-UE/B")

        ' Installed in a folder whose path has a space, vatue prints the VAT-UE form.
        Assert.True(Drukuje_zainstalowany("KONTR vatue"))
    End Sub

    <Fact>
    Public Sub Vat7_drukuje_dwie_strony_z_polami_tabeli()
        Dim pola = Tekstowe("P01", "P04", "P05", "P06", "P07", "P08", "P09")
        For i = 10 To 74
            pola.Add(New DbfCharacterField("P" & i, 20))
        Next
        Dim deklaracja = Sub(urzad As String)
                             ZapiszTabele(Path.Combine(folder, "DEKL7.dbf"), pola, {New Dictionary(Of String, Object) From {
                                 {"P01", "1234567890"}, {"P04", "3"}, {"P05", "2026"}, {"P06", urzad}, {"P07", "1"}, {"P08", "1"},
                                 {"P09", "Firma Testowa"}, {"P20", "1 234"}, {"P21", "0"}}})
                         End Sub
        deklaracja("Urząd Skarbowy w Bochni")
        Drukuj_do("DEKL7", "vat7")

        Dim strony = Drukuj("druk_vat7")

        Assert.Equal(2, strony.Length)
        Assert.True(Ciemne(strony(0), 100, 56, 200, 12) > 0, "NIP w polu 1")
        Assert.True(Ciemne(strony(0), 640, 570, 118, 20) > 0, "kwota w polu 20")
        Assert.Equal(0, Ciemne(strony(0), 450, 598, 118, 20))
        Dim pole7 = Ciemne(strony(0), 462, 192, 298, 34)

        ' An empty firma table is no reason to stop; an office name too wide for box 6 at 12 pt is
        ' drawn smaller and leaves box 7 as it was.
        ZapiszTabele(Path.Combine(folder, "firma.dbf"), Tekstowe("modb"), {})
        deklaracja("Trzeci Urząd Skarbowy Warszawa-Śródmieście w Warszawie")
        strony = Drukuj("druk_vat7")
        Assert.Equal(2, strony.Length)
        Assert.Equal(pole7, Ciemne(strony(0), 462, 192, 298, 34))

        ' Installed in a folder whose path has a space, vatue prints the VAT-7 form.
        Assert.True(Drukuje_zainstalowany("DEKL7 vat7"))
    End Sub

    <Fact>
    Public Sub Vatue_ppp_zapisuje_liste_drukarek()
        File.WriteAllText("vatue.ppp", "")

        ' Without firma.dbf in the working folder Main does nothing.
        Wywolaj(ModulVatue, "Main", New Object() {New String() {}})
        Assert.False(File.Exists("vatue.txt"))

        ' A name with no table and co_drukowac empty: the page printed stays blank. vatue.pri names
        ' the printer, on a line of its own.
        Dim drukarki = PrinterSettings.InstalledPrinters.Cast(Of String)().ToArray()
        File.WriteAllText("vatue.pri", drukarki(0) & vbCrLf)
        Drukuj_do("brak", "")
        Ustaw(ModulVatue, "ilosc_rekordow", 0)
        Wywolaj(ModulVatue, "Button2_Click")
        Assert.Equal(drukarki(0), ModulVatue.GetField("drukowac_na_drukarke").GetValue(Nothing))
        Assert.NotEmpty(drukarki)
        Assert.Equal(drukarki, File.ReadAllLines("vatue.txt"))
    End Sub
End Class
