' Runs a print job from the command line. Main reads the arguments that follow the executable path
' into module fields, keeps the copy count between 1 and 9, and calls Button2_Click when firma.dbf
' is in the working folder. Button2_Click resets the page and total counters and reads the printer
' name from the vatue.pri files. It then chooses druk_vat or druk_vat7 as the page handler from
' co_drukowac and prints with no status dialog, repeating while koniec_wydruku is False. The
' helper functions test for substrings, strip Chr(160) characters and remap Polish letters.
Partial Module mainModule

    Private kolor1 As String = "216;228;248"
    Private ilosc_kopii As String = "1"
    Private druk_tylko_quadalio As String = ""
    Private szubryt As Boolean = False
    Public co_drukowac As String = ""
    Public drukowac_na_drukarke As String = ""
    Public vat_ue_a As String = ""
    Public vat_ue_b As String = ""
    Public vat_ue_c As String = ""
    Public vat_ue_a_licznik As String = "1"
    Public vat_ue_b_licznik As String = "1"
    Public vat_ue_c_licznik As String = "1"

    ''' <summary>
    ''' The DllImport attribute binds this declaration to the kernel32 Sleep export, so the empty
    ''' body never runs and each call blocks the calling thread for dwMilliseconds.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("kernel32", EntryPoint:="Sleep", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
    Public Sub Sleep(ByVal dwMilliseconds As Integer)

    End Sub


    <STAThread()> _
    Public Sub Main(ByVal cmdArgs() As String)
        Dim zz As Short
        Dim vall As String = ""

        ' GetCommandLineArgs puts the executable path at position 1, so the first user argument
        ' lands at zz = 2. For example, "prog.exe faktura VATUE x" gives sciezka_do_pliku
        ' "faktura", co_drukowac "vatue" and druk_tylko_quadalio "x".
        For Each argument As String In System.Environment.GetCommandLineArgs
            zz = zz + 1
            If zz = 2 Then sciezka_do_pliku = argument
            If zz = 3 Then co_drukowac = LCase(argument)   'vatue
            If zz = 4 Then druk_tylko_quadalio = argument
            vall = vall & " " & argument
        Next

        If IsNumeric(ilosc_kopii) = False Then ilosc_kopii = "1"
        If Convert.ToDouble(ilosc_kopii) > 0 And Convert.ToDouble(ilosc_kopii) < 10 Then

        Else
            ilosc_kopii = "1"
        End If

        If zz < 2 Then

        End If

        ' The check is made against the current working folder, while the .dbf check below is
        ' built from Application.StartupPath, so the two can point to different folders.
        If IO.File.Exists("firma.dbf") = True Then
            Call Button2_Click()
            If System.IO.File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") = True Then

            End If
        Else

        End If

    End Sub

    Public Function Button2_Click()

        ' These counters and totals are cleared at the start of each run, so a second call begins
        ' again from page position zero with zero totals.
        FirstPoint = 0
        FirstPoint2 = 0
        yPosition = 0
        lp = 0
        wartosc_razem = "0"
        wartosc_netto = "0"
        wartosc_zakupu = "0"

        ' The copy in the system folder serves only as a fallback. Both files are read with the
        ' system default ANSI code page.
        If System.IO.File.Exists("C:\Windows\System32\vatue.pri") = True Then drukowac_na_drukarke = System.IO.File.ReadAllText("C:\Windows\System32\vatue.pri", System.Text.Encoding.Default).TrimEnd(ControlChars.Cr, ControlChars.Lf)
        ' The local vatue.pri is read last, so it overrides the one in the system folder. The
        ' whole file content, less a closing line break, is taken as the printer name.
        If System.IO.File.Exists("vatue.pri") = True Then drukowac_na_drukarke = System.IO.File.ReadAllText("vatue.pri", System.Text.Encoding.Default).TrimEnd(ControlChars.Cr, ControlChars.Lf)

        Dim doc As New Drawing.Printing.PrintDocument
        ' Main lowercases the argument, so "VATUE" also matches here. Any other value, including
        ' an empty one, selects druk_vat7.
        If co_drukowac = "vatue" Then
            AddHandler doc.PrintPage, AddressOf druk_vat
        Else
            AddHandler doc.PrintPage, AddressOf druk_vat7
        End If

        ' Only the presence of vatue.ppp matters. When it exists, vatue.txt is rebuilt with the
        ' installed printer names, one per line, in the order InstalledPrinters returns them.
        If System.IO.File.Exists("vatue.ppp") Then
            Dim stream As System.IO.FileStream
            If System.IO.File.Exists("vatue.txt") = True Then System.IO.File.Delete("vatue.txt")
            stream = New System.IO.FileStream("vatue.txt", IO.FileMode.Create, IO.FileAccess.Write)
            Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(stream, System.Text.Encoding.Default)
            For dd As Integer = 0 To Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                sw.Write(Drawing.Printing.PrinterSettings.InstalledPrinters(dd).ToString & vbNewLine)
            Next
            sw.Close()
            stream.Close()
        End If

        ' StandardPrintController sends pages to the printer without showing the progress dialog
        ' that PrintDocument displays by default.
        Dim silent As New Drawing.Printing.StandardPrintController
        doc.PrintController = silent

        ' An empty name leaves PrinterSettings on the system default printer.
        If Len(drukowac_na_drukarke) > 0 Then doc.PrinterSettings.PrinterName = drukowac_na_drukarke

        ' The copy count validated in Main is overwritten here, so the For loop below prints
        ' exactly once.
        ilosc_kopii = "1"

        Try
            ' The marker file vatue.--- turns on repeated printing: koniec_wydruku starts False
            ' and the Do loop calls Print again until the flag becomes True.
            If System.IO.File.Exists("vatue.---") = True Then
                koniec_wydruku = False
            Else
                koniec_wydruku = True
            End If

            For d As Double = 1 To Convert.ToDouble(ilosc_kopii)
                doc.Print()
            Next

            Do Until koniec_wydruku = True
                doc.Print()
            Loop

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Blocks the current thread for 5000 ms.
    ''' </summary>
    Public Sub b1_click()
        Sleep(5000)
    End Sub

    ''' <summary>
    ''' Returns True when fragment occurs inside tekst. An empty fragment always gives True. A fragment
    ''' longer than tekst gives False.
    ''' </summary>
    Function nalezy(ByVal fragment, ByVal tekst)
        Dim d As Integer

        ' The loop tries each start position where fragment still fits. For example, "ab" in
        ' "xaby" is checked at positions 1 to 3 and matches at 2.
        For d = 1 To Len(tekst) - Len(fragment) + 1
            If fragment = Mid(tekst, d, Len(fragment)) Then Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' Removes every Chr(160) character and keeps all other characters in order. For example, "1"
    ''' &amp; Chr(160) &amp; "234,50" becomes "1234,50".
    ''' </summary>
    Function format_liczby(ByVal tekst) As Object
        Dim wyn As String = ""
        Dim a As Short
        Dim zn As String = ""

        For a = 1 To Len(tekst)
            zn = Mid$(tekst, a, 1)

            Select Case zn
                Case Chr(160)
                    zn = ""
            End Select

            wyn = wyn & zn
        Next

        Return wyn
    End Function

    ''' <summary>
    ''' Replaces each of the 18 Polish letters with diacritics, 9 uppercase and 9 lowercase, by the
    ''' single character given by its Chr code. Every other character is copied unchanged.
    ''' </summary>
    Function Konwert_PL(ByVal tekst)
        Dim wyn As String = ""
        Dim a As Integer
        Dim zn As String = ""

        For a = 1 To Len(tekst)
            zn = Mid$(tekst, a, 1)

            Select Case zn
                Case "Ą"
                    zn = Chr(164)
                Case "ą"
                    zn = Chr(165)
                Case "Ć"
                    zn = Chr(143)
                Case "ć"
                    zn = Chr(134)
                Case "Ę"
                    zn = Chr(168)
                Case "ę"
                    zn = Chr(169)
                Case "Ł"
                    zn = Chr(157)
                Case "ł"
                    zn = Chr(136)
                Case "Ń"
                    zn = Chr(227)
                Case "ń"
                    zn = Chr(228)
                Case "Ó"
                    zn = Chr(224)
                Case "ó"
                    zn = Chr(162)
                Case "Ś"
                    zn = Chr(151)
                Case "ś"
                    zn = Chr(152)
                Case "Ż"
                    zn = Chr(189)
                Case "ż"
                    zn = Chr(190)
                Case "Ź"
                    zn = Chr(141)
                Case "ź"
                    zn = Chr(171)
            End Select

            wyn = wyn & zn
        Next

        Return wyn
    End Function

