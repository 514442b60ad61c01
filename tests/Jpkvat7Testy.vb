Imports System.Diagnostics
Imports System.Text.RegularExpressions

Public Class Jpkvat7Testy
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "jpkvat7-testy")

    Public Sub New()
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete("kwartal.txt")
        Directory.Delete(folder, True)
    End Sub

    ' Makes the PDF as the window's make-PDF button does, for a declaration with these elements; returns its text.
    Private Function Pdf(ByVal nazwa As String, ByVal ParamArray elementy() As String) As String
        Dim xml As String = Path.Combine(folder, nazwa & ".xml")
        File.WriteAllLines(xml, {"<?xml version=""1.0"" encoding=""UTF-8""?>", "<Deklaracja>"}.Concat(elementy).Concat({"</Deklaracja>"}))
        Dim okno As New jpk_vat7.glowna
        Ustaw(okno, "sciezka_do_pliku", xml)
        Wywolaj(okno, "Button2_Click", okno, EventArgs.Empty)
        Dim pdftotext = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & Path.ChangeExtension(xml, "pdf") & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
        Dim tekst As String = pdftotext.StandardOutput.ReadToEnd()
        pdftotext.WaitForExit()
        Return tekst
    End Function

    <Fact>
    Public Sub Tworzy_dwustronicowy_pdf_obok_xml()
        Dim tekst = Pdf("dekl", "<NIP>123-456-78-90</NIP>", "<KodUrzedu>1228</KodUrzedu>", "<Rok>2026</Rok>", "<Miesiac>3</Miesiac>",
                        "<PelnaNazwa>Spółka Łódź</PelnaNazwa>", "<P_20>230.00</P_20>", "<P_20>20.40</P_20>", "<P_21>1000.00</P_21>")

        Dim dokument = PdfSharp.Pdf.IO.PdfReader.Open(Path.Combine(folder, "dekl.pdf"), PdfSharp.Pdf.IO.PdfDocumentOpenMode.InformationOnly)
        Assert.Equal(2, dokument.PageCount)
        Assert.Contains("1 2 3 4 5 6 7 8 9 0", tekst)
        Assert.Contains("Drugi Urząd Skarbowy Kraków", tekst)
        Assert.Contains("Spółka Łódź", tekst)
        ' Amounts of one field add up and print in whole złoty, grouped the Polish way.
        Assert.Matches("\s250\s", tekst)
        Assert.Contains("1 000", tekst)
    End Sub

    <Fact>
    Public Sub Reguly_pol_deklaracji()
        Dim wzor = Pdf("wzor", "<NIP>1234567890</NIP>", "<P_21>100</P_21>")
        Dim iksy = Regex.Matches(wzor, "\bX\b").Count

        ' A non-numeric amount is ignored, zero prints empty, an unknown office code leaves field 6 empty.
        Assert.Equal(wzor, Pdf("puste", "<NIP>1234567890</NIP>", "<KodUrzedu>9999</KodUrzedu>", "<P_21>abc</P_21>", "<P_21>100</P_21>", "<P_20>0.00</P_20>"))

        ' Refund flags of "1" become X.
        Assert.Equal(iksy + 2, Regex.Matches(Pdf("zwrot", "<NIP>1234567890</NIP>", "<P_21>100</P_21>", "<P_55>1</P_55>", "<P_560>1</P_560>"), "\bX\b").Count)

        ' kwartal.txt in the working folder gives the quarterly form.
        Assert.DoesNotContain("VAT-7K", wzor)
        File.WriteAllText("kwartal.txt", "")
        Assert.Contains("VAT-7K", Pdf("kwartalna", "<NIP>1234567890</NIP>", "<Kwartal>1</Kwartal>", "<P_21>100</P_21>"))
    End Sub
End Class
