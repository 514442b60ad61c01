Imports System.Drawing.Printing
Imports System.Data.OleDb

Partial Module mainModule

#Region "Drukowanie deklaracji VAT-7"
    ''' <summary>
    ''' PrintPage handler for the two-page VAT-7 form. Each call draws one page, chosen by the
    ''' module-level strona (1 or 2), and then moves strona on. It draws nothing unless co_drukowac
    ''' is "vat7". The field values come from the dBase file named by sciezka_do_pliku in the
    ''' application folder. The firma table is also read. Every path closes the reader and the
    ''' connection before returning.
    ''' </summary>
    Private Sub druk_vat7(ByVal sender As System.Object, ByVal e As PrintPageEventArgs)
        ' With the Jet dBase provider the Data Source is a folder, not a file. Every .dbf in
        ' Application.StartupPath is a table, which is why the queries below name tables by file
        ' name without the extension.
        Dim conStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & ";Extended Properties=dBase IV"
        ' The connection string is rebuilt from Application.StartupPath on every call, so
        ' firma.dbf and the declaration file must both sit in the startup folder. The connection
        ' is opened before co_drukowac is checked, so a call that ends up drawing nothing still
        ' opens it and reads firma.
        Dim mycon As New OleDbConnection(conStr)
        ' Open must succeed before any of the three commands run. All of them share this one
        ' connection, and each exit of the handler closes it after closing the reader.
        mycon.Open()
        ' With no path, the table name firma resolves to firma.dbf in the Data Source folder. The
        ' back quotes are the identifier delimiters Jet accepts around a table name.
        Dim mycommand As New OleDbCommand("select * from `firma` ;", mycon)
        Dim myreader As OleDbDataReader
        ' myreader first holds the firma result. The same variable is reused for the declaration
        ' reader when fields are loaded, and the Close calls at each exit act on whatever reader
        ' it holds at that point.
        myreader = mycommand.ExecuteReader
        ' The first row of firma is used. With no row, or a null modb, mybank stays "".
        Dim mybank As String = ""
        ' GetOrdinal looks up the column by name. A firma table without a modb column makes it
        ' throw, and the handler then ends before any page is drawn.
        If myreader.Read() Then mybank = Convert.ToString(myreader.GetValue(myreader.GetOrdinal("modb")))
        Dim sett As Short = 0

        ' pola holds form fields by their printed position number: pola(10) is box 10 and pola(74)
        ' is box 74. Indexes 0, 2, 3 and 75 to 80 are never loaded. Boxes 2 and 3 are office
        ' fields on the form.
        Dim pola(80) As String

        ' v serves only as the counter of the initialisation loop just below.
        Dim v As Integer

        ' Starting every slot as "" lets the drawing code treat an unloaded field like an empty
        ' one. Len, Mid and the "1"/"2" comparisons below then see empty text, and nothing is
        ' printed for that field.
        For v = 0 To 80
            pola(v) = ""
        Next

        ' w serves only as the counter of the zero-clearing loop that runs after the fields are
        ' read.
        Dim w As Integer

#Region "Deklaracje"

        ' s right-aligns the text at the given x. All amount boxes use it so that numbers of any
        ' length end at the same right edge.
        Dim s As New StringFormat()
        s.Alignment = StringAlignment.Far

        Dim s1 As New StringFormat()
        s1.Alignment = StringAlignment.Center
#End Region
#Region "Czytanie danych z formularza"

        ' The count is refreshed only when the .dbf file exists. Otherwise ilosc_rekordow keeps
        ' whatever value it held before this call, so the test below can still pass.
        If System.IO.File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") Then

            ' The table is named by the full folder path plus the file name, without the .dbf
            ' extension, which Jet dBase accepts as a table reference. The back quotes keep a space
            ' in the path from breaking the SQL.
            Dim mycommand1 = New OleDbCommand("select count(*) from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` ;", mycon)
            ' ExecuteScalar returns the single count(*) value, converted here to the module-level
            ' row count.
            ilosc_rekordow = mycommand1.ExecuteScalar()

        End If

        ' Fields are loaded only when the file has rows and P00 is empty. When P00 holds any text,
        ' every pola slot stays "" and the pages print the bare form layout with no taxpayer data.
        ' And evaluates both sides.
        If ilosc_rekordow > 0 And P00 = "" Then
            ' This query uses the same path-qualified table name as the count query, so both read
            ' the same file. select * returns every column, and the loop picks the P columns by
            ' name. Extra columns or a different column order are harmless, but a missing P column
            ' makes GetOrdinal throw on the first row.
            Dim mycommand1 = New OleDbCommand("select * from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` ;", mycon)
            ' ExecuteReader replaces the firma reader held in myreader. From here on, the Close
            ' calls at each exit act on this declaration reader.
            myreader = mycommand1.ExecuteReader
            ' Every row overwrites the same slots, so with several rows the values of the last row
            ' read are the ones printed. With no rows the loop does not run and the slots stay "".
            While myreader.Read
                ' Convert.ToString turns a DBNull into "", so a null dBase field prints as empty
                ' instead of throwing. Trim drops the padding that dBase keeps in fixed-width
                ' character fields. Columns P00, P02 and P03 are not read here.
                pola(1) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P01"))))
                ' P04 and P05 feed the month and year combs on page 1. The month is later padded
                ' to two characters, and the year is drawn exactly as stored, one character per
                ' cell.
                pola(4) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P04"))))
                pola(5) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P05"))))
                ' P06 is the tax office name for box 6. It is measured before drawing and shrinks
                ' to 10 pt when too wide.
                pola(6) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P06"))))
                ' P07 and P08 are compared with the exact strings "1" and "2", so the Trim here
                ' matters. A value stored as " 1" with padding would otherwise match neither
                ' choice and leave both checkboxes empty.
                pola(7) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P07"))))
                pola(8) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P08"))))
                ' P09 is the full name or company line for box 9. It is drawn into a fixed
                ' rectangle that wraps it.
                pola(9) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P09"))))
                ' P10 to P41 fill the section C rows on page 1. The drawing code, not the data,
                ' decides whether each box lands in the base column or the tax column.
                pola(10) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P10"))))
                pola(11) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P11"))))
                pola(12) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P12"))))
                pola(13) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P13"))))
                pola(14) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P14"))))
                pola(15) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P15"))))
                pola(16) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P16"))))
                pola(17) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P17"))))
                pola(18) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P18"))))
                pola(19) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P19"))))
                pola(20) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P20"))))
                pola(21) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P21"))))
                pola(22) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P22"))))
                pola(23) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P23"))))
                pola(24) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P24"))))
                pola(25) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P25"))))
                pola(26) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P26"))))
                pola(27) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P27"))))
                pola(28) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P28"))))
                pola(29) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P29"))))
                pola(30) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P30"))))
                pola(31) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P31"))))
                pola(32) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P32"))))
                pola(33) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P33"))))
                pola(34) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P34"))))
                pola(35) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P35"))))
                pola(36) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P36"))))
                pola(37) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P37"))))
                pola(38) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P38"))))
                pola(39) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P39"))))
                pola(40) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P40"))))
                pola(41) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P41"))))
                ' P42 is the only value drawn in section D.1 on page 1. Everything from P43 on is
                ' drawn only when strona is 2.
                pola(42) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P42"))))
                ' P43 to P51 feed sections D.2 and D.3 at the top of page 2.
                pola(43) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P43"))))
                pola(44) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P44"))))
                pola(45) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P45"))))
                pola(46) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P46"))))
                pola(47) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P47"))))
                pola(48) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P48"))))
                pola(49) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P49"))))
                pola(50) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P50"))))
                pola(51) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P51"))))
                ' P52 to P61 feed section E, where each value prints as stored in the tax column
                ' or in boxes 58 to 60.
                pola(52) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P52"))))
                pola(53) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P53"))))
                pola(54) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P54"))))
                pola(55) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P55"))))
                pola(56) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P56"))))
                pola(57) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P57"))))
                pola(58) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P58"))))
                pola(59) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P59"))))
                pola(60) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P60"))))
                pola(61) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P61"))))
                ' P62 to P65 are the section F flags. Once the zero clearing below has run, any
                ' non-empty text marks its box.
                pola(62) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P62"))))
                pola(63) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P63"))))
                pola(64) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P64"))))
                pola(65) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P65"))))
                ' P66 to P68 are the "1"/"2" choices in section G. P69 is the count drawn into a
                ' two-cell comb.
                pola(66) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P66"))))
                pola(67) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P67"))))
                pola(68) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P68"))))
                pola(69) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P69"))))
                ' P70, P71 and P73 are the signer's first name, surname and phone in section H.
                ' The names may be shrunk to fit, and the phone is drawn as is.
                pola(70) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P70"))))
                pola(71) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P71"))))
                pola(72) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P72"))))
                pola(73) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P73"))))
                ' P74 is the filling date, which page 2 rebuilds from fixed character positions.
                ' Trim therefore also sets where those positions fall: a leading space kept in the
                ' stored text would shift every piece one place right.
                pola(74) = Trim(Convert.ToString(myreader.GetValue(myreader.GetOrdinal("P74"))))
            End While

            ' Exactly "0" after Trim is blanked, so zero amounts print as empty boxes and a "0"
            ' flag leaves its checkbox unmarked. This matters most for boxes 62 to 65, which mark
            ' X for any non-empty value. "0.00", "0,00" or "00" are not caught and print as
            ' stored.
            For w = 0 To 80
                If pola(w) = "0" Then
                    pola(w) = ""
                End If
            Next
        End If

#End Region

        'pozycja y
        Dim y0 As Single = 0
        'miejsce pierwszej cyfry na 'pages orders'
        Dim x1 As Integer = FirstPoint

        Dim n As Integer = 0
        'przesuniecie ramki x,y
        Dim xx As Single = 32
        Dim czcionka As Single = 25

#Region "Stworzenie zmiennych czcionkowych"

        ' All fonts are Arial with sizes in points. f1 (12 pt) carries every field value and every
        ' X mark. f08 (10 pt) is the shrink size for long names. The 7 pt f05 and f05p carry most
        ' captions, notes and box numbers.
        Dim f02 As New Font("Arial", 4)
        Dim f025 As New Font("Arial", 4.5)
        Dim f03 As New Font("Arial", 5.0#)
        Dim f035 As New Font("Arial", 5.5#)
        ' f04 (6 pt) is used for the two instruction lines of the header and for the small "/2" in
        ' both footers.
        Dim f04 As New Font("Arial", 6.0#)
        ' f045 (6.7 pt) carries the legal-basis text, the small date hint, the checkbox labels in
        ' section G and the closing instructions on page 2.
        Dim f045 As New Font("Arial", 6.7#)
        Dim f05 As New Font("Arial", 7.0#)
        Dim f055 As New Font("Arial", 7.5#)
        Dim f06 As New Font("Arial", 8.0#)
        Dim f065 As New Font("Arial", 8.5#)
        Dim f07 As New Font("Arial", 9.0#)
        Dim f075 As New Font("Arial", 9.5#)
        Dim f08 As New Font("Arial", 10.0#)
        Dim f085 As New Font("Arial", 10.5#)
        Dim f09 As New Font("Arial", 11.0#)
        Dim f095 As New Font("Arial", 11.5#)
        Dim f1 As New Font("Arial", 12.0#)
        Dim f11 As New Font("Arial", 13.0#)
        Dim f12 As New Font("Arial", 14.0#)
        Dim f13 As New Font("Arial", 15.0#)
        Dim f14 As New Font("Arial", 16.0#)
        Dim f15 As New Font("Arial", 17.0#)
        Dim f16 As New Font("Arial", 18.0#)

        ' The bold set mirrors the regular sizes. f1p (12 pt bold) titles sections A to D and the
        ' VAT-7 footers, f09p titles sections E to I, and f12p (14 pt bold) draws the VAT-7 form
        ' title.
        Dim f02p As New Font("Arial", 4, FontStyle.Bold)
        Dim f025p As New Font("Arial", 4.5, FontStyle.Bold)
        Dim f03p As New Font("Arial", 5.0#, FontStyle.Bold)
        Dim f035p As New Font("Arial", 5.5#, FontStyle.Bold)
        Dim f04p As New Font("Arial", 6.0#, FontStyle.Bold)
        Dim f045p As New Font("Arial", 6.7#, FontStyle.Bold)
        Dim f05p As New Font("Arial", 7.0#, FontStyle.Bold)
        Dim f055p As New Font("Arial", 7.5#, FontStyle.Bold)
        Dim f06p As New Font("Arial", 8.0#, FontStyle.Bold)
        Dim f065p As New Font("Arial", 8.5#, FontStyle.Bold)
        Dim f07p As New Font("Arial", 9.0#, FontStyle.Bold)
        Dim f075p As New Font("Arial", 9.5#, FontStyle.Bold)
        Dim f08p As New Font("Arial", 10.0#, FontStyle.Bold)
        Dim f085p As New Font("Arial", 10.5#, FontStyle.Bold)
        Dim f09p As New Font("Arial", 11.0#, FontStyle.Bold)
        Dim f095p As New Font("Arial", 11.5#, FontStyle.Bold)
        Dim f1p As New Font("Arial", 12.0#, FontStyle.Bold)
        Dim f11p As New Font("Arial", 13.0#, FontStyle.Bold)
        Dim f12p As New Font("Arial", 14.0#, FontStyle.Bold)
        Dim f13p As New Font("Arial", 15.0#, FontStyle.Bold)
        Dim f14p As New Font("Arial", 16.0#, FontStyle.Bold)

        ' f05i is the only bold-italic font. It draws the electronic-filing note on the second
        ' header row.
        Dim f05i As New Font("Arial", 6.0#, FontStyle.Bold Or FontStyle.Italic)

        Dim k1 As String = 16
        Dim k3 As String = 16

        ' The 0.5-wide pen draws the thin combs under the digit-by-digit fields (NIP, month, year,
        ' box 69, date). The 1-wide pen draws the form frames.
        Dim penr As New Pen(Color.Black, 0.5)
        ' pen1cz, 1 wide, draws every frame, cell outline and rule, and also the thin inner square
        ' of each checkbox.
        Dim pen1cz As New Pen(Color.Black, 1)
        Dim pen2cz As New Pen(Color.Black, 1.5)
        ' pen3cz, 2 wide, draws only the outer square of each checkbox. After the white fill
        ' covers most of it, that square shows as the shadow.
        Dim pen3cz As New Pen(Color.Black, 2)
        Dim pen4cz As New Pen(Color.Black, 2.5)
        Dim pennic As New Pen(Color.White, 1)
#End Region

        ' Only the exact string "vat7" selects this form. Any other value skips all drawing, and
        ' the handler falls through to the closing lines at the end.
        If co_drukowac = "vat7" Then

            ' The duplex marker is a file named vatue.--- looked up by relative path. It is
            ' resolved against the current working directory, not Application.StartupPath.
            If System.IO.File.Exists("vatue.---") Then
                ' strona Mod 2 = 0 is true only for page 2. The prompt is modal, so drawing of
                ' page 2 waits until the user closes it.
                If strona Mod 2 = 0 Then MessageBox.Show("Odwróć stronę w drukarce", "Drukarka bez duplexu", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' DowTab is reused for every caption and value drawn, so each DrawString uses whatever
            ' was assigned to it just before.
            Dim DowTab As String
            ' Both pages share this header. It always starts at y = 20 and ends at 46 (20 + 8 + 13
            ' + 5), where page 2 begins its first section directly.
            yPosition = 20

            DowTab = "POLTAX"
            ' Every caption is drawn with a new default StringFormat, so its x and y are the
            ' top-left corner of the text. Only amounts and the section F and G X marks use the
            ' right-aligning s, where x is the right edge instead.
            e.Graphics.DrawString(DowTab, f09, System.Drawing.Brushes.Black, xx, yPosition, New StringFormat())
            DowTab = "POLA JASNE WYPEŁNIA PODATNIK, POLA CIEMNE WYPEŁNIA URZĄD SKARBOWY. WYPEŁNIAĆ NA MASZYNIE, KOMPUTEROWO LUB RĘCZNIE, DUŻYMI,"
            ' The instruction text starts 70 right of POLTAX and continues on the second header
            ' row at the same x.
            e.Graphics.DrawString(DowTab, f04, System.Drawing.Brushes.Black, xx + 70, yPosition, New StringFormat())
            ' +8 moves to the second header row. The +1 on the DrawStrings that follow places that
            ' row one unit lower still.
            yPosition += 8
            DowTab = "DRUKOWANYMI LITERAMI, CZARNYM LUB NIEBIESKIM KOLOREM."
            e.Graphics.DrawString(DowTab, f04, System.Drawing.Brushes.Black, xx + 70, yPosition + 1, New StringFormat())
            DowTab = "Składanie w wersji elektronicznej: www.portalpodatkowy.mf.gov.pl"
            ' The italic note starts at xx + 425 on the second header row, to the right of the
            ' shorter second instruction line.
            e.Graphics.DrawString(DowTab, f05i, System.Drawing.Brushes.Black, xx + 425, yPosition + 1, New StringFormat())
            ' +13 leaves a gap below the second header row before the rule.
            yPosition += 13
            ' A 1-high rectangle serves as a horizontal rule across the full form width of 728.
            ' Every x below is an offset from xx = 32 in the printer Graphics' default units,
            ' hundredths of an inch, so the frame runs from 0.32 to 7.60 inches.
            e.Graphics.DrawRectangle(pen1cz, xx, yPosition, 728, 1)

            yPosition += 5

            ' Page 1 runs down to section D.1. The block ends with Exit Sub, so the page 2 block
            ' never runs in the same call.
            If strona = 1 Then
                ' Box 1 stays white for the taxpayer, while boxes 2 and 3 are filled grey (192).
                ' This follows the printed rule that light fields are for the taxpayer and dark
                ' fields are for the tax office.
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition, 318, 30)
                ' The three header boxes are 318, 178 and 70 wide, so the row ends at xx + 566
                ' instead of spanning the full 728. In each pair, the fill comes before the
                ' outline so that the outline stays visible on top of the grey.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), xx + 318, yPosition, 178, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 318, yPosition, 178, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), xx + 318 + 178, yPosition, 70, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 318 + 178, yPosition, 70, 30)

                DowTab = "1. Identyfikator podatkowy NIP podatnika"
                ' Captions sit on the top edge of their boxes, 3 or 4 units in from each box's
                ' left edge (xx + 4, xx + 321, xx + 499).
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 4, yPosition, New StringFormat())
                DowTab = "2. Nr dokumentu"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 321, yPosition, New StringFormat())
                DowTab = "3. Status"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 321 + 178, yPosition, New StringFormat())

                ' NIP comb: a baseline 200 wide from xx + 67 to xx + 267, with 11 ticks 20 apart
                ' (L = 0..10), giving 10 cells of 20.
                e.Graphics.DrawLine(penr, xx + 67, yPosition + 27, xx + 267, yPosition + 27)
                ' Each tick is 3 high and rises from the baseline at +27. The first tick marks the
                ' start of cell 1 and the eleventh marks the end of cell 10.
                For L = 0 To 10
                    e.Graphics.DrawLine(penr, xx + 67 + (L * 20), yPosition + 27 - 3, xx + 67 + (L * 20), yPosition + 27)
                Next
                ' Only a non-empty NIP is passed through tylko_cyfry before the characters are
                ' placed.
                If Len(pola(1)) > 0 Then
                    pola(1) = tylko_cyfry(pola(1))
                End If
                '*****************************************************************************************
                For L = 1 To Len(pola(1))
                    ' One character per cell, 3 to the right of each cell's left tick. Character 1
                    ' lands at xx + 70 and character 10 at xx + 250, inside the last cell (xx +
                    ' 247 to xx + 267). An 11th character would fall past the comb.
                    DowTab = Mid(pola(1), L, 1)
                    ' Digits are 12 pt and are drawn from +10, so they stand above the comb
                    ' baseline at +27 within the 30-high box.
                    e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 70 + ((L - 1) * 20), yPosition + 10, New StringFormat())
                Next
                ' +30 is the height of the NIP row, so the title line starts right below it.
                yPosition += 30

                DowTab = "VAT-7"
                ' The form code and the heading share one line, 5 below the NIP row. The month and
                ' year boxes start 25 below it.
                e.Graphics.DrawString(DowTab, f12p, System.Drawing.Brushes.Black, xx + 8, yPosition + 5, New StringFormat())
                DowTab = "DEKLARACJA DLA PODATKU OD TOWARÓW I USŁUG"
                e.Graphics.DrawString(DowTab, f09p, System.Drawing.Brushes.Black, xx + 120, yPosition + 5, New StringFormat())
                ' The month box spans xx + 223 to xx + 303 and the year box xx + 303 to xx + 419.
                ' Both are 30 high from +25, so they end at +55.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 223, yPosition + 25, 80, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 223, yPosition + 25, 80, 30)
                DowTab = "za"
                ' "za" sits to the left of the month box at xx + 194, level with the values inside
                ' the boxes.
                e.Graphics.DrawString(DowTab, f08p, System.Drawing.Brushes.Black, xx + 194, yPosition + 35, New StringFormat())

                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 303, yPosition + 25, 116, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 303, yPosition + 25, 116, 30)
                DowTab = "4. Miesiąc"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 226, yPosition + 25, New StringFormat())
                DowTab = "5. Rok"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 306, yPosition + 25, New StringFormat())

                ' Month comb: 2 cells of 20 from xx + 240 to xx + 280 (3 ticks). Year comb below
                ' it: 4 cells from xx + 320 to xx + 400 (5 ticks).
                e.Graphics.DrawLine(penr, xx + 240, yPosition + 52, xx + 240 + 40, yPosition + 52)
                For L = 0 To 2
                    e.Graphics.DrawLine(penr, xx + 240 + (L * 20), yPosition + 52 - 3, xx + 240 + (L * 20), yPosition + 52)
                Next
                e.Graphics.DrawLine(penr, xx + 320, yPosition + 52, xx + 320 + 80, yPosition + 52)
                For L = 0 To 4
                    e.Graphics.DrawLine(penr, xx + 320 + (L * 20), yPosition + 52 - 3, xx + 320 + (L * 20), yPosition + 52)
                Next
                '*****************************************************************************************
                If Len(pola(4)) = 1 Then pola(4) = " " + pola(4)
                ' A one-character month was padded above with a leading space, so "3" becomes " 3"
                ' and the digit falls in the second cell, as a right-aligned two-digit month. The
                ' year gets no padding and is expected to be 4 characters, one per cell.
                For L = 1 To Len(pola(4))
                    DowTab = Mid(pola(4), L, 1)
                    ' Month characters start at xx + 243, 3 inside the first tick at xx + 240.
                    ' Year characters start at xx + 323, 3 inside the tick at xx + 320. With the
                    ' padded month " 3", the space goes to xx + 243 and the 3 to xx + 263.
                    e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 243 + ((L - 1) * 20), yPosition + 35, New StringFormat())
                Next
                For L = 1 To Len(pola(5))
                    DowTab = Mid(pola(5), L, 1)
                    e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 323 + ((L - 1) * 20), yPosition + 35, New StringFormat())
                Next
                ' 58 clears the month and year boxes, which end at +55, and leaves a 3-unit gap
                ' before the legal-basis panel.
                yPosition += 58

                ' The legal-basis panel is 31 high. It has two text lines at +4 and +18, each a
                ' label at xx + 5 followed by text at xx + 100.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition, 728, 31)
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition, 728, 31)
                DowTab = "Podstawa prawna:"
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 5, yPosition + 4, New StringFormat())
                ' Chr(148) goes through the system ANSI code page. In Windows-1250 and
                ' Windows-1252 it is the right double quotation mark that closes the low „ earlier
                ' in the string.
                DowTab = "Art. 99 ust. 1 ustawy z dnia 11 marca 2004 r. o podatku od towarów i usług (Dz. U. z 2011 r. Nr 177, poz. 1054, z późn. zm.), zwanej dalej „ustawą" & Chr(148) & "."
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 100, yPosition + 4, New StringFormat())
                DowTab = "Składający:"
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 5, yPosition + 18, New StringFormat())
                DowTab = "Podatnicy, o których mowa w art. 15 ustawy, obowiązani do składania deklaracji za okresy miesięczne zgodnie z art. 99 ust. 1 ustawy."
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 100, yPosition + 18, New StringFormat())

                yPosition += 31
                ' A 3-high outlined rectangle draws the double rule that separates sections. The
                ' grey (217) section panel starts 5 below the rule's top. The same pattern opens
                ' every section.
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 1, 728, 3)
                ' Section A's panel spans +5 to +57, which is why the step after this section is
                ' 57.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition + 5, 728, 52)
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 5, 728, 52)
                DowTab = "A. MIEJSCE I CEL SKŁADANIA DEKLARACJI"
                e.Graphics.DrawString(DowTab, f1p, System.Drawing.Brushes.Black, xx + 10, yPosition + 6, New StringFormat())

                ' A white fill 697 wide covers both fields. Two outlines divide it: box 6 is 397
                ' wide from xx + 31 to xx + 428, and box 7 is 300 wide from xx + 31 + 728 - 31 -
                ' 300 = xx + 428. The two boxes meet and end flush with the frame at xx + 728.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31, yPosition + 28, 697, 29)
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 28, 397, 29)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 728 - 31 - 300, yPosition + 28, 300, 29)
                DowTab = "6. Urząd skarbowy, do którego adresowana jest deklaracja"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 28, New StringFormat())
                DowTab = "7. Cel złożenia formularza"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 428, yPosition + 28, New StringFormat())
                DowTab = "(zaznaczyć właściwy kwadrat):"
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 550, yPosition + 28, New StringFormat())

                ' Checkbox pattern used throughout: a thick 2-wide square, then a white 12 x 12
                ' fill shifted 1 up and left, then a thin outline at that shifted spot. The fill
                ' hides most of the thick square and leaves its bottom and right edges as a
                ' shadow. Reordering these three calls loses that effect.
                e.Graphics.DrawRectangle(pen3cz, xx + 190 + 245, yPosition + 41, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 190 - 1 + 245, yPosition + 41 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 190 - 1 + 245, yPosition + 41 - 1, 12, 12)
                ' The second checkbox sits 155 to the right of the first, at xx + 590, in the same
                ' shadowed style.
                e.Graphics.DrawRectangle(pen3cz, xx + 190 + 400, yPosition + 41, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 190 - 1 + 400, yPosition + 41 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 190 - 1 + 400, yPosition + 41 - 1, 12, 12)

                DowTab = "1. złożenie deklaracji"
                ' Each label begins 13 to the right of its checkbox's outer square, at xx + 448
                ' and xx + 603.
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 190 + 258, yPosition + 43, New StringFormat())
                DowTab = "2. korekta deklaracji"
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 190 + 413, yPosition + 43, New StringFormat())

                DowTab = "1)"
                ' The "1)" marker refers to the footnote printed near the bottom of page 2.
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 190 + 502, yPosition + 38, New StringFormat())
                '*****************************************************************************************
                DowTab = pola(6)
                ' The office name is measured at 12 pt (f1). When it is wider than the 385 units
                ' from its start to the end of box 6 at xx + 428, it is drawn at 10 pt (f08) and 2
                ' lower to sit in the same box. Text is not wrapped at either size, so a very long
                ' name can still run past the frame.
                Dim pomiar As SizeF = e.Graphics.MeasureString(DowTab, f1)
                ' Convert.ToInt32 rounds the measured Single width to the nearest integer, with an
                ' exact half going to the even value. A width of 385.4 counts as 385 and stays at
                ' 12 pt. A width of 385.6 counts as 386 and is drawn at 10 pt.
                If Convert.ToInt32(pomiar.Width) > 385 Then
                    e.Graphics.DrawString(DowTab, f08, System.Drawing.Brushes.Black, xx + 43, yPosition + 38 + 2, New StringFormat())
                Else
                    e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 43, yPosition + 38, New StringFormat())
                End If

                DowTab = pola(7)
                ' Box 7 is marked only for "1" (filing) or "2" (correction). Any other value,
                ' including empty, leaves both checkboxes blank.
                If DowTab = "1" Then
                    ' The X for "1" starts at xx + 431, 3 left of the first checkbox's thin
                    ' outline at xx + 434. The X for "2" starts at xx + 586, the same 3 left of
                    ' the second outline at xx + 589.
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 431, yPosition + 38 - 1, New StringFormat())
                ElseIf DowTab = "2" Then
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 586, yPosition + 38 - 1, New StringFormat())
                End If

                yPosition += 57

                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 1, 728, 3)
                ' Section B's panel spans +5 to +97. The two white rows inside it run from +37 to
                ' +67 and from +67 to +97, ending at the panel's bottom.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition + 5, 728, 92)
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 5, 728, 92)

                DowTab = "B. DANE IDENTYFIKACYJNE PODATNIKA"
                e.Graphics.DrawString(DowTab, f1p, System.Drawing.Brushes.Black, xx + 10, yPosition + 6, New StringFormat())
                DowTab = "* - dotyczy podmiotów niebędących osobami fizycznymi"
                ' The two legend lines explain the * and ** marks used in box 9's caption. They
                ' sit on one line at +23, the second starting at xx + 360.
                e.Graphics.DrawString(DowTab, f06, System.Drawing.Brushes.Black, xx + 32, yPosition + 23, New StringFormat())
                DowTab = "**- dotyczy podmiotów będących osobami fizycznymi"
                e.Graphics.DrawString(DowTab, f06, System.Drawing.Brushes.Black, xx + 360, yPosition + 23, New StringFormat())

                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31, yPosition + 37, 697, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 37, 697, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31, yPosition + 37 + 30, 697, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 37 + 30, 697, 30)
                DowTab = "8. Rodzaj podatnika"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 37, New StringFormat())
                DowTab = "(zaznaczyć właściwy kwadrat):"
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 125, yPosition + 37, New StringFormat())

                ' Box 8's checkboxes sit at xx + 190 and xx + 500, 14 into the first white row.
                ' Their labels follow at xx + 205 and xx + 515.
                e.Graphics.DrawRectangle(pen3cz, xx + 190, yPosition + 51, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 190 - 1, yPosition + 51 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 190 - 1, yPosition + 51 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen3cz, xx + 500, yPosition + 51, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 500 - 1, yPosition + 51 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 500 - 1, yPosition + 51 - 1, 12, 12)

                DowTab = "1. podatnik niebędący osobą fizyczną"
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 205, yPosition + 54, New StringFormat())
                DowTab = "2. osoba fizyczna"
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 515, yPosition + 54, New StringFormat())
                '*****************************************************************************************
                DowTab = pola(8)
                ' Box 8 follows the same rule: "1" marks the left checkbox, "2" the right one, and
                ' anything else marks neither.
                If DowTab = "1" Then
                    ' Each X starts 3 left of its checkbox's thin outline, which is at xx + 189
                    ' and xx + 499.
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 186, yPosition + 47, New StringFormat())
                ElseIf DowTab = "2" Then
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 496, yPosition + 47, New StringFormat())
                End If

                DowTab = "9. Nazwa pełna, REGON * / Nazwisko, pierwsze imię, data urodzenia **"
                ' Box 9's caption sits on the top edge of the second white row. The name itself
                ' goes 10 lower, into the wrapping rectangle.
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 37 + 30, New StringFormat())
                '*****************************************************************************************
                DowTab = pola(9)
                ' Drawing into a 680 x 19 rectangle makes the name wrap at word breaks inside the
                ' box. A line that does not fit in the 19 height is clipped, so a long full name
                ' can lose its later lines.
                Dim drawRect As New RectangleF(xx + 42, yPosition + 77, 680, 19)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, drawRect)
                ' The white outline is drawn after the text, so any glyph pixels on the
                ' rectangle's border are painted white. The row behind it is already white, so
                ' nothing else changes.
                e.Graphics.DrawRectangle(Pens.White, Rectangle.Round(drawRect))

                ' 127 - 30 = 97, the height taken by section B's header, legend and two 30-high
                ' rows. Section C starts right below them.
                yPosition = yPosition + 127 - 30
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 1, 728, 3)
                ' Section C's grey panel is 688 high, from +5 to +693. Its start is kept in
                ' yPosition_poczC so the end of the section can jump to a fixed offset instead of
                ' relying on the row arithmetic.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition + 5, 728, 688)
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 5, 728, 688)
                Dim yPosition_poczC As Single = yPosition

                DowTab = "C. ROZLICZENIE PODATKU NALEŻNEGO"
                e.Graphics.DrawString(DowTab, f1p, System.Drawing.Brushes.Black, xx + 10, yPosition + 6, New StringFormat())

                ' Column headers sit 14 above the first row. The value columns are 188 wide (xx +
                ' 351 to xx + 539) and 189 wide (xx + 539 to xx + 728), so 31 + 320 + 188 + 189 =
                ' 728 and they end flush with the frame.
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34 - 14, 188, 14)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34 - 14, 189, 14)

                DowTab = "Podstawa opodatkowania w zł"
                ' The column captions sit in the 14-high header cells, at xx + 373 and xx + 581, 1
                ' below each cell's top.
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, (xx + 31 + 342), yPosition + 34 - 13, New StringFormat())
                DowTab = "Podatek należny w zł"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 31 + 340 + 210, yPosition + 34 - 13, New StringFormat())

                ' Each section C row repeats the same steps: the description outline, then a white
                ' fill and an outline for every value cell the position uses. Each fill comes
                ' before its outline, so the cell borders stay drawn on top.
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "1. Dostawa towarów oraz świadczenie usług na terytorium kraju,"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "zwolnione od podatku"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 13, yPosition + 34 + 10, New StringFormat())
                DowTab = "10."
                ' Box numbers sit at the top-left of each value cell, 1 inside its left edge at xx
                ' + 351 for the base column or xx + 539 for the tax column.
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(10)
                ' Amounts are drawn with s (right-aligned), so x is the right edge of the text. xx
                ' + 530 leaves 9 units inside the left column's edge at xx + 539. xx + 721 leaves
                ' 7 inside the right column's edge at xx + 728. Values print exactly as stored,
                ' with no number formatting, and this routine computes no totals.
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)

                ' Every section C row is 30 high, so each step of 30 puts the next row's top at
                ' yPosition + 34.
                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                ' Only the left value cell is filled white on this row. The right cell keeps the
                ' grey panel colour, marking it as a box not filled for this position. The same
                ' holds on every row that fills only one cell.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "2. Dostawa towarów oraz świadczenie usług poza terytorium"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "kraju"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 13, yPosition + 34 + 10, New StringFormat())
                DowTab = "11."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(11)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)

                yPosition += 30
                ' "w tym" sub-rows (2a, 3a) start 30 further right and are 290 wide instead of
                ' 320, so they still end at xx + 351 where the value columns begin.
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 30, yPosition + 34, 290, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "2a. w tym świadczenie usług, o których mowa w art. 100"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 30, yPosition + 34 + 0, New StringFormat())
                DowTab = "ust. 1 pkt 4 ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 30 + 13, yPosition + 34 + 10, New StringFormat())
                DowTab = "12."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(12)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)

                ' Row 3 returns to the full 320-wide description that starts at xx + 31, after the
                ' indented sub-row 2a.
                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "3. Dostawa towarów oraz świadczenie usług na terytorium kraju,"

                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "opodatkowane stawką 0%"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 13, yPosition + 34 + 10, New StringFormat())
                DowTab = "13."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(13)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)

                ' Sub-row 3a uses the same indented 290-wide description as 2a and takes only a
                ' base value in box 14.
                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 30, yPosition + 34, 290, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "3a. w tym dostawa towarów, o której mowa w art. 129"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 30, yPosition + 34 + 0, New StringFormat())
                DowTab = "ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 30 + 13, yPosition + 34 + 10, New StringFormat())
                DowTab = "14."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(14)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                ' Row 4 is the first row with both value cells white, because it carries a base in
                ' box 15 and a tax in box 16.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)

                DowTab = "4. Dostawa towarów oraz świadczenie usług na terytorium kraju,"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "opodatkowane stawką 5%"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 13, yPosition + 34 + 10, New StringFormat())
                DowTab = "15."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())
                DowTab = "16."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(15)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)

                DowTab = pola(16)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)

                DowTab = "5. Dostawa towarów oraz świadczenie usług na terytorium kraju,"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "opodatkowane stawką 7% albo 8%"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 13, yPosition + 34 + 10, New StringFormat())
                DowTab = "17."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())
                DowTab = "18."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(17)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)

                DowTab = pola(18)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                ' Row 6 follows the same two-value layout as rows 4 and 5, with boxes 19 and 20.
                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)

                DowTab = "6. Dostawa towarów oraz świadczenie usług na terytorium kraju,"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "opodatkowane stawką 22% albo 23%"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 13, yPosition + 34 + 10, New StringFormat())
                DowTab = "19."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())
                DowTab = "20."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(19)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)

                DowTab = pola(20)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                ' Rows 7 and 8 take only a base value, like rows 1 to 3a. Their tax cells stay
                ' grey.
                DowTab = "7. Wewnątrzwspólnotowa dostawa towarów"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "21."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(21)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "8. Eksport towarów"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "22."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(22)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                ' From row 9 on, the two-value rows (9 to 12, 14 and 15) fill both cells. Rows 7,
                ' 8 and 13 fill only the base cell.
                DowTab = "9. Wewnątrzwspólnotowe nabycie towarów"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "23."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())
                DowTab = "24."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(23)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)
                DowTab = pola(24)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "10. Import towarów podlegający rozliczeniu zgodnie z art. 33a"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 10, New StringFormat())
                DowTab = "25."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())
                DowTab = "26."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(25)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)
                DowTab = pola(26)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "11. Import usług z wyłączeniem usług nabywanych od"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "podatników podatku od wartości dodanej, do których stosuje"
                ' This three-line label uses steps of 9 (+0, +9, +18) instead of 10, so all three
                ' lines fit in the 30-high row.
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 9, New StringFormat())
                DowTab = "się art. 28b ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 18, New StringFormat())
                DowTab = "27."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())
                DowTab = "28."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(27)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)
                DowTab = pola(28)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "12. Import usług nabywanych od podatników podatku od wartości"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "dodanej, do których stosuje się art. 28b ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 10, New StringFormat())
                DowTab = "29."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())
                DowTab = "30."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(29)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)
                DowTab = pola(30)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "13. Dostawa towarów oraz świadczenie usług, dla których"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "podatnikiem jest nabywca zgodnie z art.17 ust. 1 pkt 7 lub 8"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 9, New StringFormat())
                DowTab = "ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 18, New StringFormat())
                DowTab = "(wypełnia dostawca)"
                ' The note in regular type follows "ustawy" on the third line at xx + 82. Its x is
                ' fixed, so changing the word before it means moving this offset as well.
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32 + 50, yPosition + 34 + 18, New StringFormat())
                DowTab = "31."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(31)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "14. Dostawa towarów, dla których podatnikiem jest nabywca"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "zgodnie z art. 17 ust. 1 pkt 5 ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 10, New StringFormat())
                DowTab = "(wypełnia nabywca)"
                ' Here the note goes on the second line at xx + 212, after the shorter line it
                ' continues.
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32 + 180, yPosition + 34 + 10, New StringFormat())
                DowTab = "32."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())
                DowTab = "33."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(32)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)
                DowTab = pola(33)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "15. Dostawa towarów oraz świadczenie usług, dla których"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "podatnikiem jest nabywca zgodnie z art. 17 ust. 1 pkt 7 lub 8"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 9, New StringFormat())
                DowTab = "ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 18, New StringFormat())
                DowTab = "(wypełnia nabywca)"
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32 + 50, yPosition + 34 + 18, New StringFormat())
                DowTab = "34."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())
                DowTab = "35."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(34)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)
                DowTab = pola(35)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                yPosition += 30
                ' From row 16 to row 19 the description is 508 wide and covers the left value
                ' column too (31 + 508 = 539). Only the right column takes a value.
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 508, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "16. Kwota podatku należnego od towarów i usług objętych spisem z natury, o którym mowa w art. 14 ust. 5"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 10, New StringFormat())
                DowTab = "36."
                ' Because the description spans the base column, the box number starts only in the
                ' tax column, at xx + 540.
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(36)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 508, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "17. Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących, o którym mowa w art. 111"
                ' The first label line of rows 17 to 19 uses 6.7 pt bold instead of 7 pt, so the
                ' longer text fits in the 508-wide cell.
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "ust. 6 ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 10, New StringFormat())
                DowTab = "37."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(37)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 508, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "18. Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24,"
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 10, New StringFormat())
                DowTab = "38."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(38)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 508, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 30)
                DowTab = "19. Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach,"
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "o którym mowa w art. 103 ust. 5a i 5b ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 15, yPosition + 34 + 10, New StringFormat())
                DowTab = "39."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())

                DowTab = pola(39)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)


                yPosition += 30
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 30)
                ' The Razem row is 29 high instead of 30. It starts at +664 (34 + 21 steps of 30),
                ' so it ends at +693, exactly the bottom of the 688-high panel that starts at +5.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 29)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 29)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 29)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 29)
                DowTab = "Razem: ("
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32 + 10, yPosition + 34 + 0, New StringFormat())
                DowTab = "Poz. 40 ="
                ' The Razem caption is built from separate strings at hand-tuned positions: xx +
                ' 82, xx + 125, xx + 157 and xx + 197, on lines +0, +9 and +18. A change of font
                ' or wording means fitting these offsets again by hand.
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 72 + 10, yPosition + 34 + 0, New StringFormat())
                DowTab = "suma kwot z poz. 10, 11, 13, 15, 17, 19, 21, 22,"
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 115 + 10, yPosition + 34 + 0, New StringFormat())
                DowTab = "23, 25, 27, 29, 31, 32 i 34."
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32 + 10, yPosition + 34 + 9, New StringFormat())
                DowTab = "Poz. 41="
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 147 + 10, yPosition + 34 + 9, New StringFormat())
                DowTab = "suma kwot z poz. 16, 18, 20, 24,"
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 187 + 10, yPosition + 34 + 9, New StringFormat())
                DowTab = "26, 28, 30, 33, 35, 36 i 37 pomniejszona o kwotę z poz. 38 i 39)"
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32 + 10, yPosition + 34 + 18, New StringFormat())

                DowTab = "40."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())
                DowTab = "41."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 0, New StringFormat())
                '*****************************************************************************************
                DowTab = pola(40)
                ' pola(40) and pola(41) are printed as stored. The summing rule on the form is
                ' shown to the user, not applied here.
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 39, s)
                DowTab = pola(41)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 39, s)

                ' The 22 rows of section C start at +34 and step 30. The last one ends at +693,
                ' which is where section D begins.
                yPosition = yPosition_poczC + 663 + 30

                ' Section D's title panel is 20 high, from +5 to +25. The D.1 panel follows from
                ' +25 to +70.
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 1, 728, 3)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition + 5, 728, 20)
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 5, 728, 20)

                DowTab = "D. ROZLICZENIE PODATKU NALICZONEGO"
                e.Graphics.DrawString(DowTab, f1p, System.Drawing.Brushes.Black, xx + 10, yPosition + 6, New StringFormat())

                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition + 25, 728, 45)
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 25, 728, 45)
                DowTab = "D.1. PRZENIESIENIA"
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 10, yPosition + 26, New StringFormat())

                ' Box 42's row runs from +44 to +70 and ends at D.1's panel bottom. Its 508-wide
                ' caption cell covers the base column, so box 42 takes a tax-column amount only.
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 44, 508, 26)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 44, 189, 26)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 44, 189, 26)
                ' A header cell 19 high above box 42 carries the "Podatek do odliczenia" caption
                ' drawn below.
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 25, 189, 19)
                DowTab = "Kwota nadwyżki z poprzedniej deklaracji"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 44, New StringFormat())
                DowTab = "Kwota z poz. „Kwota do przeniesienia na następny okres rozliczeniowy" & Chr(148) & " z poprzedniej deklaracji lub wynikająca z decyzji."
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32, yPosition + 57, New StringFormat())
                DowTab = "42."
                ' "42." at +44 sits on the top edge of its row, 1 inside the tax column's left
                ' edge.
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 188, yPosition + 34 + 10, New StringFormat())
                '*****************************************************************************************
                DowTab = pola(42)
                ' Box 42's row starts at +44, so +47 puts the amount 3 lower, inside the 26-high
                ' cell.
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 47, s)

                DowTab = "Podatek do odliczenia w zł"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 31 + 340 + 200, yPosition + 29, New StringFormat())

                ' The page footer uses fixed page coordinates (y = 1092), not yPosition, so it
                ' stays at the bottom of page 1 however the sections above are laid out. Page 1
                ' puts it at the right edge.
                e.Graphics.DrawRectangle(pen1cz, xx + 580, 1092, 95, 22)
                e.Graphics.DrawRectangle(pen1cz, xx + 580 + 95, 1092, 50, 22)
                DowTab = "VAT-7"
                ' "VAT-7" and the small "(17)" share the 95-wide footer cell. The page number "1"
                ' and "/2" sit in the 50-wide cell next to it.
                e.Graphics.DrawString(DowTab, f1p, System.Drawing.Brushes.Black, xx + 596, 1094, New StringFormat())
                DowTab = "(17)"
                e.Graphics.DrawString(DowTab, f03, System.Drawing.Brushes.Black, xx + 646, 1103, New StringFormat())
                DowTab = "1"
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 690, 1094, New StringFormat())
                DowTab = "/2"
                e.Graphics.DrawString(DowTab, f04, System.Drawing.Brushes.Black, xx + 700, 1101, New StringFormat())


                ' Page 2 is drawn by the next call to this handler, so strona must switch before
                ' returning. The call reads strona when it starts, and the header code sets
                ' yPosition back to 20 before any drawing.
                strona = 2
                ' Page 1 asks for page 2 in the same job only when koniec_wydruku is True, and
                ' only the end of page 2 sets it True. When it is False, the job ends after page 1
                ' and strona stays 2. The next call, which belongs to a new job, then draws page 2
                ' and, with the duplex marker file present, shows the turn-over prompt first.
                If koniec_wydruku = False Then
                    e.HasMorePages = False
                Else
                    e.HasMorePages = True
                End If

                ' yPosition is not declared in this handler, so its value outlives the call.
                ' Setting it here leaves it at the header's start value between pages.
                yPosition = 20
                ' Exit Sub skips the shared close at the end of the handler, so the reader and the
                ' connection are closed here as well.
                myreader.Close()
                mycon.Close()
                Exit Sub

            End If

            ' Page 2 covers sections D.2 to I. It begins at yPosition 46, left by the shared
            ' header.
            If strona = 2 Then

                ' Each section from here on is placed from yPosition_poczD plus its own fixed
                ' panel height. D.2 takes 98, made up of 34 for the title and captions plus two
                ' rows of 32.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition, 728, 98)
                ' Page 2 opens directly with D.2's panel at 46. Unlike the lettered sections, no
                ' double rule is drawn above it.
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition, 728, 98)
                Dim yPosition_poczD As Single = yPosition
                DowTab = "D.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT"
                ' The D.2 and D.3 titles are regular 11 pt at +2, unlike the bold section titles
                ' drawn at +6.
                e.Graphics.DrawString(DowTab, f09, System.Drawing.Brushes.Black, xx + 10, yPosition + 2, New StringFormat())

                ' These header cells span +20 to +34 and hold the column captions at +21, the same
                ' layout section C uses.
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34 - 14, 188, 14)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34 - 14, 189, 14)
                DowTab = "Wartość netto w zł"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, (xx + 31 + 362), yPosition + 34 - 13, New StringFormat())
                DowTab = "Podatek naliczony w zł"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 31 + 340 + 209, yPosition + 34 - 13, New StringFormat())

                ' The first row spans +34 to +66 and the second +66 to +98, which is D.2's panel
                ' bottom.
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 32)
                DowTab = "Nabycie towarów i usług zaliczanych u podatnika do środków"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "trwałych"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 10, New StringFormat())
                DowTab = "43."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())
                DowTab = "44."
                ' On page 2, the tax-column box numbers are at xx + 541, 2 inside the column edge
                ' and one unit further right than on page 1.
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 34 + 0, New StringFormat())
                DowTab = pola(43)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 40, s)
                DowTab = pola(44)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 40, s)

                ' D.2 rows are 32 high, and their amounts sit at +40, 6 below each row's top.
                yPosition += 32
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 34, 320, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320, yPosition + 34, 188, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320, yPosition + 34, 188, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 34, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 34, 189, 32)
                DowTab = "Nabycie towarów i usług pozostałych"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 34 + 0, New StringFormat())
                DowTab = "45."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320, yPosition + 34 + 0, New StringFormat())
                DowTab = "46."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 34 + 0, New StringFormat())
                DowTab = pola(45)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 530, yPosition + 40, s)
                DowTab = pola(46)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 40, s)

                ' Jumping to the anchor plus 98 keeps section D.3 in place even if the D.2 rows
                ' above change height.
                yPosition = yPosition_poczD + 98
                yPosition_poczD = yPosition

                ' D.3 panel: 180 = 20 for the title plus five rows of 32 (boxes 47 to 51).
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition, 728, 180)
                ' D.3's panel starts directly at the anchor with no double rule. The title at +2
                ' and "(w zł)" at xx + 346 share the top 20 units, and the rows start at +20.
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition, 728, 180)
                DowTab = "D.3. PODATEK NALICZONY – DO ODLICZENIA"
                e.Graphics.DrawString(DowTab, f09, System.Drawing.Brushes.Black, xx + 10, yPosition + 2, New StringFormat())
                DowTab = "(w zł)"
                e.Graphics.DrawString(DowTab, f08, System.Drawing.Brushes.Black, xx + 346, yPosition + 3, New StringFormat())

                ' Every D.3 caption cell is 508 wide and covers the base column, so each row
                ' carries a tax-column amount only.
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 20, 508, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "Korekta podatku naliczonego od nabycia środków trwałych"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 0, New StringFormat())
                DowTab = "47."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                ' Rows in D.3 and E start at +20, and amounts are drawn at +27, 7 into each
                ' 32-high cell.
                DowTab = pola(47)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                ' Rows step by 32. Starting at +20, five rows end at +180, D.3's panel bottom.
                yPosition += 32
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 20, 508, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "Korekta podatku naliczonego od pozostałych nabyć"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 0, New StringFormat())
                DowTab = "48."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                DowTab = pola(48)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                yPosition += 32
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 20, 508, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "Korekta podatku naliczonego, o której mowa w art. 89b ust. 1 ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 0, New StringFormat())
                DowTab = "49."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                DowTab = pola(49)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                yPosition += 32
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 20, 508, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "Korekta podatku naliczonego, o której mowa w art. 89b ust. 4 ustawy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 0, New StringFormat())
                DowTab = "50."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                DowTab = pola(50)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                yPosition += 32
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 20, 508, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "Razem kwota podatku naliczonego do odliczenia"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 0, New StringFormat())
                DowTab = "Należy wpisać sumę kwot z poz. 42, 44, 46, 47, 48, 49 i 50."
                ' The summing instruction is a second caption line at +12, in regular 7 pt under
                ' the bold row title.
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 12, New StringFormat())
                DowTab = "51."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                ' Box 51 prints as stored. The sum of boxes 42 to 50 named in the caption is not
                ' computed here.
                DowTab = pola(51)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                ' 180 is the full D.3 panel, so section E's double rule starts right where D.3's
                ' last row ends.
                yPosition = yPosition_poczD + 180
                yPosition_poczD = yPosition

                ' Section E uses the double rule and panel pattern of page 1's lettered sections
                ' again.
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 1, 728, 3)
                ' E panel: 274 high from +5, so its bottom is at +279.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition + 5, 728, 274)
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 5, 728, 274)
                DowTab = "E. OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU (w zł)"
                e.Graphics.DrawString(DowTab, f09p, System.Drawing.Brushes.Black, xx + 10, yPosition + 6, New StringFormat())

                ' The extra 3 pushes E's rows below the double rule. The 8 rows (52 to 57, then 58
                ' to 60 together, then 61) run from +23 to +23 + 8 × 32 = +279.
                yPosition += 3
                ' Row 52 has a three-line caption at +0, +10 and +20, inside the 32-high row.
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 20, 508, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "Kwota wydatkowana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 0, New StringFormat())
                DowTab = "Kwota wykazana w poz. 52 nie może być wyższa od różnicy kwot z poz. 41 i 51."
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 10, New StringFormat())
                DowTab = "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest mniejsza lub równa 0, wówczas należy wpisać 0."
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 20, New StringFormat())

                DowTab = "52."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                DowTab = pola(52)
                ' As in D.3, each section E amount is drawn at +27, right-aligned to xx + 721 in
                ' the tax column.
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                yPosition += 32
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 20, 508, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "Kwota podatku objęta zaniechaniem poboru"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 0, New StringFormat())
                DowTab = "Kwota ta nie może być wyższa niż różnica pomiędzy kwotą z poz. 41 a sumą kwot z poz. 51 i 52."
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 10, New StringFormat())
                DowTab = "Jeżeli różnica kwot pomiędzy poz. 41 i 51, pomniejszona o kwotę z poz. 52 jest mniejsza od 0, wówczas należy wpisać 0."
                ' The longest caption line drops to 6.7 pt so it fits in the 508-wide cell.
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 20, New StringFormat())
                DowTab = "53."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                DowTab = pola(53)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                yPosition += 32
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 20, 508, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "Kwota podatku podlegającego wpłacie do urzędu skarbowego"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 0, New StringFormat())
                ' The caption shows the form's rule for box 54. What prints is pola(54) exactly as
                ' stored.
                DowTab = "Jeżeli różnica kwot pomiędzy poz. 41 i 51 jest większa od 0, wówczas poz. 54=poz. 41 - poz. 51 - poz. 52 - poz. 53"
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 10, New StringFormat())
                DowTab = "w przeciwnym wypadku należy wpisać 0."
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 20, New StringFormat())
                DowTab = "54."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                DowTab = pola(54)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                yPosition += 32
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 20, 508, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "Kwota wydatkowana na zakup kas rejestrujących, przysługująca do zwrotu w danym okresie rozliczeniowym"
                ' Box 55's caption is one long line, so it uses 6.7 pt bold and has no second
                ' line.
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 0, New StringFormat())

                DowTab = "55."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                DowTab = pola(55)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                yPosition += 32
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 20, 508, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "Nadwyżka podatku naliczonego nad należnym"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 0, New StringFormat())
                DowTab = "Jeżeli różnica kwot pomiędzy poz. 51 i 41 jest większa lub równa 0, wówczas poz. 56=poz. 51 - poz. 41 + poz. 55,"
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 10, New StringFormat())
                DowTab = "w przeciwnym wypadku należy wpisać 0."
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 20, New StringFormat())
                DowTab = "56."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                DowTab = pola(56)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                yPosition += 32
                ' This 508 x 96 outline spans three rows of 32 (57, 58 to 60, and 61) and forms
                ' the bracket that groups them. The inner boxes are set 31, 44 and 57 in from xx +
                ' 31.
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 20, 508, 96)
                ' Box 57's own caption cell starts 31 in, at xx + 62. It is 477 wide, so it still
                ' ends at xx + 539.
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 31, yPosition + 20, 508 - 31, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "Kwota do zwrotu na rachunek bankowy wskazany przez podatnika"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 31, yPosition + 20 + 0, New StringFormat())

                DowTab = "57."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                DowTab = pola(57)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                yPosition += 32
                ' Boxes 58 to 60 share one row: a 120-wide label from xx + 75, box 58 from xx +
                ' 195 to xx + 365 (170), box 59 to xx + 539 (174), and box 60 to xx + 728 (189).
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 44, yPosition + 20, 120, 32)
                ' The label cell has no white fill and keeps the grey panel colour. Boxes 58, 59
                ' and 60 are filled white before they are outlined.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 44 + 120, yPosition + 20, 170, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 44 + 120, yPosition + 20, 170, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 44 + 120 + 170, yPosition + 20, 174, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 44 + 120 + 170, yPosition + 20, 174, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "w tym kwota do zwrotu"
                ' The caption sits at +10, placing it in the middle of the 32-high label cell
                ' rather than on its top edge.
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 31 + 15, yPosition + 20 + 10, New StringFormat())

                DowTab = "58. w terminie 25 dni"
                ' Each box number starts just inside its box: xx + 197 for box 58 (edge xx + 195),
                ' xx + 368 for box 59 (edge xx + 365) and xx + 541 for box 60.
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 31 + 166, yPosition + 20 + 0, New StringFormat())
                DowTab = "59. w terminie 60 dni"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 510 - 142, yPosition + 20 + 0, New StringFormat())
                DowTab = "60. w terminie 180 dni"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                ' The right-aligned amounts end 7 units inside each box: xx + 358 for box 58 (edge
                ' xx + 365), xx + 532 for box 59 (edge xx + 539) and xx + 721 for box 60.
                DowTab = pola(58)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 510 - 152, yPosition + 27, s)
                DowTab = pola(59)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 31 + 300 + 201, yPosition + 27, s)
                DowTab = pola(60)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                yPosition += 32
                ' Box 61's caption cell starts 57 in, at xx + 88. It is 451 wide and again ends at
                ' xx + 539.
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 31 + 26, yPosition + 20, 508 - 31 - 26, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188, yPosition + 20, 189, 32)
                DowTab = "Kwota do przeniesienia na następny okres rozliczeniowy"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 31 + 26, yPosition + 20 + 0, New StringFormat())
                DowTab = "Od kwoty z poz. 56 należy odjąć kwotę z poz. 57."
                ' This second caption line sits at +14, lower than the +10 used in the other rows.
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32 + 31 + 26, yPosition + 20 + 14, New StringFormat())
                DowTab = "61."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189, yPosition + 20 + 0, New StringFormat())

                DowTab = pola(61)
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 721, yPosition + 27, s)

                yPosition += 32

                ' 258 + 16 + 5 = 279, the bottom of section E's last row counted from its anchor.
                ' The increment just above is overridden here.
                yPosition = yPosition_poczD + 258 + 16 + 5
                yPosition_poczD = yPosition

                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 1, 728, 3)
                ' Section F's panel is 50 high, from +5 to +55 below the anchor.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition + 5, 728, 50)
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 5, 728, 50)
                DowTab = "F. INFORMACJE DODATKOWE"
                e.Graphics.DrawString(DowTab, f09p, System.Drawing.Brushes.Black, xx + 10, yPosition + 6, New StringFormat())

                ' The +3 places the row below F's rule. The row then runs from anchor +23 to +55,
                ' flush with the panel's bottom.
                yPosition += 3
                ' F row widths: 197 for the label, then 125, 152, 117 and 106 for boxes 62 to 65.
                ' 31 + 197 + 125 + 152 + 117 + 106 = 728, flush with the frame.
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 20, 197, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 197, yPosition + 20, 125, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 197, yPosition + 20, 125, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 197 + 125, yPosition + 20, 152, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 197 + 125, yPosition + 20, 152, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 197 + 125 + 152, yPosition + 20, 117, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 197 + 125 + 152, yPosition + 20, 117, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 197 + 125 + 152 + 117, yPosition + 20, 106, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 197 + 125 + 152 + 117, yPosition + 20, 106, 32)
                DowTab = "Podatnik wykonywał w okresie"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 0, New StringFormat())
                DowTab = "rozliczeniowym czynności, o których"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 10, New StringFormat())
                DowTab = "mowa w"
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 20, New StringFormat())
                DowTab = "(zaznaczyć właściwe kwadraty):"
                e.Graphics.DrawString(DowTab, f05, System.Drawing.Brushes.Black, xx + 32 + 40, yPosition + 20 + 20, New StringFormat())
                DowTab = "62."
                ' Box numbers sit 2 inside each box's left edge, which is at xx + 228, xx + 353,
                ' xx + 505 and xx + 622.
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 230, yPosition + 20 + 0, New StringFormat())
                DowTab = "63."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 230 + 125, yPosition + 20 + 0, New StringFormat())
                DowTab = "64."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 230 + 125 + 152, yPosition + 20 + 0, New StringFormat())
                DowTab = "65."
                e.Graphics.DrawString(DowTab, f05p, System.Drawing.Brushes.Black, xx + 230 + 125 + 152 + 117, yPosition + 20 + 0, New StringFormat())

                DowTab = "art. 119 ustawy"
                ' The article captions sit at +18, under the box numbers and to the right of each
                ' checkbox.
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32 + 237, yPosition + 20 + 18, New StringFormat())
                DowTab = "art. 120 ust. 4 lub 5 ustawy"
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32 + 237 + 120, yPosition + 20 + 18, New StringFormat())
                DowTab = "art. 122 ustawy"
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32 + 237 + 125 + 152, yPosition + 20 + 18, New StringFormat())
                DowTab = "art. 136 ustawy"
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32 + 237 + 120 + 152 + 117, yPosition + 20 + 18, New StringFormat())

                ' The outer squares of boxes 62 to 65 are at xx + 253, xx + 373, xx + 530 and xx +
                ' 642, all at +35. Each thin outline sits 1 up and left of its square.
                e.Graphics.DrawRectangle(pen3cz, xx + 190 + 63, yPosition + 35, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 190 - 1 + 63, yPosition + 35 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 190 - 1 + 63, yPosition + 35 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen3cz, xx + 190 + 63 + 120, yPosition + 35, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 190 - 1 + 63 + 120, yPosition + 35 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 190 - 1 + 63 + 120, yPosition + 35 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen3cz, xx + 190 + 63 + 125 + 152, yPosition + 35, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 190 - 1 + 63 + 125 + 152, yPosition + 35 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 190 - 1 + 63 + 125 + 152, yPosition + 35 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen3cz, xx + 190 + 63 + 120 + 152 + 117, yPosition + 35, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 190 - 1 + 63 + 120 + 152 + 117, yPosition + 35 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 190 - 1 + 63 + 120 + 152 + 117, yPosition + 35 - 1, 12, 12)
                '*****************************************************************************************
                DowTab = pola(62)
                ' Boxes 62 to 65 are marked for any non-empty value, unlike the "1"/"2" boxes
                ' elsewhere, so only a blank or a value cleared as "0" leaves them unmarked. Each
                ' X is drawn right-aligned, so its x is the right edge of the X.
                If Len(DowTab) > 0 Then
                    ' Each X's right edge is 2 right of the thin outline it marks. The outline
                    ' from xx + 252 to xx + 264 gives 266, and the same rule gives 386, 543 and
                    ' 655 for the other three boxes.
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 266, yPosition + 31, s)
                End If

                DowTab = pola(63)
                If Len(DowTab) > 0 Then
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 386, yPosition + 31, s)
                End If

                DowTab = pola(64)
                If Len(DowTab) > 0 Then
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 543, yPosition + 31, s)
                End If

                DowTab = pola(65)
                If Len(DowTab) > 0 Then
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 655, yPosition + 31, s)
                End If

                ' F's panel is 50 high starting at +5, so section G starts 55 below F's anchor.
                yPosition = yPosition_poczD + 50 + 5
                yPosition_poczD = yPosition

                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 1, 728, 3)
                ' G panel: 94 high from +5. The next anchor adds 99 to match.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition + 5, 728, 94)
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 5, 728, 94)
                DowTab = "G. INFORMACJA O ZAŁĄCZNIKACH"
                e.Graphics.DrawString(DowTab, f09p, System.Drawing.Brushes.Black, xx + 10, yPosition + 6, New StringFormat())

                ' The +3 moves G's content below its rule, as in sections E and F.
                yPosition += 3
                DowTab = "Do niniejszej deklaracji dołączono (zaznaczyć właściwy kwadrat):"
                ' The instruction line at +19 sits above the first row of boxes, which runs from
                ' anchor +35 to +67.
                e.Graphics.DrawString(DowTab, f06, System.Drawing.Brushes.Black, xx + 31, yPosition + 19, New StringFormat())
                ' Box 66 is 438 wide, from xx + 31 to xx + 469. Box 67 starts there, is 259 wide
                ' and ends at xx + 728.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31, yPosition + 32, 438, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 32, 438, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188 - 70, yPosition + 32, 259, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188 - 70, yPosition + 32, 259, 32)
                DowTab = "66. Wniosek o zwrot podatku"
                e.Graphics.DrawString(DowTab, f04p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 12, New StringFormat())
                DowTab = "67. Wniosek o przyspieszenie terminu zwrotu podatku"
                e.Graphics.DrawString(DowTab, f04p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189 - 70, yPosition + 20 + 12, New StringFormat())

                ' The outer squares are at xx + 193 and xx + 253 for box 66, and at xx + 533 and
                ' xx + 623 for box 67, all at +47.
                e.Graphics.DrawRectangle(pen3cz, xx + 190 + 63 - 60, yPosition + 47, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 190 - 1 + 63 - 60, yPosition + 47 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 190 - 1 + 63 - 60, yPosition + 47 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen3cz, xx + 190 + 63, yPosition + 47, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 190 - 1 + 63, yPosition + 47 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 190 - 1 + 63, yPosition + 47 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen3cz, xx + 470 + 63, yPosition + 47, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 470 - 1 + 63, yPosition + 47 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 470 - 1 + 63, yPosition + 47 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen3cz, xx + 560 + 63, yPosition + 47, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 560 - 1 + 63, yPosition + 47 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 560 - 1 + 63, yPosition + 47 - 1, 12, 12)
                DowTab = "1. tak"
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32 + 175, yPosition + 20 + 30, New StringFormat())
                DowTab = "2. nie"
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32 + 236, yPosition + 20 + 30, New StringFormat())
                DowTab = "1. tak"
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32 + 516, yPosition + 20 + 30, New StringFormat())
                DowTab = "2. nie"
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32 + 606, yPosition + 20 + 30, New StringFormat())
                '*****************************************************************************************
                DowTab = pola(66)
                ' Box 66: "1" marks "tak" and "2" marks "nie". Any other value leaves both
                ' checkboxes blank. The same rule holds for boxes 67 and 68.
                If DowTab = "1" Then
                    ' The right-aligned X right edges are 206, 266, 546 and 636, each 2 right of
                    ' the thin outline of the checkbox it marks.
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 206, yPosition + 43, s)
                ElseIf DowTab = "2" Then
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 266, yPosition + 43, s)
                End If

                DowTab = pola(67)
                If DowTab = "1" Then
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 546, yPosition + 43, s)
                ElseIf DowTab = "2" Then
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 636, yPosition + 43, s)
                End If

                ' After the +3 and this +32, the second row spans anchor +67 to +99, G's panel
                ' bottom.
                yPosition += 32
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31, yPosition + 32, 438, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 32, 438, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188 - 70, yPosition + 32, 259, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188 - 70, yPosition + 32, 259, 32)
                DowTab = "68. Zawiadomienie o skorygowaniu podstawy opodatkowania oraz kwoty podatku należnego (VAT-ZD)"
                e.Graphics.DrawString(DowTab, f04p, System.Drawing.Brushes.Black, xx + 32, yPosition + 20 + 12, New StringFormat())
                ' Box 69's caption is split by hand: the rest goes on a second line at +42,
                ' indented 13.
                DowTab = "69. Jeżeli w poz. 68 zaznaczono kwadrat nr 1, należy podać"
                e.Graphics.DrawString(DowTab, f04p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189 - 70, yPosition + 20 + 12, New StringFormat())
                DowTab = "liczbę załączników VAT-ZD"
                e.Graphics.DrawString(DowTab, f04p, System.Drawing.Brushes.Black, xx + 32 + 320 + 189 - 70 + 13, yPosition + 20 + 12 + 10, New StringFormat())

                ' Box 68's outer squares are at xx + 163 and xx + 283. The X positions 176 and 296
                ' are again 2 right of the thin outlines.
                e.Graphics.DrawRectangle(pen3cz, xx + 100 + 63, yPosition + 47, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 100 - 1 + 63, yPosition + 47 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 100 - 1 + 63, yPosition + 47 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen3cz, xx + 220 + 63, yPosition + 47, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 220 - 1 + 63, yPosition + 47 - 1, 12, 12)
                e.Graphics.DrawRectangle(pen1cz, xx + 220 - 1 + 63, yPosition + 47 - 1, 12, 12)
                DowTab = "1. tak"
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32 + 145, yPosition + 20 + 30, New StringFormat())
                DowTab = "2. nie"
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32 + 266, yPosition + 20 + 30, New StringFormat())

                ' Box 69 comb: 2 cells of 20 from xx + 650 to xx + 690.
                e.Graphics.DrawLine(penr, xx + 650, yPosition + 61, xx + 650 + 40, yPosition + 61)
                For L = 0 To 2
                    e.Graphics.DrawLine(penr, xx + 650 + (L * 20), yPosition + 61 - 3, xx + 650 + (L * 20), yPosition + 61)
                Next

                '*****************************************************************************************
                DowTab = pola(68)
                If DowTab = "1" Then
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 176, yPosition + 43, s)
                ElseIf DowTab = "2" Then
                    e.Graphics.DrawString("X", f1, System.Drawing.Brushes.Black, xx + 296, yPosition + 43, s)
                End If

                '*****************************************************************************************
                If Len(pola(69)) = 1 Then pola(69) = " " + pola(69)
                ' Box 69 was padded above like the month: a single digit gets a leading space so
                ' it lands in the second cell. Characters start at xx + 652, 2 inside each cell,
                ' and a third character would print past the comb.
                For L = 1 To Len(pola(69))
                    DowTab = Mid(pola(69), L, 1)
                    e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 652 + ((L - 1) * 20), yPosition + 44, New StringFormat())
                Next

                ' 94 + 5 covers G's panel and its rule, and section H starts there.
                yPosition = yPosition_poczD + 94 + 5
                yPosition_poczD = yPosition

                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 1, 728, 3)
                ' Section H's panel is 84 high, from +5 to +89 below the anchor.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition + 5, 728, 84)
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 5, 728, 84)

                DowTab = "H. PODPIS PODATNIKA LUB OSOBY REPREZENTUJĄCEJ PODATNIKA"
                e.Graphics.DrawString(DowTab, f09p, System.Drawing.Brushes.Black, xx + 10, yPosition + 6, New StringFormat())

                yPosition += 3

                ' Box 70 runs from xx + 31 to xx + 249. Box 71 runs from xx + 249 (31 + 320 + 188
                ' - 70 + 30 - 250) to xx + 499. Box 72 runs from xx + 499 to xx + 728, is 64 high,
                ' and covers both H rows. No value is drawn in box 72.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31, yPosition + 22, 218, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 22, 218, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188 - 70 + 30 - 250, yPosition + 22, 250, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188 - 70 + 30 - 250, yPosition + 22, 250, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188 - 70 + 30, yPosition + 22, 229, 64)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188 - 70 + 30, yPosition + 22, 229, 64)
                DowTab = "70. Imię"
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 32, yPosition + 23, New StringFormat())
                DowTab = "71. Nazwisko"
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 32 + 218, yPosition + 23, New StringFormat())
                DowTab = "72. Podpis podatnika lub osoby reprezentującej"
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 32 + 469, yPosition + 23, New StringFormat())
                DowTab = "podatnika"
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 32 + 469 + 17, yPosition + 33, New StringFormat())

                '*****************************************************************************************
                DowTab = pola(70)
                ' The first name is shrunk from 12 pt to 10 pt when it is wider than 215, to fit
                ' box 70, which is 218 wide. It is not wrapped, so a name still too wide at 10 pt
                ' runs past the box.
                Dim pomiar As SizeF = e.Graphics.MeasureString(DowTab, f1)
                If Convert.ToInt32(pomiar.Width) > 215 Then
                    ' The shrunk name is drawn 2 lower at 10 pt, so it sits in the same box.
                    e.Graphics.DrawString(DowTab, f08, System.Drawing.Brushes.Black, xx + 43, yPosition + 33 + 2, New StringFormat())
                Else
                    e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 43, yPosition + 33, New StringFormat())
                End If

                '*****************************************************************************************
                DowTab = pola(71)
                ' The surname uses the same shrink rule with a limit of 243, for box 71.
                pomiar = e.Graphics.MeasureString(DowTab, f1)
                ' Box 71 starts at xx + 249, and the surname is drawn from xx + 261, 12 in from
                ' that edge.
                If Convert.ToInt32(pomiar.Width) > 243 Then
                    e.Graphics.DrawString(DowTab, f08, System.Drawing.Brushes.Black, xx + 261, yPosition + 33 + 2, New StringFormat())
                Else
                    e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 261, yPosition + 33, New StringFormat())
                End If

                yPosition += 32
                ' The second row has only boxes 73 and 74, because box 72 from the first row
                ' already covers the right-hand column.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31, yPosition + 22, 218, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 22, 218, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), xx + 31 + 320 + 188 - 70 + 30 - 250, yPosition + 22, 250, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31 + 320 + 188 - 70 + 30 - 250, yPosition + 22, 250, 32)

                DowTab = "73. Telefon kontaktowy"
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 32, yPosition + 23, New StringFormat())
                DowTab = "74. Data wypełnienia"
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 32 + 218, yPosition + 23, New StringFormat())
                DowTab = "(dzień – miesiąc – rok)"
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 32 + 316, yPosition + 23, New StringFormat())

                ' Date combs in box 74: day in 2 cells from xx + 310 to xx + 350, month in 2 cells
                ' from xx + 358 to xx + 398, and year in 4 cells from xx + 406 to xx + 486. The
                ' short dashes between groups stand for the separators, which are not printed as
                ' characters.
                e.Graphics.DrawLine(penr, xx + 310, yPosition + 51, xx + 310 + 40, yPosition + 51)
                For L = 0 To 2
                    e.Graphics.DrawLine(penr, xx + 310 + (L * 20), yPosition + 51 - 3, xx + 310 + (L * 20), yPosition + 51)
                Next

                ' The separator dashes are 2 long: xx + 353 to xx + 355 between day and month, and
                ' xx + 401 to xx + 403 between month and year.
                e.Graphics.DrawLine(penr, xx + 310 + 40 + 3, yPosition + 51, xx + 310 + 40 + 5, yPosition + 51)

                e.Graphics.DrawLine(penr, xx + 310 + 48, yPosition + 51, xx + 310 + 48 + 40, yPosition + 51)
                For L = 0 To 2
                    e.Graphics.DrawLine(penr, xx + 310 + 48 + (L * 20), yPosition + 51 - 3, xx + 310 + 48 + (L * 20), yPosition + 51)
                Next
                e.Graphics.DrawLine(penr, xx + 310 + 40 + 48 + 3, yPosition + 51, xx + 310 + 40 + 48 + 5, yPosition + 51)

                e.Graphics.DrawLine(penr, xx + 310 + 48 + 48, yPosition + 51, xx + 310 + 48 + 48 + 80, yPosition + 51)
                For L = 0 To 4
                    e.Graphics.DrawLine(penr, xx + 310 + 48 + 48 + (L * 20), yPosition + 51 - 3, xx + 310 + 48 + 48 + (L * 20), yPosition + 51)
                Next

                '*****************************************************************************************

                DowTab = pola(73)
                ' The phone number is drawn at 12 pt with no width check or shrinking.
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 43, yPosition + 33, New StringFormat())

                ' Only a non-empty value is rebuilt. An empty pola(74) stays empty, and the loops
                ' below then draw empty strings.
                If Len(pola(74)) > 0 Then
                    ' The stored date is rebuilt from fixed character positions: year at 1 to 4,
                    ' month at 6 to 7, day at 9 to 10. For example, "aaaa-bb-cc" becomes
                    ' "cc.bb.aaaa". Any other layout, such as text produced from a
                    ' culture-dependent date format, prints its characters in the wrong cells. A
                    ' shorter value gives shorter or empty pieces, and those cells print blank.
                    pola(74) = Mid(pola(74), 9, 2) & "." & Mid(pola(74), 6, 2) & "." & Mid(pola(74), 1, 4)
                End If


                ' Characters 3 and 6 of the rebuilt text are the dots and are skipped. Day, month
                ' and year are placed one per cell, each starting 2 inside its comb.
                For L = 1 To 2
                    DowTab = Mid(pola(74), L, 1)
                    ' Mid returns an empty string when L is past the end of the text, so a short
                    ' value leaves its last cells blank. For "cc.bb.aaaa", L = 1 and 2 draw the
                    ' two c characters at xx + 312 and xx + 332.
                    e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 312 + ((L - 1) * 20), yPosition + 34, New StringFormat())
                Next
                For L = 4 To 5
                    DowTab = Mid(pola(74), L, 1)
                    ' Characters 4 and 5, the month, go to xx + 360 and xx + 380.
                    e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 360 + ((L - 4) * 20), yPosition + 34, New StringFormat())
                Next
                For L = 7 To 10
                    DowTab = Mid(pola(74), L, 1)
                    ' Characters 7 to 10, the year, go to xx + 408, xx + 428, xx + 448 and xx +
                    ' 468.
                    e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 408 + ((L - 7) * 20), yPosition + 34, New StringFormat())
                Next

                yPosition = yPosition_poczD + 84 + 5
                yPosition_poczD = yPosition

                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 1, 728, 3)
                ' Section I's panel is 99 high, from +5 to +104.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), xx, yPosition + 5, 728, 99)
                e.Graphics.DrawRectangle(pen1cz, xx, yPosition + 5, 728, 99)

                DowTab = "I. ADNOTACJE URZĘDU SKARBOWEGO"
                e.Graphics.DrawString(DowTab, f09p, System.Drawing.Brushes.Black, xx + 10, yPosition + 6, New StringFormat())

                yPosition += 3
                ' Section I's boxes are filled with the darker grey 192, the tax-office colour
                ' also used for boxes 2 and 3 on page 1.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), xx + 31, yPosition + 22, 697, 47)
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 22, 697, 47)

                DowTab = "75. Uwagi urzędu skarbowego"
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 32, yPosition + 23, New StringFormat())

                yPosition += 47
                ' Box 76 is 390 wide and starts at xx + 31. Box 77 starts at xx + 390, is 338 wide
                ' and ends at xx + 728.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), xx + 31, yPosition + 22, 390, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 31, yPosition + 22, 390, 32)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), xx + 390, yPosition + 22, 338, 32)
                e.Graphics.DrawRectangle(pen1cz, xx + 390, yPosition + 22, 338, 32)
                DowTab = "76. Identyfikator przyjmującego formularz"
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 32, yPosition + 23, New StringFormat())
                DowTab = "77. Podpis przyjmującego formularz"
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 390, yPosition + 23, New StringFormat())

                ' +30 moves below section I's boxes, and the footnote and instructions are placed
                ' from there.
                yPosition += 30
                DowTab = "1) Zgodnie z art. 81 ustawy z dnia 29 sierpnia 1997 r. – Ordynacja podatkowa (Dz. U. z 2015 r. poz. 613, z póżn. zm.)."
                ' This footnote belongs to the "1)" marker next to box 7 on page 1.
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 10, yPosition + 34, New StringFormat())

                '  Pouczenia 
                DowTab = "Pouczenia"
                ' "Pouczenia" is placed at the fixed x xx + 320, not centred by a StringFormat.
                e.Graphics.DrawString(DowTab, f045p, System.Drawing.Brushes.Black, xx + 320, yPosition + 54, New StringFormat())

                DowTab = "W przypadku niewpłacenia w obowiązującym terminie kwoty z poz. 54 lub wpłacenia jej w niepełnej wysokości, niniejsza deklaracja stanowi podstawę do wystawienia tytułu"
                ' The first instruction runs over two lines at +70 and +80, the second indented
                ' 13. The closing warning stands apart at +98.
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 8, yPosition + 70, New StringFormat())

                DowTab = "wykonawczego zgodnie z przepisami ustawy z dnia 17 czerwca 1966 r. o postępowaniu egzekucyjnym w administracji (Dz. U. z 2016 r. poz. 599, z późn. zm.)."
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 8 + 13, yPosition + 80, New StringFormat())

                DowTab = "Za podanie nieprawdy lub zatajenie prawdy i przez to narażenie podatku na uszczuplenie grozi odpowiedzialność przewidziana w Kodeksie karnym skarbowym."
                e.Graphics.DrawString(DowTab, f045, System.Drawing.Brushes.Black, xx + 8, yPosition + 98, New StringFormat())

                ' Page 2's footer also uses fixed page coordinates (y = 1077), but it sits at the
                ' left edge, unlike page 1's footer on the right.
                e.Graphics.DrawRectangle(pen1cz, xx + 5, 1077, 95, 22)
                e.Graphics.DrawRectangle(pen1cz, xx + 5 + 95, 1077, 50, 22)
                DowTab = "VAT-7"
                e.Graphics.DrawString(DowTab, f1p, System.Drawing.Brushes.Black, xx + 20, 1079, New StringFormat())
                DowTab = "(17)"
                e.Graphics.DrawString(DowTab, f03, System.Drawing.Brushes.Black, xx + 70, 1088, New StringFormat())
                ' The page number "2" and "/2" fill the 50-wide cell, matching the "1" and "/2" of
                ' page 1's footer.
                DowTab = "2"
                e.Graphics.DrawString(DowTab, f1, System.Drawing.Brushes.Black, xx + 115, 1079, New StringFormat())
                DowTab = "/2"
                e.Graphics.DrawString(DowTab, f04, System.Drawing.Brushes.Black, xx + 125, 1086, New StringFormat())
                ' Setting strona back to 1 makes the next job start again with page 1.
                strona = 1


                ' The job always ends after page 2, whatever koniec_wydruku held.
                e.HasMorePages = False

                ' After one full pass through page 2, every later page 1 requests page 2 in the
                ' same job.
                koniec_wydruku = True

                myreader.Close()
                mycon.Close()
                Exit Sub

            End If
        End If

        ' Reached only when co_drukowac is not "vat7" or strona is neither 1 nor 2. Nothing is
        ' drawn and HasMorePages keeps its default False, so the job ends.
        myreader.Close()
        mycon.Close()
    End Sub

#End Region
End Module