#Region "Zmienne globalne"
    ''' <summary>
    ''' Set from the first user argument and used as the base name of a .dbf file under the startup
    ''' folder.
    ''' </summary>
    Private sciezka_do_pliku As String
    Private nazwa_firmy_xxx As String
    Private nip_kraj As String
    Private regon As String
    Private M_tatuaz As String
    Private plik_dbf As String
    Private M_nr_rzezni As String
    Private M_nr_id As String
    Private M_data_dec As String
    Private M_nr_partii As String
    ''' <summary>
    ''' Declared without a type, so this field and FirstPoint2 are Object. Button2_Click sets both
    ''' to 0 before each run.
    ''' </summary>
    Public FirstPoint = 0
    Public FirstPoint2 = 0
    Private yPosition As Single = 0
    Private lp As Short = 0
    Private ilosc_rekordow As Integer = 0
    Private strona As Short = 1
    Private f As Short = 0
    Private rd As String
    Private nrd As String
    Private data As String
    Private odb As String
    Private ilosc_poj As String
    Private P00 As String
    Private P01_1 As String
    Private P01_2 As String
    Private P01_3 As String
    Private P01_4 As String
    Private P01_5 As String
    Private P02_1 As String
    Private P02_2 As String
    Private P02_3 As String
    Private P02_4 As String
    Private P02_5 As String
    Private P03_1 As String
    Private P03_2 As String
    Private P04 As String
    Private P05 As String
    Private P06_01 As String
    Private P06_02 As String
    Private P06_03 As String
    Private P06_04 As String
    Private P06_05 As String
    Private P06_06 As String
    Private P06_07 As String
    Private P06_08 As String
    Private P06_09 As String
    Private P06_10 As String
    Private P06_11 As String
    Private P06_12 As String
    Private P111 As String
    Private P13 As String
    Private P15 As String
    Private P16_1 As String
    Private P16_2 As String
    Private P18_1 As String
    Private P18_2 As String
    Private P21 As String
    Private P22 As String
    ''' <summary>
    ''' Starts True, so printing stops after a single pass unless Button2_Click finds vatue.---.
    ''' </summary>
    Public koniec_wydruku As Boolean = True
    ''' <summary>
    ''' These three totals are untyped and hold the string "0" after Button2_Click resets them.
    ''' </summary>
    Private wartosc_razem
    Private wartosc_netto
    Private wartosc_zakupu
#End Region

End Module
