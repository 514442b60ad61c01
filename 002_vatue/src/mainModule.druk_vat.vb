Imports System.IO
Imports System.Data.OleDb
Imports System.Reflection

Partial Module mainModule

    ''' <summary>
    ''' Draws one printed side per call and reports through e.HasMorePages whether another side
    ''' follows. The side is chosen from values that must survive between calls, none of them
    ''' declared here: co_drukowac = "vatue" selects the main VAT-UE form, strona picks its front
    ''' (1) or back (2), and non-empty vat_ue_a, vat_ue_b and vat_ue_c, with their _licznik
    ''' counters, select the VAT-UE/A, /B and /C sides, in that order. Header data comes from
    ''' RAP_UE0.dbf and contractor rows from the file named by sciezka_do_pliku. Both are read again
    ''' on every call through one Jet connection.
    ''' </summary>
    Private Sub druk_vat(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        ' Declared As Object, so each holds Nothing until the RAP_UE0 loop below stores a String
        ' in it. Later uses go through late-bound conversion. Len(Nothing) is 0, so a missing
        ' header value leaves its comb empty instead of failing.
        Dim data_wyp, imie, kwartal, miesiac, nazwa_firmy, nazw, nip_dok, rok, rp, tel, us As Object
        ' Typed String, unlike the header fields above. They are read from RAP_UE0 only to build
        ' nazwa_firmy, the text printed in field 9 of the main form and in field 9 of every
        ' attachment front.
        Dim nodb, nodb1, nodb2 As String

        '***************************************************************************************************************

        Dim str_start_Provider As String = "Provider=Microsoft.Jet.OLEDB.4.0;" + _
                                              "Data Source=" + Application.StartupPath + ";Extended Properties=dBase IV"
        ' Jet 4.0 with Extended Properties=dBase IV treats the startup folder as the database
        ' and each .dbf file in it as a table. The queries below therefore name tables by path
        ' without the .dbf extension. The Jet 4.0 provider is available only to 32-bit
        ' processes.
        Dim xcn_start As New OleDbConnection(str_start_Provider)
        ' Opened before anything is drawn, so a missing provider or an unreadable startup folder
        ' fails here, on the first side, before any graphics are issued. Every OleDbCommand in
        ' this method, header and contractor queries alike, runs on this one connection.
        xcn_start.Open()

        ' The first row of firma is read below. With no row, or a null modb, path_data stays "".
        Dim cmd_start_nr As OleDbCommand = New OleDbCommand("select * from " + "`" + "firma" + "`" + " ;", xcn_start)
        ' dtr_start_nr is reused for every later query. Each ExecuteReader below replaces it, and
        ' the Close near the end of the method acts on whichever reader was assigned last.
        Dim dtr_start_nr As OleDbDataReader = cmd_start_nr.ExecuteReader()

        Dim path_data As String = ""
        ' Only the first row of firma is looked at. GetOrdinal throws if the table has no modb
        ' column. Convert.ToString turns a DBNull value into "", so an empty modb also leaves
        ' path_data as "".
        If dtr_start_nr.Read() Then path_data = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("modb")))
        ' ii receives the row counts below. As a Short it holds at most 32767.
        Dim ii As Short = 0

        ' Each name encodes its size in points: F_45 is 4.5 pt and F_105 is 10.5 pt, and a
        ' trailing B means bold. All are Arial and are built again on every call, once per printed
        ' side.
        Dim F_10, F_105, F_105B, F_10B, F_11, F_115, F_115B, F_11B, F_12, F_12B, F_13, F_13B, F_14, F_14B, F_15, F_15B, F_16, F_16B, F_17, F_18 As Font
        Dim F_4, F_45, F_45B, F_4B, F_5, F_55, F_55B, F_5B, F_6, F_65, F_65B, F_6B, F_7, F_75, F_75B, F_7B, F_8, F_85, F_85B, F_8B, F_9, F_95, F_95B, F_9B As Font
        ' rekord_start is a Single, so every x built from it picks the Single overloads of
        ' DrawString, DrawRectangle, FillRectangle and DrawLine. Fractional positions are
        ' therefore allowed throughout the layout.
        Dim xposition, rekord_start, font4 As Single
        Dim linia_IDG, w_count As Integer
        Dim rozstaw, kol_rozst As String
        ' True marks box 2 (natural person) in field 8 and False marks box 1. It is set once per
        ' call from rp and read by the main form front and by every attachment front.
        Dim osoba_fiz As Boolean
        Dim pom(14) As String
        Dim tresc As String

        Dim cPenCienki, cPenRamki As Pen
        Dim cPen, cPenSredni, cPenGrube, ccPen As Pen

        For k As Integer = 0 To 14
            pom(k) = ""
        Next

        ' Used for amounts. With Far alignment, the x passed to DrawString is where the text
        ' ends, not where it starts.
        Dim format_prawy As StringFormat = New StringFormat
        format_prawy.Alignment = StringAlignment.Far
        Dim format_srodek As StringFormat = New StringFormat
        format_srodek.Alignment = StringAlignment.Center

        If False Then
            If File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") Then
                Dim cmd_start_a As OleDbCommand = New OleDbCommand("select count(*) from " & Application.StartupPath & "\" & sciezka_do_pliku & " ;", xcn_start)
                ii = cmd_start_a.ExecuteScalar()
            End If
            If ii > 0 And P00 = "" Then
                Dim cmd_pola3 As OleDbCommand = New OleDbCommand("select * from " & Application.StartupPath & "\" & sciezka_do_pliku & " ;", xcn_start)
                dtr_start_nr = cmd_pola3.ExecuteReader()
                While dtr_start_nr.Read()

                    rd = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("rd")))
                    nrd = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nrd")))
                    data = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("data")))
                    odb = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("odb")))
                    P00 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P00")))
                    P01_1 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P01_1"))))
                    P01_2 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P01_2"))))
                    P01_3 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P01_3"))))
                    P01_4 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P01_4"))))
                    P01_5 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P01_5"))))
                    P02_1 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P02_1"))))
                    P02_2 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P02_2"))))
                    P02_3 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P02_3"))))
                    P02_4 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P02_4"))))
                    P02_5 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P02_5"))))
                    P03_1 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P03_1"))))
                    P03_2 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P03_2"))))
                    P04 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P04"))))
                    P05 = Trim(Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P05"))))
                    P06_01 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P06_01")))
                    P06_02 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P06_02")))
                    P06_03 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P06_03")))
                    P06_04 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P06_04")))
                    P06_05 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P06_05")))
                    P06_06 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P06_06")))
                    P06_07 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P06_07")))
                    P06_08 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P06_08")))
                    P06_09 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P06_09")))
                    P06_10 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P06_10")))
                    P06_11 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P06_11")))
                    P06_12 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P06_12")))
                    P111 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11")))
                    pom(1) = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11_01")))
                    pom(2) = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11_02")))
                    pom(3) = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11_03")))
                    pom(4) = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11_04")))
                    pom(5) = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11_05")))
                    pom(6) = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11_06")))
                    pom(7) = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11_07")))
                    pom(8) = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11_08")))
                    pom(9) = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11_09")))
                    pom(10) = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11_10")))
                    pom(11) = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11_11")))
                    pom(12) = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P11_12")))
                    P13 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P13")))
                    P15 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P15")))
                    P16_1 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P16_1")))
                    P16_2 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P16_2")))
                    P18_1 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P18_1")))
                    P18_2 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P18_2")))
                    P21 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P21")))
                    P22 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("P22")))
                    ilosc_poj = ""
                    Try
                        ilosc_poj = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("ilosc_poj")))
                    Catch ex As Exception

                    End Try

                End While
            End If
        End If


        ' RAP_UE0.dbf in the startup folder holds the declaration header: NIP, period, tax office,
        ' name parts and signer. Without the file every header local stays Nothing for this call.
        If File.Exists(Application.StartupPath & "\RAP_UE0.dbf") Then
            If File.Exists(Application.StartupPath & "\RAP_UE0.dbf") Then
                ' ExecuteScalar returns the count as an Object, which is converted implicitly into
                ' the Short ii. The backticks let the full path, with its backslashes, pass to Jet
                ' as a single table name.
                Dim cmd_vat_ue As OleDbCommand = New OleDbCommand("select count(*) from `" & Application.StartupPath & "\RAP_UE0` ;", xcn_start)
                ii = cmd_vat_ue.ExecuteScalar()
            End If

            ' The header fields are locals, so they are filled only here. RAP_UE0 must exist
            ' with at least one row and P00 must be empty. Otherwise rp is still Nothing when
            ' its ToString is called below.
            If ii > 0 And P00 = "" Then
                ' The same table is opened again, now row by row, after the count has shown it is
                ' not empty.
                Dim cmd_vat_ue As OleDbCommand = New OleDbCommand("select * from `" & Application.StartupPath & "\RAP_UE0` ;", xcn_start)
                dtr_start_nr = cmd_vat_ue.ExecuteReader()

                ' Every row is read, so when RAP_UE0 has several rows, the values of the last
                ' one are printed.
                While dtr_start_nr.Read()
                    ' nip is kept as stored here. It goes through tylko_cyfry only at the point
                    ' where each front side draws the NIP comb.
                    nip_dok = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nip")))
                    ' rp is used only for the field 8 choice made after this loop.
                    rp = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("rp")))
                    ' kwartal, miesiac and rok are later drawn character by character into the
                    ' combs of fields 4 to 6, so whatever text these columns hold is what appears
                    ' on the page.
                    kwartal = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("kwartal")))
                    miesiac = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("miesiac")))
                    rok = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("rok")))
                    ' us is drawn as it stands in field 7 of the main form. No code lookup is
                    ' applied to it in this method.
                    us = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("us")))

                    nodb = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nodb")))
                    nodb1 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nodb1")))
                    nodb2 = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nodb2")))

                    ' imie, nazw and tel appear only in section G on the back of the main form, in
                    ' fields 13, 14 and 15.
                    imie = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("imie")))
                    nazw = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nazw")))
                    tel = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("tel")))
                    ' Eight characters in the form ddMMyyyy. Field 16 later splits it as
                    ' characters 1 to 2 for the day, 3 to 4 for the month and 5 to 8 for the
                    ' year.
                    data_wyp = Format(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("data")), "ddMMyyyy")


                    ' Joins the three name parts with single spaces and skips the empty ones:
                    ' "A", "" and "C" give "A C".
                    nazwa_firmy = Trim(nodb + IIf(Len(nodb1) > 0, " " & nodb1, "") + _
                                            IIf(Len(nodb2) > 0, " " & nodb2, ""))

                End While

            End If
        End If

        ' The default is a natural person. Only a True result from nalezy below switches the mark
        ' to box 1.
        osoba_fiz = True
        ' Box 1 (not a natural person) is marked only when nalezy returns True for the
        ' upper-cased rp. Any other result marks box 2.
        If nalezy("PODATNIK", rp.ToString.ToUpper) Then
            osoba_fiz = False
        End If

        xposition = 0
        linia_IDG = FirstPoint
        w_count = 0
        ' Left margin of the whole form. Every x below is an offset from it. Frames are 728
        ' wide, so the right edge lands at 760.
        rekord_start = 32
        font4 = 25

        '------------------------------------------------------------------------------- nowe czcionki ---------------

        F_4 = New Font("Arial", 4)
        F_45 = New Font("Arial", 4.5)
        F_5 = New Font("Arial", 5)
        F_55 = New Font("Arial", 5.5)
        F_6 = New Font("Arial", 6)
        F_65 = New Font("Arial", 6.5)
        F_7 = New Font("Arial", 7)
        F_75 = New Font("Arial", 7.5)
        F_8 = New Font("Arial", 8)
        F_85 = New Font("Arial", 8.5)
        F_9 = New Font("Arial", 9)
        F_95 = New Font("Arial", 9.5)
        F_10 = New Font("Arial", 10)
        F_105 = New Font("Arial", 10.5)
        F_11 = New Font("Arial", 11)
        F_115 = New Font("Arial", 11.5)
        F_12 = New Font("Arial", 12)
        F_13 = New Font("Arial", 13)
        F_14 = New Font("Arial", 14)
        F_15 = New Font("Arial", 15)
        F_16 = New Font("Arial", 16)
        F_17 = New Font("Arial", 17)
        F_18 = New Font("Arial", 18)

        '---------------------------------------------------------------------- czcionki Bold ------------------
        F_4B = New Font("Arial", 4, FontStyle.Bold)
        F_45B = New Font("Arial", 4.5, FontStyle.Bold)
        F_5B = New Font("Arial", 5, FontStyle.Bold)
        F_55B = New Font("Arial", 5.5, FontStyle.Bold)
        F_6B = New Font("Arial", 6, FontStyle.Bold)
        F_65B = New Font("Arial", 6.5, FontStyle.Bold)
        F_7B = New Font("Arial", 7, FontStyle.Bold)
        F_75B = New Font("Arial", 7.5, FontStyle.Bold)
        F_8B = New Font("Arial", 8, FontStyle.Bold)
        F_85B = New Font("Arial", 8.5, FontStyle.Bold)
        F_9B = New Font("Arial", 9, FontStyle.Bold)
        F_95B = New Font("Arial", 9.5, FontStyle.Bold)
        F_10B = New Font("Arial", 10, FontStyle.Bold)
        F_105B = New Font("Arial", 10.5, FontStyle.Bold)
        F_11B = New Font("Arial", 11, FontStyle.Bold)
        F_115B = New Font("Arial", 11.5, FontStyle.Bold)
        F_12B = New Font("Arial", 12, FontStyle.Bold)
        F_13B = New Font("Arial", 13, FontStyle.Bold)
        F_14B = New Font("Arial", 14, FontStyle.Bold)
        F_15B = New Font("Arial", 15, FontStyle.Bold)
        F_16B = New Font("Arial", 16, FontStyle.Bold)

        '------------------------------------------------------------------- Pola --------------------------------------------------------------------------

        rozstaw = 16
        kol_rozst = 16

        ' The 0.5 pen draws the comb ticks under digit cells and the 1.0 pen draws frames.
        ' cPenSredni draws the checkbox shadows.
        cPenCienki = New Pen(Color.Black, 0.5)
        cPenRamki = New Pen(Color.Black, 1.0)

        cPen = New Pen(Color.Black, 1.5)
        cPenSredni = New Pen(Color.Black, 2)
        cPenGrube = New Pen(Color.Black, 2.5)
        ccPen = New Pen(Color.White, 1) 'białe ramki na tekst x 

        If False Then
            Dim licz_uslugi As Short = 0
            Dim sumy_s As Double = 0
            For i1 As Integer = 1 To 12
                If IsNumeric(pom(i1)) Then
                    If Convert.ToDouble(pom(i1)) = 0 Then
                        pom(i1) = ""
                    Else
                        pom(i1) = Format(Convert.ToDouble(pom(i1)), "N2")
                        sumy_s = Format(Convert.ToDouble(pom(i1)) + sumy_s, "N2")
                        licz_uslugi += 1
                    End If
                End If
            Next
            If licz_uslugi > 1 Then
                For i2 As Integer = 14 To 1 Step -1
                    If pom(i2) <> "" Then
                        pom(i2 + 1) = "-----"
                        pom(i2 + 2) = Format(sumy_s, "N2")
                        Exit For
                    End If
                Next
            End If
        End If

        nazwa_firmy_xxx = (P01_1 & P01_2 & P01_3 & P01_4 & P01_5).ToUpper

        '------------------------------------------------------------
        If co_drukowac = "vatue" Then  '------ VAT-UE - cały formularz '************************************************
            ' vatue.--- is looked up relative to the current directory, not
            ' Application.StartupPath. Its presence switches to single-sided handling. Before
            ' a back side (strona even) the user is asked to turn the sheet over, and the
            ' dialog blocks before anything is drawn on this page.
            If File.Exists("vatue.---") Then
                ' strona Mod 2 is 0 only on a back side (2). A front side (1) gives 1, so the
                ' prompt never comes before a front.
                If strona Mod 2 = 0 Then
                    MessageBox.Show("Odwróć stronę w drukarce", "Drukarka bez duplexu", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If


            ' yPosition is not declared in this method. Every side resets it to 20 before drawing,
            ' so the layout never depends on where the previous call left it.
            yPosition = 20

            tresc = "POLTAX"

            ' The instruction header and the rule under it are drawn on every side, front and
            ' back, before the strona check.
            e.Graphics.DrawString(tresc, F_11, Brushes.Black, rekord_start, yPosition, New StringFormat)
            tresc = "POLA JASNE WYPEŁNIA PODATNIK, POLA CIEMNE WYPEŁNIA URZĄD SKARBOWY. WYPEŁNIAĆ NA MASZYNIE, KOMPUTEROWO LUB RĘCZNIE, DUŻYMI,"
            e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 70, yPosition, New StringFormat)
            yPosition = yPosition + 8
            tresc = "DRUKOWANYMI LITERAMI, CZARNYM LUB NIEBIESKIM KOLOREM. PRZED WYPEŁNIENIEM ZAPOZNAĆ SIĘ Z OBJAŚNIENIAMI."
            e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 70, yPosition + 1, New StringFormat)
            ' After +8 and +13 the top rule falls at y 41, and the body of every form starts 5
            ' below it.
            yPosition = yPosition + 13

            '-------------------------------------------------------------
            e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 728, 1) 'linia wg wzoru
            ' yPosition is 46 here on every page (20 + 8 + 13 + 5). Both the front and the
            ' back layouts start from it.
            yPosition = yPosition + 5
            ' strona 1 draws the front of the main form and returns. The back is drawn in the
            ' Else branch only when strona is 2.
            If strona = 1 Then

                ' The strip is 318 + 178 + 70 = 566 wide out of 728. Fields 2 and 3 get the darker
                ' 192 grey which, by the printed instruction, marks fields left to the tax office.
                ' Only field 1 receives data.
                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 318, 30)
                ' Each box is filled before its frame is drawn. In the opposite order the fill
                ' would paint over the inner half of the 1-wide frame line.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), rekord_start + 318, yPosition, 178, 30)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 318, yPosition, 178, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), rekord_start + 318 + 178, yPosition, 70, 30)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 318 + 178, yPosition, 70, 30)

                tresc = "1. Identyfikator podatkowy NIP podatnika"
                e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 4, yPosition, New StringFormat)
                tresc = "2. Nr dokumentu"
                e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 321, yPosition, New StringFormat)
                tresc = "3. Status"
                e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 321 + 178, yPosition, New StringFormat)

                tresc = "PL"
                ' "PL" is printed left of the comb, so only the ten digit cells that follow take
                ' data.
                e.Graphics.DrawString(tresc, F_11B, Brushes.Black, rekord_start + 38, yPosition + 11, New StringFormat)
                ' NIP comb: a 200-wide baseline with 11 ticks 20 apart gives 10 digit cells
                ' starting at x 67.
                e.Graphics.DrawLine(cPenCienki, rekord_start + 67, yPosition + 27, rekord_start + 267, yPosition + 27)
                ' Eleven ticks from 0 to 200 in steps of 20 bound ten cells, 67 to 267.
                For i6 As Integer = 0 To 10
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 67 + (i6 * 20), yPosition + 27 - 3, rekord_start + 67 + (i6 * 20), yPosition + 27)

                Next

                ' nip_dok is passed through tylko_cyfry before drawing. When it is empty,
                ' nothing is printed in the comb.
                If Len(nip_dok) > 0 Then
                    nip_dok = tylko_cyfry(nip_dok)
                End If

                ' One character per cell, 3 inside each cell at 70 + 20 × (i - 1). Characters
                ' after the tenth run past the comb.
                For i7 As Integer = 1 To Len(nip_dok)

                    tresc = Mid(nip_dok, i7, 1)
                    ' The 12 pt digits start at +10, so they stand above the comb baseline at +27
                    ' and below the field label at the top.
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 70 + ((i7 - 1) * 20), yPosition + 10, New StringFormat)
                Next

                yPosition = yPosition + 30
                ' Blue title band, 100 high, from y 76 to 176. The EU image is placed inside
                ' it with absolute coordinates.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(128, 128, 255)), rekord_start, yPosition, 728, 100)
                tresc = "VAT-UE"
                ' The form symbol sits 10 in from the band's top-left corner. Attachment fronts
                ' put their own symbol in the same place.
                e.Graphics.DrawString(tresc, F_14B, Brushes.Black, rekord_start + 10, yPosition + 10, New StringFormat)

                'unia
                Dim asm As Assembly = Assembly.GetExecutingAssembly()
                ' The GIF must be embedded under exactly this manifest resource name. If the
                ' stream is not found, the Bitmap constructor throws.
                Dim myBmp As New Bitmap(asm.GetManifestResourceStream("vatue.eu_stars.gif"))
                ' These are absolute coordinates, unlike everything else on the page. They fit
                ' only while the blue band starts at y 76 (20 + 8 + 13 + 5 + 30) and
                ' rekord_start is 32 (106 = 32 + 74). The 74-high image then ends at 176, the
                ' bottom of the band. Moving the margin or anything above the band needs this
                ' rectangle moved too.
                e.Graphics.DrawImage(myBmp, New Rectangle(106, 102, 74, 74))

                tresc = "INFORMACJA PODSUMOWUJĄCA O DOKONANYCH"
                ' The two title lines start at 190 and 199, right of the EU image, which covers x
                ' 74 to 148 relative to the margin (106 to 180 absolute).
                e.Graphics.DrawString(tresc, F_11B, Brushes.Black, rekord_start + 190, yPosition + 10, New StringFormat)

                tresc = "WEWNĄTRZWSPÓLNOTOWYCH TRANSAKCJACH"
                e.Graphics.DrawString(tresc, F_11B, Brushes.Black, rekord_start + 199, yPosition + 26, New StringFormat)

                ' Fields 4 to 6 sit in the lower part of the band, from +67 to +97, leaving 3 of
                ' blue below. The widths 98, 77 and 116 put them at 213 to 311, 366 to 443 and 443
                ' to 559, with "LUB" in the gap between fields 4 and 5.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 213, yPosition + 67, 98, 30)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 213, yPosition + 67, 98, 30)
                tresc = "LUB"
                e.Graphics.DrawString(tresc, F_10B, Brushes.Black, rekord_start + 322, yPosition + 82, New StringFormat)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 366, yPosition + 67, 77, 30)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 366, yPosition + 67, 77, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 443, yPosition + 67, 116, 30)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 443, yPosition + 67, 116, 30)
                tresc = "4. Miesiąc"
                ' Each label is drawn 3 right of its box's left edge, at the box's top.
                e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 216, yPosition + 67, New StringFormat)
                tresc = "5. Kwartał"
                e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 369, yPosition + 67, New StringFormat)
                tresc = "6. Rok"
                e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 446, yPosition + 67, New StringFormat)

                ' Month comb: two 20-wide cells from 240 to 280. The quarter comb has one cell
                ' at 394 and the year comb four cells at 460.
                e.Graphics.DrawLine(cPenCienki, rekord_start + 240, yPosition + 94, rekord_start + 240 + 40, yPosition + 94)
                For i6 As Integer = 0 To 2
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 240 + (i6 * 20), yPosition + 94 - 3, rekord_start + 240 + (i6 * 20), yPosition + 94)

                Next

                ' The quarter comb is a single 20-wide cell from 394 to 414, bounded by two ticks.
                e.Graphics.DrawLine(cPenCienki, rekord_start + 394, yPosition + 94, rekord_start + 394 + 20, yPosition + 94)
                For i6 As Integer = 0 To 1
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 394 + (i6 * 20), yPosition + 94 - 3, rekord_start + 394 + (i6 * 20), yPosition + 94)

                Next

                ' The year comb is 80 wide with five ticks, giving four cells from 460 to 540.
                e.Graphics.DrawLine(cPenCienki, rekord_start + 460, yPosition + 94, rekord_start + 460 + 80, yPosition + 94)
                For i6 As Integer = 0 To 4
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 460 + (i6 * 20), yPosition + 94 - 3, rekord_start + 460 + (i6 * 20), yPosition + 94)

                Next

                ' A month other than empty or "0" wins over the quarter. It is drawn and
                ' kwartal is cleared, so only one of fields 4 and 5 is filled.
                If Len(miesiac) > 0 Then
                    ' A month of "0" is treated like an empty month. Nothing is drawn in field 4
                    ' and kwartal is kept for field 5.
                    If miesiac <> "0" Then
                        tresc = (miesiac)
                        ' A one-character month goes in the right-hand cell (263), so month 5
                        ' leaves the left cell empty rather than printing a leading zero. Two
                        ' characters split across 243 and 263.
                        If Len(tresc) = 1 Then
                            e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 263, yPosition + 77, New StringFormat)

                        Else
                            tresc = Mid((miesiac), 1, 1)
                            e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 243, yPosition + 77, New StringFormat)
                            tresc = Mid((miesiac), 2, 1)
                            e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 263, yPosition + 77, New StringFormat)
                        End If
                        kwartal = ""
                    End If

                End If

                ' Empty when a month was printed above, so field 5 stays blank.
                tresc = kwartal
                ' Drawn at 397, 3 inside the single quarter cell. A quarter of more than one
                ' character runs past the cell to the right.
                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 397, yPosition + 77, New StringFormat)


                ' Year digits go one per cell from 463. A four-digit year fills the four cells
                ' exactly.
                For i7 As Integer = 1 To Len(rok)

                    tresc = Mid((rok), i7, 1)
                    ' For a four-character year the digits go at 463, 483, 503 and 523. A fifth
                    ' character would land at 543, past the comb end at 540.
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 463 + ((i7 - 1) * 20), yPosition + 77, New StringFormat)
                Next

                ' yPosition becomes 176, the bottom of the title band.
                yPosition = yPosition + 100

                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition, 728, 65)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 728, 65)

                tresc = "Podstawa prawna:"
                e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 5, yPosition + 6, New StringFormat)
                tresc = "Art.100 ustawy z dnia 11 marca 2004 r. o podatku od towarów i usług (Dz. U. z 2011 r. Nr 177, poz.1054, z późn. zm.), zwanej dalej „ustawą" + Chr(148) + "."
                e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 108, yPosition + 6, New StringFormat)
                tresc = "Składający:"
                e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 5, yPosition + 24, New StringFormat)
                tresc = "Podatnicy podatku od towarów i usług oraz osoby prawne niebędące podatnikami w rozumieniu art.15 ustawy -"
                e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 108, yPosition + 24, New StringFormat)
                tresc = "zarejestrowani jako podatnicy VAT UE, dokonujący wewnątrzwspólnotowej dostawy towarów, wewnątrzwspólnotowego"
                e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 108, yPosition + 37, New StringFormat)
                tresc = "nabycia towarów lub wewnątrzwspólnotowego świadczenia usług."
                e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 108, yPosition + 50, New StringFormat)


                ' y 241, the bottom of the legal-basis box.
                yPosition = yPosition + 65


                ' Every section below opens the same way: this 3-high double rule 1 below the
                ' current y, then its own box 5 below. Each advance therefore adds 5 to the box
                ' height: 57 = 52 + 5, 127 = 122 + 5, and so on.
                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)


                ' Part A runs from 246 to 298. Field 7's white area fills it from +28 to +57
                ' across 697 from x 31, so the grey shows only in the 31-wide left gutter and the
                ' title strip.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 52)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 52)

                tresc = "A. MIEJSCE SKŁADANIA INFORMACJI"
                e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 28, 697, 29)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28, 697, 29)
                tresc = "7. Urząd skarbowy, do którego adresowana jest informacja"
                e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 28, New StringFormat)
                tresc = us
                ' Measured at 12 pt to decide whether the office name fits in field 7.
                Dim pomiar = e.Graphics.MeasureString(tresc, F_12)

                ' The name drops from 12 pt to 10 pt, and 2 lower, when it measures over 692
                ' wide. The field is 697 wide starting at x 31.
                If System.Convert.ToInt32(pomiar.Width) > 692 Then
                    ' Both sizes start at x 43, 12 inside the field's left edge at 31. The 10 pt
                    ' name is not measured a second time.
                    e.Graphics.DrawString(tresc, F_10, Brushes.Black, rekord_start + 43, yPosition + 38 + 2, New StringFormat)
                Else
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 43, yPosition + 38, New StringFormat)

                End If

                ' y 298, the bottom of part A.
                yPosition = yPosition + 57

                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)


                ' 5 + 122 = 127. The title and the * notes take up to +37, field 8 runs 30 below
                ' that and field 9 runs 60.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 122)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 122)

                tresc = "B. DANE IDENTYFIKACYJNE PODATNIKA"
                e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)
                tresc = "* - dotyczy podmiotów niebędących osobami fizycznymi"
                ' The * and ** notes tell which half of field 9's label applies. Box 1 (not a
                ' natural person) takes the full name and REGON; box 2 takes surname, first name
                ' and birth date.
                e.Graphics.DrawString(tresc, F_8, Brushes.Black, rekord_start + 32, yPosition + 23, New StringFormat)
                tresc = "**- dotyczy podmiotów będących osobami fizycznymi"
                e.Graphics.DrawString(tresc, F_8, Brushes.Black, rekord_start + 360, yPosition + 23, New StringFormat)

                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 37, 697, 30)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 37, 697, 30)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 37 + 30, 697, 60)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 37 + 30, 697, 60)

                tresc = "8. Rodzaj podatnika"
                e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 37, New StringFormat)
                tresc = "(zaznaczyć właściwy kwadrat):"
                e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 125, yPosition + 37, New StringFormat)

                ' Checkbox with a drop shadow. The 2-wide frame at 190 is mostly covered by
                ' the white 12 × 12 square drawn 1 up and left. That leaves the frame's right
                ' and bottom edges showing beside the thin outline.
                e.Graphics.DrawRectangle(cPenSredni, rekord_start + 190, yPosition + 51, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 190 - 1, yPosition + 51 - 1, 12, 12)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 190 - 1, yPosition + 51 - 1, 12, 12)

                e.Graphics.DrawRectangle(cPenSredni, rekord_start + 540, yPosition + 51, 12, 12)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 540 - 1, yPosition + 51 - 1, 12, 12)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 540 - 1, yPosition + 51 - 1, 12, 12)


                tresc = "1. podatnik niebędący osobą fizyczną"
                e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 205, yPosition + 54, New StringFormat)
                tresc = "2. osoba fizyczna"
                e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 555, yPosition + 54, New StringFormat)

                tresc = "X"
                ' The X is drawn 3 left and 4 up from each box's corner, at 536 for box 2 and
                ' 186 for box 1.
                If osoba_fiz Then
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 536, yPosition + 47, New StringFormat)
                Else
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 186, yPosition + 47, New StringFormat)
                End If


                tresc = "9. Nazwa pełna, REGON * / Nazwisko, pierwsze imię, data urodzenia **"
                ' The field 9 label sits at +67, the top edge of the 60-high field, and the name
                ' is placed 11 below it.
                e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 37 + 30, New StringFormat)

                tresc = (nazwa_firmy)
                ' The name is drawn into a 680 × 46 rectangle, so DrawString wraps long names
                ' instead of running past field 9.
                Dim rectF1 As New RectangleF(rekord_start + 42, yPosition + 78, 680, 46)
                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rectF1)
                e.Graphics.DrawRectangle(Pens.White, Rectangle.Round(rectF1))


                ' y 425, the bottom of part B and the top of part C.
                yPosition = yPosition + 127

                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)

                ' 402 plus the 5-unit gap gives 407, which is 71 for the title and headings
                ' plus 12 rows × 28. The 407 advance after part C must stay equal to this.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 402)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 402)

                tresc = "C. INFORMACJA O WEWNĄTRZWSPÓLNOTOWYCH DOSTAWACH TOWARÓW"
                e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)
                tresc = "1)"
                ' "1)" points to the footnote printed under section H on the back, which sends
                ' overflowing rows to attachments A, B or C. Parts D and E carry the same marker.
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 643, yPosition + 7, New StringFormat)

                ' Columns a to d: 66 + 289 + 232 + 110 = 697. They fill the field from x 31 to
                ' the 728 frame edge.
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28, 66, 35)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 28, 289, 35)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 28, 232, 35)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + 28, 110, 35)

                ' The 8-high strip under the headings carries the column letters a to d.
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28 + 35, 66, 8)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 28 + 35, 289, 8)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 28 + 35, 232, 8)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + 28 + 35, 110, 8)

                tresc = "Kod"
                ' Headings for columns a and d take two lines, at +31 and +44. The b and c
                ' headings take one line at +37, between them.
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 50, yPosition + 31, New StringFormat)
                tresc = "kraju"
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 47, yPosition + 44, New StringFormat)
                tresc = "Numer Identyfikacyjny VAT kontrahenta"
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 133, yPosition + 37, New StringFormat)
                tresc = "Kwota transakcji w zł"
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 440, yPosition + 37, New StringFormat)
                tresc = "Transakcje"
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 641, yPosition + 31, New StringFormat)
                tresc = "trójstronne"
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 641, yPosition + 44, New StringFormat)

                ' The column letters are drawn at 60, 230, 500 and 670, one over each column, in
                ' the 8-high strip under the headings.
                e.Graphics.DrawString("a", F_7B, Brushes.Black, rekord_start + 60, yPosition + 61, New StringFormat)
                e.Graphics.DrawString("b", F_7B, Brushes.Black, rekord_start + 230, yPosition + 61, New StringFormat)
                e.Graphics.DrawString("c", F_7B, Brushes.Black, rekord_start + 500, yPosition + 61, New StringFormat)
                e.Graphics.DrawString("d", F_7B, Brushes.Black, rekord_start + 670, yPosition + 61, New StringFormat)

                ' The empty 12-row grid is drawn first, whatever the data. The E rows are then
                ' printed over it, so a short list leaves blank rows, and no rows at all leaves
                ' the whole grid blank.
                For i3 As Integer = 0 To 11

                    ' Row numbers 1 to 9 start at 13 and two-digit numbers at 7, so both
                    ' widths end near the same x.
                    If i3 < 9 Then
                        ' Labels go at +79 plus 28 per row, 8 below each cell top and one below
                        ' the data text at +78.
                        e.Graphics.DrawString((i3 + 1).ToString, F_9, Brushes.Black, rekord_start + 13, yPosition + 79 + (i3 * 28), New StringFormat)
                    Else
                        e.Graphics.DrawString((i3 + 1).ToString, F_9, Brushes.Black, rekord_start + 7, yPosition + 79 + (i3 * 28), New StringFormat)

                    End If

                    ' Row cells are 28 high and start at yPosition + 71: 28 for the title
                    ' line, 35 for the headings and 8 for the letters.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 71 + (i3 * 28), 66, 28)
                    ' Every cell is filled white and then framed, in the same fill-then-frame
                    ' order as the header boxes. The fill also covers the section's grey behind
                    ' the grid.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66, yPosition + 71 + (i3 * 28), 289, 28)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289, yPosition + 71 + (i3 * 28), 232, 28)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289 + 232, yPosition + 71 + (i3 * 28), 110, 28)

                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 71 + (i3 * 28), 66, 28)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 71 + (i3 * 28), 289, 28)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 71 + (i3 * 28), 232, 28)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + 71 + (i3 * 28), 110, 28)
                    ' Two-cell comb for the country code, from 43 to 83.
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 43, yPosition + 96 + (i3 * 28), rekord_start + 43 + 40, yPosition + 96 + (i3 * 28))

                    ' Three ticks at 43, 63 and 83 bound the two country-code cells.
                    For i4 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 43 + (i4 * 20), yPosition + 96 - 3 + (i3 * 28), rekord_start + 43 + (i4 * 20), yPosition + 96 + (i3 * 28))

                    Next

                    ' Checkbox for column d, with the same shadow construction as field 8.
                    e.Graphics.DrawRectangle(cPenSredni, rekord_start + 670, yPosition + 81 + (i3 * 28), 12, 12)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 670 - 1, yPosition + 81 - 1 + (i3 * 28), 12, 12)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 670 - 1, yPosition + 81 - 1 + (i3 * 28), 12, 12)

                Next

                ' Contractor rows come from one dBase file whose name, without extension, is held
                ' in sciezka_do_pliku. Its e_i column assigns each row to E (part C and VAT-UE/A),
                ' I (part D and VAT-UE/B) or W (part E and VAT-UE/C).
                If File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") Then
                    ' The count of E rows decides two things: whether part C receives data, and
                    ' how many VAT-UE/A attachments follow.
                    Dim cmd_vat_ue As OleDbCommand = New OleDbCommand("select count(*) from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='E'  ;", xcn_start)
                    ii = cmd_vat_ue.ExecuteScalar()
                    ' With no E rows, part C stays as the blank grid drawn above and vat_ue_a is
                    ' not assigned here.
                    If ii > 0 Then
                        If ii > 12 Then
                            ' Number of VAT-UE/A attachments needed for the E rows. Part C
                            ' holds 12 rows and each attachment holds 59 (23 on its front, 36
                            ' on its back). So 80 rows give Ceiling((80 - 12) / 59) =
                            ' Ceiling(1.15) = 2. VB's / divides in floating point, so the
                            ' fraction reaches Ceiling. Integer division with \ would give 1
                            ' and leave the last 9 rows unprinted. Assigned only when the E
                            ' rows overflow part C.
                            vat_ue_a = Convert.ToString(Math.Ceiling((ii - 12) / 59))
                        End If

                        ' Every page queries these rows again and positions them by counting
                        ' j1. The select has to return the rows in the same order every time,
                        ' or rows would shift between part C, part D, part E and the
                        ' attachments.
                        Dim cmd_vat_ue1 As OleDbCommand = New OleDbCommand("select * from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='E'  ;", xcn_start)
                        ' Rows are printed in the order this reader returns them. The first 12
                        ' land in part C.
                        dtr_start_nr = cmd_vat_ue1.ExecuteReader()


                        ' j1 counts E records read so far, from 0 for the first one. Here it is
                        ' both the record index and the grid row.
                        Dim j1 As Short = 0
                        While dtr_start_nr.Read()
                            Dim nip_kraj, regon, kwota, x As String


                            ' Every column goes through Convert.ToString, so a DBNull field prints
                            ' as an empty cell rather than failing. A missing column makes
                            ' GetOrdinal throw.
                            nip_kraj = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nip_kraj")))
                            regon = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("regon")))
                            kwota = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("kwota")))
                            x = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("x")))


                            ' The country code is printed one character per cell at 44 + 20 ×
                            ' (i - 1). A two-letter code fills the comb, and each extra
                            ' character lands 20 further right.
                            For i1 As Integer = 1 To Len(nip_kraj)
                                tresc = Mid(nip_kraj, i1, 1)
                                ' Row 0 text lands at 425 + 78 = 503, 7 below its cell top at 496,
                                ' and each later record prints 28 lower.
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 44 + ((i1 - 1) * 20), yPosition + 78 + (j1 * 28), New StringFormat)
                            Next

                            ' The regon field goes into column b, whose heading is the
                            ' contractor's VAT number.
                            tresc = (regon)
                            ' regon starts at 100, 3 inside column b, which runs from 97 to 386. A
                            ' long value is drawn in full and can run into column c.
                            e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 100, yPosition + 78 + (j1 * 28), New StringFormat)

                            tresc = (kwota)
                            ' format_prawy ends the amount at x 642, 8 inside the right edge
                            ' of column c, which spans 418 to 650. The amount is printed
                            ' exactly as stored.
                            e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 610, yPosition + 78 + (j1 * 28), format_prawy)
                            tresc = (x)
                            ' x is drawn as stored, over the checkbox in column d.
                            e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 666, yPosition + 77 + (j1 * 28), New StringFormat)

                            j1 += 1
                            ' Part C has 12 rows (j1 0 to 11). The remaining E rows go to
                            ' VAT-UE/A from j1 12 onward.
                            If j1 > 11 Then
                                Exit While
                            End If

                        End While


                    End If
                    dtr_start_nr.Close()

                End If

                '--------------------------------------------------------- vat-ue /A
                yPosition = yPosition + 407

                ' The rule for part D is at 833, just under part C, which ends at 832.
                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)


                ' 206 + 5 = 211 = 71 + 5 rows × 28. Part D starts at y 832, so it ends at
                ' 1043, above the footer at 1077.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 206)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 206)

                tresc = "D. INFORMACJA O WEWNĄTRZWSPÓLNOTOWYCH NABYCIACH TOWARÓW"
                e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)
                tresc = "1)"
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 632, yPosition + 7, New StringFormat)

                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28, 66, 35)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 28, 289, 35)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 28, 232, 35)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + 28, 110, 35)

                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28 + 35, 66, 8)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 28 + 35, 289, 8)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 28 + 35, 232, 8)
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + 28 + 35, 110, 8)

                tresc = "Kod"
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 50, yPosition + 31, New StringFormat)
                tresc = "kraju"
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 47, yPosition + 44, New StringFormat)
                tresc = "Numer Identyfikacyjny VAT kontrahenta"
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 133, yPosition + 37, New StringFormat)
                tresc = "Kwota transakcji w zł"
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 440, yPosition + 37, New StringFormat)
                tresc = "Transakcje"
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 641, yPosition + 31, New StringFormat)
                tresc = "trójstronne"
                e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 641, yPosition + 44, New StringFormat)

                e.Graphics.DrawString("a", F_7B, Brushes.Black, rekord_start + 60, yPosition + 61, New StringFormat)
                e.Graphics.DrawString("b", F_7B, Brushes.Black, rekord_start + 230, yPosition + 61, New StringFormat)
                e.Graphics.DrawString("c", F_7B, Brushes.Black, rekord_start + 500, yPosition + 61, New StringFormat)
                e.Graphics.DrawString("d", F_7B, Brushes.Black, rekord_start + 670, yPosition + 61, New StringFormat)

                ' With five rows the labels are 1 to 5, all one digit, so only the first branch of
                ' the label test is taken.
                For i3 As Integer = 0 To 4

                    If i3 < 9 Then
                        e.Graphics.DrawString((i3 + 1).ToString, F_9, Brushes.Black, rekord_start + 13, yPosition + 79 + (i3 * 28), New StringFormat)
                    Else
                        e.Graphics.DrawString((i3 + 1).ToString, F_9, Brushes.Black, rekord_start + 7, yPosition + 79 + (i3 * 28), New StringFormat)

                    End If

                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 71 + (i3 * 28), 66, 28)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66, yPosition + 71 + (i3 * 28), 289, 28)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289, yPosition + 71 + (i3 * 28), 232, 28)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289 + 232, yPosition + 71 + (i3 * 28), 110, 28)

                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 71 + (i3 * 28), 66, 28)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 71 + (i3 * 28), 289, 28)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 71 + (i3 * 28), 232, 28)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + 71 + (i3 * 28), 110, 28)
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 43, yPosition + 96 + (i3 * 28), rekord_start + 43 + 40, yPosition + 96 + (i3 * 28))

                    For i4 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 43 + (i4 * 20), yPosition + 96 - 3 + (i3 * 28), rekord_start + 43 + (i4 * 20), yPosition + 96 + (i3 * 28))

                    Next

                    e.Graphics.DrawRectangle(cPenSredni, rekord_start + 670, yPosition + 81 + (i3 * 28), 12, 12)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 670 - 1, yPosition + 81 - 1 + (i3 * 28), 12, 12)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 670 - 1, yPosition + 81 - 1 + (i3 * 28), 12, 12)

                Next

                If File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") Then
                    Dim cmd_vat_ue As OleDbCommand = New OleDbCommand("select count(*) from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='I'  ;", xcn_start)
                    ii = cmd_vat_ue.ExecuteScalar()
                    If ii > 0 Then
                        If ii > 12 Then
                            vat_ue_b = Convert.ToString(Math.Ceiling((ii - 12) / 59))
                        End If
                        Dim cmd_vat_ue1 As OleDbCommand = New OleDbCommand("select * from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='I'  ;", xcn_start)
                        dtr_start_nr = cmd_vat_ue1.ExecuteReader()


                        Dim j1 As Short = 0
                        While dtr_start_nr.Read()
                            Dim nip_kraj, regon, kwota, x As String


                            nip_kraj = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nip_kraj")))
                            regon = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("regon")))
                            kwota = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("kwota")))
                            x = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("x")))

                            For i1 As Integer = 1 To Len(nip_kraj)
                                tresc = Mid(nip_kraj, i1, 1)
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 44 + ((i1 - 1) * 20), yPosition + 78 + (j1 * 28), New StringFormat)
                            Next

                            tresc = (regon)
                            e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 100, yPosition + 78 + (j1 * 28), New StringFormat)

                            tresc = (kwota)
                            ' The amount ends at 642, the same right-aligned position as in part
                            ' C. Parts C and D share column widths.
                            e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 610, yPosition + 78 + (j1 * 28), format_prawy)
                            tresc = (x)
                            e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 666, yPosition + 77 + (j1 * 28), New StringFormat)

                            j1 += 1
                            ' Only 5 rows fit under part D on the front. The loop stops after
                            ' j1 = 4, and the back side prints j1 5 to 11.
                            If j1 > 4 Then
                                Exit While
                            End If

                        End While


                    End If
                    dtr_start_nr.Close()

                End If


                '/////////////////////////////////////////////////////////
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 580, 1077, 95, 22)
                ' The footer sits at a fixed y of 1077. Front sides put it at the right
                ' (rekord_start + 580), back sides at the left margin (rekord_start + 5).
                ' Every section must end above 1077.
                e.Graphics.DrawRectangle(cPenRamki, rekord_start + 580 + 95, 1077, 50, 22)
                tresc = "VAT-UE"
                ' The left footer box holds the symbol with a small 5 pt "(3)" set 9 lower. The
                ' right box holds the side number "1" followed by a 6 pt "/2".
                e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 590, 1079, New StringFormat)
                tresc = "(3)"
                e.Graphics.DrawString(tresc, F_5, Brushes.Black, rekord_start + 653, 1088, New StringFormat)
                tresc = "1"
                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 690, 1079, New StringFormat)
                tresc = "/2"
                e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 700, 1086, New StringFormat)

                ' strona is kept between PrintPage calls. Setting it to 2 makes the next call
                ' draw the back of the main form.
                strona = 2

                ' koniec_wydruku decides whether this job carries straight on to the back
                ' side. True asks for another page. False ends the job after this front page,
                ' while strona remembers that the back is still due.
                If koniec_wydruku = False Then
                    ' With HasMorePages False the print job ends after this page and PrintPage is
                    ' not raised again in it. Because strona now holds 2, the next call of this
                    ' method, in a later job, draws the back.
                    e.HasMorePages = False

                Else

                    ' True makes the print system raise PrintPage again in this job. That next
                    ' call takes the strona = 2 branch and draws the back straight away.
                    e.HasMorePages = True


                End If
                yPosition = 20

                Exit Sub

            Else


                ' Back of the main form. Like every back side, it has no NIP strip or title
                ' band: content starts at y 46.
                If strona = 2 Then


                    ' The back opens with part D rows 6 to 12: 7 rows × 28 = 196, starting
                    ' right under the rule at y 46.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition, 728, 196)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 728, 196)
                    ' Seven rows, i3 0 to 6, continue part D's numbering at 6 by adding 6 to i3.
                    For i3 As Integer = 0 To 6

                        ' Labels run from 6 to 12. i3 below 4 covers the one-digit labels 6 to
                        ' 9.
                        If i3 < 4 Then
                            e.Graphics.DrawString((i3 + 6).ToString, F_9, Brushes.Black, rekord_start + 13, yPosition + 8 + (i3 * 28), New StringFormat)
                        Else

                            e.Graphics.DrawString((i3 + 6).ToString, F_9, Brushes.Black, rekord_start + 7, yPosition + 8 + (i3 * 28), New StringFormat)

                        End If
                        ' The continuation rows have no heading, so cells start at yPosition
                        ' itself and the texts keep their 7-unit inset through the +35 - 28
                        ' offset.
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + (i3 * 28), 66, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66, yPosition + (i3 * 28), 289, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289, yPosition + (i3 * 28), 232, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289 + 232, yPosition + (i3 * 28), 110, 28)

                        ' The widths 66, 289, 232 and 110 match the part D grid on the front, so
                        ' these continuation columns line up with the headings printed there.
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + (i3 * 28), 66, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + (i3 * 28), 289, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + (i3 * 28), 232, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + (i3 * 28), 110, 28)

                        ' Comb baseline 25 below each row top, the same as 96 - 71 on the
                        ' front grids.
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 43, yPosition + 25 + (i3 * 28), rekord_start + 43 + 40, yPosition + 25 + (i3 * 28))

                        For i4 As Integer = 0 To 2
                            e.Graphics.DrawLine(cPenCienki, rekord_start + 43 + (i4 * 20), yPosition + 25 - 3 + (i3 * 28), rekord_start + 43 + (i4 * 20), yPosition + 25 + (i3 * 28))

                        Next

                        ' Checkbox 10 below the row top, matching 81 - 71 on the front grids.
                        e.Graphics.DrawRectangle(cPenSredni, rekord_start + 670, yPosition + 10 + (i3 * 28), 12, 12)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 670 - 1, yPosition + 10 - 1 + (i3 * 28), 12, 12)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 670 - 1, yPosition + 10 - 1 + (i3 * 28), 12, 12)

                    Next


                    If File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") Then
                        Dim cmd_vat_ue As OleDbCommand = New OleDbCommand("select count(*) from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='I'  ;", xcn_start)
                        ii = cmd_vat_ue.ExecuteScalar()
                        ' Nothing continues on the back unless the 5 front rows were exceeded.
                        If ii > 5 Then
                            Dim cmd_vat_ue1 As OleDbCommand = New OleDbCommand("select * from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='I'  ;", xcn_start)
                            dtr_start_nr = cmd_vat_ue1.ExecuteReader()


                            Dim j1 As Short = 0
                            While dtr_start_nr.Read()
                                Dim nip_kraj, regon, kwota, x As String

                                If j1 >= 5 Then

                                    nip_kraj = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nip_kraj")))
                                    regon = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("regon")))
                                    kwota = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("kwota")))
                                    x = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("x")))

                                    For i1 As Integer = 1 To Len(nip_kraj)
                                        tresc = Mid(nip_kraj, i1, 1)
                                        ' j1 = 5 gives yPosition + 35 - 28 = yPosition + 7,
                                        ' the first back row, labelled 6.
                                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 44 + ((i1 - 1) * 20), yPosition + 35 + ((j1 - 6) * 28), New StringFormat)
                                    Next

                                    tresc = (regon)
                                    ' regon at 100 and the amount ending at 642 repeat part D's
                                    ' front positions, so the columns match across both sides.
                                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 100, yPosition + 35 + ((j1 - 6) * 28), New StringFormat)

                                    tresc = (kwota)
                                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 610, yPosition + 35 + ((j1 - 6) * 28), format_prawy)
                                    tresc = (x)
                                    ' x goes 1 above the other texts, 34 against 35, the same
                                    ' one-point lift as 77 against 78 on the front grids.
                                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 666, yPosition + 34 + ((j1 - 6) * 28), New StringFormat)


                                End If

                                j1 += 1
                                ' Rows after j1 11 go to VAT-UE/B, which starts at j1 12.
                                If j1 > 11 Then
                                    Exit While
                                End If


                            End While


                        End If
                        dtr_start_nr.Close()

                    End If

                    '--------------------------------------------------------- vat-ue /B
                    yPosition = yPosition + 196

                    ' 46 + 196 = 242, so this rule is at 243, just under the last continuation
                    ' row.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)


                    ' 402 again: 71 + 12 rows × 28 for part E.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 402)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 402)

                    tresc = "E. INFORMACJA O WEWNĄTRZWSPÓLNOTOWYM ŚWIADCZENIU USŁUG"
                    ' Part E runs from 247 to 649, the same 402 height as part C, with 12 rows.
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)
                    tresc = "1)"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 603, yPosition + 7, New StringFormat)

                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28, 66, 35)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 28, 289, 35)
                    ' Part E has no triangular-transaction column, so column c widens to 342
                    ' (232 + 110) and the row still spans 697.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 28, 342, 35)

                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28 + 35, 66, 8)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 28 + 35, 289, 8)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 28 + 35, 342, 8)

                    tresc = "Kod"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 50, yPosition + 31, New StringFormat)
                    tresc = "kraju"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 47, yPosition + 44, New StringFormat)
                    tresc = "Numer Identyfikacyjny VAT kontrahenta"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 133, yPosition + 37, New StringFormat)
                    tresc = "Kwota transakcji w zł"
                    ' The heading moves right to 498 because column c is 110 wider than in
                    ' parts C and D.
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 498, yPosition + 37, New StringFormat)

                    e.Graphics.DrawString("a", F_7B, Brushes.Black, rekord_start + 60, yPosition + 61, New StringFormat)
                    e.Graphics.DrawString("b", F_7B, Brushes.Black, rekord_start + 230, yPosition + 61, New StringFormat)
                    ' The letter c moves to 550 to sit over the wider column c, which spans 386 to
                    ' 728 relative to the margin.
                    e.Graphics.DrawString("c", F_7B, Brushes.Black, rekord_start + 550, yPosition + 61, New StringFormat)

                    ' Part E rows have no checkbox column, so each row gets only its cells and the
                    ' country-code comb.
                    For i3 As Integer = 0 To 11

                        If i3 < 9 Then
                            e.Graphics.DrawString((i3 + 1).ToString, F_9, Brushes.Black, rekord_start + 13, yPosition + 79 + (i3 * 28), New StringFormat)
                        Else
                            e.Graphics.DrawString((i3 + 1).ToString, F_9, Brushes.Black, rekord_start + 7, yPosition + 79 + (i3 * 28), New StringFormat)

                        End If

                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 71 + (i3 * 28), 66, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66, yPosition + 71 + (i3 * 28), 289, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289, yPosition + 71 + (i3 * 28), 342, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 71 + (i3 * 28), 66, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 71 + (i3 * 28), 289, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 71 + (i3 * 28), 342, 28)
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 43, yPosition + 96 + (i3 * 28), rekord_start + 43 + 40, yPosition + 96 + (i3 * 28))

                        For i4 As Integer = 0 To 2
                            e.Graphics.DrawLine(cPenCienki, rekord_start + 43 + (i4 * 20), yPosition + 96 - 3 + (i3 * 28), rekord_start + 43 + (i4 * 20), yPosition + 96 + (i3 * 28))

                        Next


                    Next

                    If File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") Then
                        Dim cmd_vat_ue As OleDbCommand = New OleDbCommand("select count(*) from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='W'  ;", xcn_start)
                        ' W rows feed part E and the VAT-UE/C attachments. ii is assigned again
                        ' here, with the same local reuse as for E and I.
                        ii = cmd_vat_ue.ExecuteScalar()
                        If ii > 0 Then
                            If ii > 12 Then
                                ' VAT-UE/C pages carry 21 rows on the front and 33 on the
                                ' back, so the divisor is 54 rather than 59. For example, 100
                                ' W rows give Ceiling((100 - 12) / 54) = Ceiling(1.63) = 2
                                ' attachments. Part E itself takes the first 12.
                                vat_ue_c = Convert.ToString(Math.Ceiling((ii - 12) / 54))
                            End If
                            Dim cmd_vat_ue1 As OleDbCommand = New OleDbCommand("select * from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='W'  ;", xcn_start)
                            dtr_start_nr = cmd_vat_ue1.ExecuteReader()


                            ' j1 counts W records from 0. Part E shows records 0 to 11.
                            Dim j1 As Short = 0
                            While dtr_start_nr.Read()
                                Dim nip_kraj, regon, kwota, x As String


                                nip_kraj = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nip_kraj")))
                                regon = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("regon")))
                                kwota = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("kwota")))
                                x = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("x")))


                                For i1 As Integer = 1 To Len(nip_kraj)
                                    tresc = Mid(nip_kraj, i1, 1)
                                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 44 + ((i1 - 1) * 20), yPosition + 78 + (j1 * 28), New StringFormat)
                                Next

                                tresc = (regon)
                                ' regon is drawn at 100 in column b, the same position as in parts
                                ' C and D.
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 100, yPosition + 78 + (j1 * 28), New StringFormat)


                                tresc = (kwota)
                                ' Column c here spans 418 to 760. +720 ends the amount 8
                                ' inside that edge, as in part C.
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 610 + 110, yPosition + 78 + (j1 * 28), format_prawy)

                                j1 += 1
                                ' Part E's 12 rows. VAT-UE/C takes over at j1 12.
                                If j1 > 11 Then
                                    Exit While
                                End If

                            End While


                        End If
                        dtr_start_nr.Close()

                    End If

                    '-----------------------------------------------------------------------------
                    yPosition = yPosition + 407

                    ' 242 + 407 = 649, so the rule for section F is at 650.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)


                    ' Section F is 61 high plus the 5 gap, so the advance after it is 66.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 61)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 61)

                    tresc = "F. INFORMACJA O ZAŁĄCZNIKACH"
                    ' Section F runs from 654 to 715. It holds the attachment counts worked out on
                    ' the front (A and B) and in part E above (C).
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)
                    tresc = "Należy podać liczbę dołączonych formularzy o podanym symbolu."
                    e.Graphics.DrawString(tresc, F_8, Brushes.Black, rekord_start + 32, yPosition + 23, New StringFormat)

                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 38, 697, 29)
                    ' Three boxes of 232, 232 and 233 share the 697 width.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 37, 232, 29)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 232, yPosition + 37, 232, 29)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 232 + 232, yPosition + 37, 233, 29)

                    tresc = "10. VAT-UE/A"
                    ' Labels 10 to 12 sit 1 inside the top-left corner of each box, at 32, 264 and
                    ' 496.
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 38, New StringFormat)
                    tresc = "11. VAT-UE/B"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32 + 232, yPosition + 38, New StringFormat)
                    tresc = "12. VAT-UE/C"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32 + 232 + 232, yPosition + 38, New StringFormat)

                    ' Two-cell combs for fields 10, 11 and 12 at 133, 353 and 573.
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 133, yPosition + 63, rekord_start + 133 + 40, yPosition + 63)
                    For i6 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 133 + (i6 * 20), yPosition + 63 - 3, rekord_start + 133 + (i6 * 20), yPosition + 63)

                    Next

                    e.Graphics.DrawLine(cPenCienki, rekord_start + 353, yPosition + 63, rekord_start + 353 + 40, yPosition + 63)
                    For i6 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 353 + (i6 * 20), yPosition + 63 - 3, rekord_start + 353 + (i6 * 20), yPosition + 63)

                    Next

                    e.Graphics.DrawLine(cPenCienki, rekord_start + 573, yPosition + 63, rekord_start + 573 + 40, yPosition + 63)
                    For i6 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 573 + (i6 * 20), yPosition + 63 - 3, rekord_start + 573 + (i6 * 20), yPosition + 63)

                    Next

                    ' vat_ue_a and vat_ue_b were set on the front page and vat_ue_c in part E
                    ' above. Section F therefore has to stay after part E in this call. One
                    ' digit goes in the right cell (156 = 133 + 23) and two fill both cells; a
                    ' count of three or more digits is not drawn.
                    tresc = (vat_ue_a)

                    If Len(tresc) = 1 Then
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 156, yPosition + 45, New StringFormat)
                    ElseIf Len(tresc) = 2 Then
                        For i7 As Integer = 1 To Len(tresc)
                            Dim x As String = (Mid(tresc, i7, 1))
                            e.Graphics.DrawString(x, F_12, Brushes.Black, rekord_start + 136 + ((i7 - 1) * 20), yPosition + 45, New StringFormat)
                        Next
                    End If

                    ' vat_ue_b goes into field 11 the same way. One digit goes at 376 = 353 + 23;
                    ' two digits go at 356 and 376.
                    tresc = (vat_ue_b)

                    If Len(tresc) = 1 Then
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 376, yPosition + 45, New StringFormat)
                    ElseIf Len(tresc) = 2 Then
                        For i7 As Integer = 1 To Len(tresc)
                            Dim x As String = (Mid(tresc, i7, 1))
                            e.Graphics.DrawString(x, F_12, Brushes.Black, rekord_start + 356 + ((i7 - 1) * 20), yPosition + 45, New StringFormat)
                        Next
                    End If

                    ' vat_ue_c goes into field 12: one digit at 596 = 573 + 23, or two digits at
                    ' 576 and 596.
                    tresc = (vat_ue_c)

                    If Len(tresc) = 1 Then
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 596, yPosition + 45, New StringFormat)
                    ElseIf Len(tresc) = 2 Then
                        For i7 As Integer = 1 To Len(tresc)
                            Dim x As String = (Mid(tresc, i7, 1))
                            e.Graphics.DrawString(x, F_12, Brushes.Black, rekord_start + 576 + ((i7 - 1) * 20), yPosition + 45, New StringFormat)
                        Next
                    End If

                    '-----------------------------------------------------------------------------

                    yPosition = yPosition + 66

                    ' 649 + 66 = 715, so the rule for section G is at 716.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)


                    ' Section G runs from 720 to 811. The title takes 32, then two rows of 32
                    ' fields each.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 91)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 91)

                    tresc = "G. PODPIS PODATNIKA LUB OSOBY REPREZENTUJĄCEJ PODATNIKA"
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)

                    ' The upper row holds fields 13 and 14, 348 + 349 = 697 wide.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 32, 348, 32)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 32, 348, 32)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 348, yPosition + 32, 349, 32)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 348, yPosition + 32, 349, 32)

                    ' The lower row holds fields 15, 16 and 17, 170 + 210 + 317 = 697 wide.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 32 + 32, 170, 32)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 32 + 32, 170, 32)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 170, yPosition + 32 + 32, 210, 32)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 170, yPosition + 32 + 32, 210, 32)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 170 + 210, yPosition + 32 + 32, 317, 32)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 170 + 210, yPosition + 32 + 32, 317, 32)

                    tresc = "13. Imię"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 33, New StringFormat)
                    tresc = "14. Nazwisko"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32 + 348, yPosition + 33, New StringFormat)
                    tresc = "15. Telefon kontaktowy"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 33 + 32, New StringFormat)
                    tresc = "16. Data wypełnienia"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32 + 170, yPosition + 33 + 32, New StringFormat)
                    tresc = "(dzień - miesiąc - rok)"
                    ' The "(dzień - miesiąc - rok)" caption at 299 gives the day, month, year
                    ' order that the three combs below follow.
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 32 + 267, yPosition + 33 + 32, New StringFormat)
                    tresc = "17. Podpis (i pieczątka) podatnika lub osoby reprezentującej podatnika"
                    ' Field 17's long label is drawn in 6 pt bold, one size below the 7 pt bold of
                    ' the other labels.
                    e.Graphics.DrawString(tresc, F_6B, Brushes.Black, rekord_start + 32 + 170 + 210, yPosition + 33 + 32, New StringFormat)


                    ' Date combs for field 16: day cells at 220, month cells at 268, year
                    ' cells at 316. The digits are drawn 3 inside each comb.
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 220, yPosition + 93, rekord_start + 220 + 40, yPosition + 93)

                    For i6 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 220 + (i6 * 20), yPosition + 93 - 3, rekord_start + 220 + (i6 * 20), yPosition + 93)

                    Next

                    ' Short dashes between the day, month and year combs.
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 220 + 40 + 3, yPosition + 93, rekord_start + 220 + 40 + 5, yPosition + 93)

                    ' The month comb runs from 268 to 308. The short dash before it, 263 to 265,
                    ' sits in the gap after the day comb, which ends at 260.
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 220 + 48, yPosition + 93, rekord_start + 220 + 48 + 40, yPosition + 93)

                    For i6 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 220 + 48 + (i6 * 20), yPosition + 93 - 3, rekord_start + 220 + 48 + (i6 * 20), yPosition + 93)

                    Next

                    e.Graphics.DrawLine(cPenCienki, rekord_start + 220 + 40 + 48 + 3, yPosition + 93, rekord_start + 220 + 40 + 48 + 5, yPosition + 93)

                    ' The year comb runs 80 wide from 316 to 396, four cells. The second dash, 311
                    ' to 313, separates it from the month comb.
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 220 + 48 + 48, yPosition + 93, rekord_start + 220 + 48 + 48 + 80, yPosition + 93)

                    For i6 As Integer = 0 To 4
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 220 + 48 + 48 + (i6 * 20), yPosition + 93 - 3, rekord_start + 220 + 48 + 48 + (i6 * 20), yPosition + 93)

                    Next

                    tresc = (imie)
                    ' Name and surname are drawn at +44, 15 inside each field's left edge, with no
                    ' wrapping or clipping.
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 46, yPosition + 44, New StringFormat)

                    tresc = (nazw)
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 395, yPosition + 44, New StringFormat)

                    tresc = (tel)
                    ' The phone number goes at +76, in the lower row under field 15's label.
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 46, yPosition + 76, New StringFormat)

                    '-----------------------------
                    tresc = Mid((data_wyp), 1, 2)

                    For i7 As Integer = 1 To Len(tresc)

                        Dim x As String = (Mid(tresc, i7, 1))
                        ' 223 = 220 + 3 puts the day digits 3 inside each 20-wide cell.
                        e.Graphics.DrawString(x, F_12, Brushes.Black, rekord_start + 223 + ((i7 - 1) * 20), yPosition + 76, New StringFormat)
                    Next

                    tresc = Mid((data_wyp), 3, 2)
                    For i7 As Integer = 1 To Len(tresc)

                        Dim x As String = (Mid(tresc, i7, 1))
                        ' 271 = 268 + 3 for the month cells.
                        e.Graphics.DrawString(x, F_12, Brushes.Black, rekord_start + 271 + ((i7 - 1) * 20), yPosition + 76, New StringFormat)
                    Next

                    tresc = Mid((data_wyp), 5, 4)
                    For i7 As Integer = 1 To Len(tresc)

                        Dim x As String = (Mid(tresc, i7, 1))
                        ' 319 = 316 + 3 for the four year cells.
                        e.Graphics.DrawString(x, F_12, Brushes.Black, rekord_start + 319 + ((i7 - 1) * 20), yPosition + 76, New StringFormat)
                    Next

                    '-----------------------------------------------------------------------------

                    yPosition = yPosition + 96


                    ' 715 + 96 = 811, so the rule for section H is at 812.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)


                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 185)
                    ' Section H runs from 816 to 1001, the last framed section on the back.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 185)

                    tresc = "H. ADNOTACJE URZĘDU SKARBOWEGO"
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)

                    ' The grey area marks fields the tax office fills. Field 18 takes 128 and
                    ' fields 19 and 20 the remaining 34: 28 + 128 + 34 = 190.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), rekord_start + 31, yPosition + 28, 697, 162)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28, 697, 128)
                    ' +28 + 90 + 38 = +156, right under field 18's 128-high frame. Fields 19 and
                    ' 20 then take the last 34 to +190.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28 + 90 + 38, 348, 34)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 348, yPosition + 28 + 90 + 38, 349, 34)

                    tresc = "18. Uwagi urzędu skarbowego"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 29, New StringFormat)
                    tresc = "19. Identyfikator przyjmującego formularz"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 29 + 128, New StringFormat)
                    tresc = "20. Podpis przyjmującego formularz"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32 + 348, yPosition + 29 + 128, New StringFormat)

                    ' y 1001, the bottom of section H.
                    yPosition = yPosition + 190


                    tresc = "1)"
                    ' The footnote for the "1)" markers in parts C to E and the closing warning
                    ' are drawn from 1007 down to 1057, so all of it stays above the footer at
                    ' 1077.
                    e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 8, yPosition + 6, New StringFormat)
                    tresc = "W przypadku, gdy liczba kontrahentów przekracza liczbę wierszy przeznaczonych do ich wpisania w poszczególnych częściach C-E informacji"
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 18, yPosition + 10, New StringFormat)
                    tresc = "należy wypełnić odpowiednio załącznik VAT-UE/A, VAT-UE/B lub VAT-UE/C."
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 18, yPosition + 22, New StringFormat)

                    tresc = "Pouczenie"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 320, yPosition + 44, New StringFormat)
                    tresc = "Za podanie nieprawdy lub zatajenie prawdy grozi odpowiedzialność przewidziana w Kodeksie karnym skarbowym."
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 8, yPosition + 56, New StringFormat)


                    '/////////////////////////////////////////////////////////
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 5, 1077, 95, 22)
                    ' Back-side footer at the left margin, with "2" of "/2" marking the second
                    ' side of the sheet.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 5 + 95, 1077, 50, 22)


                    tresc = "VAT-UE"
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 15, 1079, New StringFormat)
                    tresc = "(3)"
                    e.Graphics.DrawString(tresc, F_5, Brushes.Black, rekord_start + 78, 1088, New StringFormat)
                    tresc = "2"
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 115, 1079, New StringFormat)
                    tresc = "/2"
                    e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 125, 1086, New StringFormat)


                    ' The back of the main form is finished, so the next sheet starts at a
                    ' front side.
                    strona = 1
                    ' False is the default once the back is finished. The attachment check below
                    ' is what can turn it back to True.
                    e.HasMorePages = False


                    ' When an attachment A, B or C is due, co_drukowac is cleared so the next
                    ' call skips the whole main form. That call then goes straight to the first
                    ' attachment due, with strona = 1 selecting its front.
                    If vat_ue_a & vat_ue_b & vat_ue_c <> "" Then
                        ' Val("") is 0, so an empty count adds nothing. For example, vat_ue_a ""
                        ' and vat_ue_b "1" sum to 1, and the call leaves here for the attachments.
                        If Val(vat_ue_a) + Val(vat_ue_b) + Val(vat_ue_c) > 0 Then

                            ' The same koniec_wydruku choice as after the front. False ends the
                            ' job after this back, and True carries straight on to the first
                            ' attachment in the same job.
                            If koniec_wydruku = False Then
                                e.HasMorePages = False

                            Else

                                e.HasMorePages = True

                            End If
                            co_drukowac = ""
                            ' Leaving here skips the attachment blocks for this call. The next
                            ' call reaches them because co_drukowac has just been cleared.
                            Exit Sub
                        Else
                            ' No attachments: koniec_wydruku is set so later front sides
                            ' carry on into their backs in the same job.
                            koniec_wydruku = True
                        End If

                    Else
                        ' With all three counts empty there are no attachments, and koniec_wydruku
                        ' is set True here as well.
                        koniec_wydruku = True

                    End If

                End If


            End If

        End If

        ' VAT-UE/A pages. This block runs while vat_ue_a holds a positive count, and vat_ue_a
        ' is cleared after the last A attachment.
        If vat_ue_a <> "" Then
            ' When vat_ue_a was set by the main form front, it holds the digits of a Ceiling
            ' result, so Convert.ToInt16 reads it as a count such as 2.
            If Convert.ToInt16(vat_ue_a) > 0 Then


                ' The same turn-the-sheet prompt as on the main form, shown before the back
                ' side of a VAT-UE/A attachment.
                If File.Exists("vatue.---") Then

                    ' As on the main form, the prompt appears only before a back side, when strona
                    ' converts to 2.
                    If strona Mod 2 = 0 Then
                        MessageBox.Show("Odwróć stronę w drukarce", "Drukarka bez duplexu", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If


                ' The header lines repeat the main form's top exactly, so yPosition is again 46
                ' when the strona test below runs.
                yPosition = 20

                tresc = "POLTAX"

                e.Graphics.DrawString(tresc, F_11, Brushes.Black, rekord_start, yPosition, New StringFormat)
                tresc = "POLA JASNE WYPEŁNIA PODATNIK, POLA CIEMNE WYPEŁNIA URZĄD SKARBOWY. WYPEŁNIAĆ NA MASZYNIE, KOMPUTEROWO LUB RĘCZNIE, DUŻYMI,"
                e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 70, yPosition, New StringFormat)
                yPosition = yPosition + 8
                tresc = "DRUKOWANYMI LITERAMI, CZARNYM LUB NIEBIESKIM KOLOREM. PRZED WYPEŁNIENIEM ZAPOZNAĆ SIĘ Z OBJAŚNIENIAMI."
                e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 70, yPosition + 1, New StringFormat)
                yPosition = yPosition + 13


                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 728, 1)
                yPosition = yPosition + 5
                ' Front of a VAT-UE/A attachment: the same NIP strip and title band as the
                ' main form, plus field 7 for the attachment number.
                If strona = 1 Then

                    ' The NIP strip is the same as on the main form: 566 wide, with grey fields 2
                    ' and 3.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 318, 30)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), rekord_start + 318, yPosition, 178, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 318, yPosition, 178, 30)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), rekord_start + 318 + 178, yPosition, 70, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 318 + 178, yPosition, 70, 30)

                    tresc = "1. Identyfikator podatkowy NIP podatnika"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 4, yPosition, New StringFormat)
                    tresc = "2. Nr dokumentu"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 321, yPosition, New StringFormat)
                    tresc = "3. Status"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 321 + 178, yPosition, New StringFormat)

                    tresc = "PL"
                    e.Graphics.DrawString(tresc, F_11B, Brushes.Black, rekord_start + 38, yPosition + 11, New StringFormat)
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 67, yPosition + 27, rekord_start + 267, yPosition + 27)
                    For i6 As Integer = 0 To 10
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 67 + (i6 * 20), yPosition + 27 - 3, rekord_start + 67 + (i6 * 20), yPosition + 27)

                    Next

                    ' nip_dok is available here because the RAP_UE0 header is read again at the
                    ' start of every call, attachment sides included.
                    If Len(nip_dok) > 0 Then
                        nip_dok = tylko_cyfry(nip_dok)
                    End If

                    For i7 As Integer = 1 To Len(nip_dok)

                        tresc = Mid(nip_dok, i7, 1)
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 70 + ((i7 - 1) * 20), yPosition + 10, New StringFormat)
                    Next


                    yPosition = yPosition + 30
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(128, 128, 255)), rekord_start, yPosition, 728, 100)
                    ' The band layout matches the main form, so the absolute EU image
                    ' rectangle below still lands inside it at y 102.
                    tresc = "VAT-UE/A"
                    e.Graphics.DrawString(tresc, F_14B, Brushes.Black, rekord_start + 10, yPosition + 10, New StringFormat)


                    'unia
                    Dim asm As Assembly = Assembly.GetExecutingAssembly()
                    ' The embedded EU image is loaded from the assembly again on every attachment
                    ' front, under the same resource name as on the main form.
                    Dim myBmp As New Bitmap(asm.GetManifestResourceStream("vatue.eu_stars.gif"))
                    e.Graphics.DrawImage(myBmp, New Rectangle(106, 102, 74, 74))


                    tresc = "INFORMACJA O WEWNĄTRZWSPÓLNOTOWYCH"
                    e.Graphics.DrawString(tresc, F_11B, Brushes.Black, rekord_start + 190, yPosition + 10, New StringFormat)

                    tresc = "DOSTAWACH TOWARÓW"
                    e.Graphics.DrawString(tresc, F_11B, Brushes.Black, rekord_start + 270, yPosition + 26, New StringFormat)

                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 213, yPosition + 67, 98, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 213, yPosition + 67, 98, 30)
                    tresc = "LUB"
                    e.Graphics.DrawString(tresc, F_10B, Brushes.Black, rekord_start + 322, yPosition + 82, New StringFormat)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 366, yPosition + 67, 77, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 366, yPosition + 67, 77, 30)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 443, yPosition + 67, 116, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 443, yPosition + 67, 116, 30)
                    ' The field 7 box exists only on attachments. It holds the running
                    ' attachment number.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 586, yPosition + 67, 98, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 586, yPosition + 67, 98, 30)
                    tresc = "4. Miesiąc"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 216, yPosition + 67, New StringFormat)
                    tresc = "5. Kwartał"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 369, yPosition + 67, New StringFormat)
                    tresc = "6. Rok"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 446, yPosition + 67, New StringFormat)
                    tresc = "7. Numer załącznika"
                    ' Field 7's label sits at 587, 1 inside its box, which runs from 586 to 684.
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 587, yPosition + 67, New StringFormat)

                    e.Graphics.DrawLine(cPenCienki, rekord_start + 240, yPosition + 94, rekord_start + 240 + 40, yPosition + 94)
                    For i6 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 240 + (i6 * 20), yPosition + 94 - 3, rekord_start + 240 + (i6 * 20), yPosition + 94)

                    Next

                    e.Graphics.DrawLine(cPenCienki, rekord_start + 394, yPosition + 94, rekord_start + 394 + 20, yPosition + 94)
                    For i6 As Integer = 0 To 1
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 394 + (i6 * 20), yPosition + 94 - 3, rekord_start + 394 + (i6 * 20), yPosition + 94)

                    Next

                    e.Graphics.DrawLine(cPenCienki, rekord_start + 460, yPosition + 94, rekord_start + 460 + 80, yPosition + 94)
                    For i6 As Integer = 0 To 4
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 460 + (i6 * 20), yPosition + 94 - 3, rekord_start + 460 + (i6 * 20), yPosition + 94)

                    Next

                    ' The period fields repeat the main form's rules: a month other than "0" fills
                    ' field 4 and clears kwartal for field 5.
                    If Len(miesiac) > 0 Then
                        If miesiac <> "0" Then
                            tresc = (miesiac)

                            ' The same month-over-quarter rule as on the main form. The
                            ' quarter prints only when no month is given.
                            If Len(tresc) = 1 Then
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 263, yPosition + 77, New StringFormat)
                            Else

                                tresc = Mid((miesiac), 1, 1)
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 243, yPosition + 77, New StringFormat)
                                tresc = Mid((miesiac), 2, 1)
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 263, yPosition + 77, New StringFormat)


                            End If
                            kwartal = ""
                        End If

                    End If

                    tresc = (kwartal)
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 397, yPosition + 77, New StringFormat)


                    For i7 As Integer = 1 To Len(rok)

                        tresc = Mid((rok), i7, 1)
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 463 + ((i7 - 1) * 20), yPosition + 77, New StringFormat)
                    Next
                    ' Field 7's comb is two cells from 615 to 655, inside the box.
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 615, yPosition + 94, rekord_start + 615 + 40, yPosition + 94)
                    For i6 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 615 + (i6 * 20), yPosition + 94 - 3, rekord_start + 615 + (i6 * 20), yPosition + 94)

                    Next

                    ' Field 7 shows the counter that also selects this attachment's rows. One
                    ' digit sits in the right cell at 637, and two digits fill both cells.
                    tresc = (vat_ue_a_licznik)

                    ' An empty counter takes the Else branch, where Mid returns "" for both cells
                    ' and nothing is drawn.
                    If Len(tresc) = 1 Then
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 637, yPosition + 77, New StringFormat)
                    Else
                        e.Graphics.DrawString(Mid(tresc, 1, 1), F_12, Brushes.Black, rekord_start + 617, yPosition + 77, New StringFormat)
                        e.Graphics.DrawString(Mid(tresc, 2, 1), F_12, Brushes.Black, rekord_start + 637, yPosition + 77, New StringFormat)
                    End If


                    ' y 176, the bottom of the band and the top of the 35-high note.
                    yPosition = yPosition + 100
                    ' The 35-high note band moves the taxpayer section down to y 211.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition, 728, 35)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 728, 35)
                    tresc = "Formularz może być składany jedynie jako załącznik do formularza VAT-UE."
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 5, yPosition + 6, New StringFormat)
                    ' The second note line, at +18, says the attachment is filled only when there
                    ' are more contractors than part C has rows.
                    tresc = "Wypełnia się tylko w przypadku, gdy liczba kontrahentów (nabywców) przekracza liczbę wierszy przeznaczonych do ich wpisywania w części C formularza VAT-UE."
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 5, yPosition + 18, New StringFormat)


                    ' y 211, the top of the taxpayer section.
                    yPosition = yPosition + 35

                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)


                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 122)
                    ' Section A repeats part B of the main form, 122 high, here from 216 to 338.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 122)

                    tresc = "A. DANE IDENTYFIKACYJNE PODATNIKA"
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)
                    tresc = "* - dotyczy podmiotów niebędących osobami fizycznymi"
                    e.Graphics.DrawString(tresc, F_8, Brushes.Black, rekord_start + 32, yPosition + 23, New StringFormat)
                    tresc = "**- dotyczy podmiotów będących osobami fizycznymi"
                    e.Graphics.DrawString(tresc, F_8, Brushes.Black, rekord_start + 360, yPosition + 23, New StringFormat)

                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 37, 697, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 37, 697, 30)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 37 + 30, 697, 60)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 37 + 30, 697, 60)

                    tresc = "8. Rodzaj podatnika"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 37, New StringFormat)
                    tresc = "(zaznaczyć właściwy kwadrat):"
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 125, yPosition + 37, New StringFormat)

                    e.Graphics.DrawRectangle(cPenSredni, rekord_start + 190, yPosition + 51, 12, 12)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 190 - 1, yPosition + 51 - 1, 12, 12)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 190 - 1, yPosition + 51 - 1, 12, 12)

                    e.Graphics.DrawRectangle(cPenSredni, rekord_start + 540, yPosition + 51, 12, 12)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 540 - 1, yPosition + 51 - 1, 12, 12)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 540 - 1, yPosition + 51 - 1, 12, 12)

                    tresc = "1. podatnik niebędący osobą fizyczną"
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 205, yPosition + 54, New StringFormat)
                    tresc = "2. osoba fizyczna"
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 555, yPosition + 54, New StringFormat)

                    tresc = "X"
                    ' osoba_fiz comes from this call's rp, so the attachment marks the same box as
                    ' the main form.
                    If osoba_fiz Then

                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 536, yPosition + 47, New StringFormat)
                    Else
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 186, yPosition + 47, New StringFormat)
                    End If


                    tresc = "9. Nazwa pełna, REGON * / Nazwisko, pierwsze imię, data urodzenia **"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 37 + 30, New StringFormat)

                    tresc = (nazwa_firmy)
                    Dim rectF1 As New RectangleF(rekord_start + 42, yPosition + 78, 680, 46)
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rectF1)
                    e.Graphics.DrawRectangle(Pens.White, Rectangle.Round(rectF1))

                    ' y 338, the top of the contractor grid.
                    yPosition = yPosition + 127

                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)

                    ' 710 + 5 = 715 = 71 + 23 rows × 28. Starting at y 338, the grid ends at
                    ' 1053, above the footer at 1077.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 710)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 710)

                    tresc = "B. INFORMACJA O WEWNĄTRZWSPÓLNOTOWYCH DOSTAWACH TOWARÓW"
                    ' The title matches part C of the main form, and so do the four column widths
                    ' below.
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)

                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28, 66, 35)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 28, 289, 35)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 28, 232, 35)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + 28, 110, 35)

                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28 + 35, 66, 8)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 28 + 35, 289, 8)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 28 + 35, 232, 8)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + 28 + 35, 110, 8)

                    tresc = "Kod"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 50, yPosition + 31, New StringFormat)
                    tresc = "kraju"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 47, yPosition + 44, New StringFormat)
                    tresc = "Numer Identyfikacyjny VAT kontrahenta"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 133, yPosition + 37, New StringFormat)
                    tresc = "Kwota transakcji w zł"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 440, yPosition + 37, New StringFormat)
                    tresc = "Transakcje"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 641, yPosition + 31, New StringFormat)
                    tresc = "trójstronne"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 641, yPosition + 44, New StringFormat)

                    e.Graphics.DrawString("a", F_7B, Brushes.Black, rekord_start + 60, yPosition + 61, New StringFormat)
                    e.Graphics.DrawString("b", F_7B, Brushes.Black, rekord_start + 230, yPosition + 61, New StringFormat)
                    e.Graphics.DrawString("c", F_7B, Brushes.Black, rekord_start + 500, yPosition + 61, New StringFormat)
                    e.Graphics.DrawString("d", F_7B, Brushes.Black, rekord_start + 670, yPosition + 61, New StringFormat)

                    ' 23 rows, matching the 23 records each attachment front takes.
                    For i3 As Integer = 0 To 22

                        If i3 < 9 Then
                            ' Labels 1 to 23 number the front rows. The back continues with 24 to
                            ' 59.
                            e.Graphics.DrawString((i3 + 1).ToString, F_9, Brushes.Black, rekord_start + 13, yPosition + 79 + (i3 * 28), New StringFormat)
                        Else
                            e.Graphics.DrawString((i3 + 1).ToString, F_9, Brushes.Black, rekord_start + 7, yPosition + 79 + (i3 * 28), New StringFormat)

                        End If

                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 71 + (i3 * 28), 66, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66, yPosition + 71 + (i3 * 28), 289, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289, yPosition + 71 + (i3 * 28), 232, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289 + 232, yPosition + 71 + (i3 * 28), 110, 28)

                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 71 + (i3 * 28), 66, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 71 + (i3 * 28), 289, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 71 + (i3 * 28), 232, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + 71 + (i3 * 28), 110, 28)
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 43, yPosition + 96 + (i3 * 28), rekord_start + 43 + 40, yPosition + 96 + (i3 * 28))

                        For i4 As Integer = 0 To 2
                            e.Graphics.DrawLine(cPenCienki, rekord_start + 43 + (i4 * 20), yPosition + 96 - 3 + (i3 * 28), rekord_start + 43 + (i4 * 20), yPosition + 96 + (i3 * 28))

                        Next

                        e.Graphics.DrawRectangle(cPenSredni, rekord_start + 670, yPosition + 81 + (i3 * 28), 12, 12)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 670 - 1, yPosition + 81 - 1 + (i3 * 28), 12, 12)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 670 - 1, yPosition + 81 - 1 + (i3 * 28), 12, 12)

                    Next

                    If File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") Then
                        Dim cmd_vat_ue As OleDbCommand = New OleDbCommand("select count(*) from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='E'  ;", xcn_start)
                        ' E rows are counted again in this call. With none, the 23-row grid stays
                        ' blank.
                        ii = cmd_vat_ue.ExecuteScalar()
                        If ii > 0 Then

                            Dim cmd_vat_ue1 As OleDbCommand = New OleDbCommand("select * from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='E'  ;", xcn_start)
                            ' Every A attachment page reads the E rows from the first record,
                            ' skipping by count to its own range.
                            dtr_start_nr = cmd_vat_ue1.ExecuteReader()


                            ' j1 counts E records from 0, the same numbering part C used, so the
                            ' ranges below refer to the same records.
                            Dim j1 As Short = 0
                            While dtr_start_nr.Read()
                                Dim nip_kraj, regon, kwota, x As String


                                ' Skips the E rows already printed. j1 values below 12 went
                                ' into part C, and every earlier attachment took 59 more. With
                                ' vat_ue_a_licznik = 1 this draws j1 12 to 34, records 13 to
                                ' 35. With 2 it draws j1 71 to 93. vat_ue_a_licznik must hold
                                ' a numeric string here, or Convert.ToInt16 throws.
                                If j1 >= 12 + ((Convert.ToInt16(vat_ue_a_licznik) - 1) * 59) Then

                                    ' Skipped records advance only through Read. Their columns are
                                    ' not fetched.
                                    nip_kraj = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nip_kraj")))
                                    regon = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("regon")))
                                    kwota = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("kwota")))
                                    x = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("x")))


                                    For i1 As Integer = 1 To Len(nip_kraj)
                                        tresc = Mid(nip_kraj, i1, 1)
                                        ' The slot on the page is j1 minus the first j1 of
                                        ' this attachment. Slots are 28 high, and the text
                                        ' sits 7 below the cell top: the grid starts at
                                        ' yPosition + 71 and the text at + 78.
                                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 44 + ((i1 - 1) * 20), yPosition + 78 + ((j1 - 12 - ((Convert.ToInt16(vat_ue_a_licznik) - 1) * 59)) * 28), New StringFormat)
                                    Next

                                    tresc = (regon)
                                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 100, yPosition + 78 + ((j1 - 12 - ((Convert.ToInt16(vat_ue_a_licznik) - 1) * 59)) * 28), New StringFormat)

                                    tresc = (kwota)
                                    ' The amount ends at 642, the same right edge as part C, since
                                    ' the column widths are the same.
                                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 610, yPosition + 78 + ((j1 - 12 - ((Convert.ToInt16(vat_ue_a_licznik) - 1) * 59)) * 28), format_prawy)
                                    tresc = (x)
                                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 666, yPosition + 77 + ((j1 - 12 - ((Convert.ToInt16(vat_ue_a_licznik) - 1) * 59)) * 28), New StringFormat)
                                End If


                                j1 += 1
                                ' Stops after the 23rd front slot. For vat_ue_a_licznik 1 the
                                ' last record drawn is j1 = 34, and the next one, j1 = 35,
                                ' opens the back side of the same attachment.
                                If j1 > 34 + ((Convert.ToInt16(vat_ue_a_licznik) - 1) * 59) Then
                                    Exit While
                                End If

                            End While


                        End If
                        dtr_start_nr.Close()

                    End If

                    ' Front-side footer on the right, "1/2" marking the first side of the
                    ' attachment sheet.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 580, 1077, 95, 22)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 580 + 95, 1077, 50, 22)

                    tresc = "VAT-UE/A"
                    ' The footer symbol starts at 582 with "(3)" at 662, against 590 and 653 on
                    ' the main form.
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 582, 1079, New StringFormat)
                    tresc = "(3)"
                    e.Graphics.DrawString(tresc, F_5, Brushes.Black, rekord_start + 662, 1088, New StringFormat)
                    tresc = "1"
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 690, 1079, New StringFormat)
                    tresc = "/2"
                    e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 700, 1086, New StringFormat)


                    ' The back of this attachment comes next. strona is set as the text "2"
                    ' here and as the number 2 for the main form. The checks compare against
                    ' both 1 and "2" through VB conversion, so both forms must keep selecting
                    ' the same side.
                    strona = "2"
                    ' As on the main form, koniec_wydruku decides whether the back of this
                    ' attachment follows in the same job.
                    If koniec_wydruku = False Then
                        e.HasMorePages = False

                    Else

                        e.HasMorePages = True

                    End If
                    ' Leaving here keeps the B and C blocks from running in this call.
                    Exit Sub


                Else

                    ' Back side of VAT-UE/A. There is no form header here: the row grid starts
                    ' directly under the top rule at y 46.
                    If strona = "2" Then
                        ' Cleared first. Only the continuation logic at the end of this side
                        ' asks for another page.
                        e.HasMorePages = False
                        ' 1008 = 36 rows × 28 from y 46, ending at 1054, above the footer at
                        ' 1077.
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition, 728, 1008)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 728, 1008)

                        ' 36 rows, i3 0 to 35, labelled 24 to 59.
                        For i3 As Integer = 0 To 35

                            ' All back-row labels have two digits (24 to 59), so there is no
                            ' one-digit offset.
                            e.Graphics.DrawString((i3 + 24).ToString, F_9, Brushes.Black, rekord_start + 7, yPosition + 8 + (i3 * 28), New StringFormat)
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + (i3 * 28), 66, 28)
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66, yPosition + (i3 * 28), 289, 28)
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289, yPosition + (i3 * 28), 232, 28)
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289 + 232, yPosition + (i3 * 28), 110, 28)

                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + (i3 * 28), 66, 28)
                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + (i3 * 28), 289, 28)
                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + (i3 * 28), 232, 28)
                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + (i3 * 28), 110, 28)

                            ' The comb baseline sits 25 below each row top, the same place as on
                            ' the continuation rows of part D.
                            e.Graphics.DrawLine(cPenCienki, rekord_start + 43, yPosition + 25 + (i3 * 28), rekord_start + 43 + 40, yPosition + 25 + (i3 * 28))

                            For i4 As Integer = 0 To 2
                                e.Graphics.DrawLine(cPenCienki, rekord_start + 43 + (i4 * 20), yPosition + 25 - 3 + (i3 * 28), rekord_start + 43 + (i4 * 20), yPosition + 25 + (i3 * 28))

                            Next

                            e.Graphics.DrawRectangle(cPenSredni, rekord_start + 670, yPosition + 10 + (i3 * 28), 12, 12)
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 670 - 1, yPosition + 10 - 1 + (i3 * 28), 12, 12)
                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 670 - 1, yPosition + 10 - 1 + (i3 * 28), 12, 12)

                        Next

                        If File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") Then
                            Dim cmd_vat_ue As OleDbCommand = New OleDbCommand("select count(*) from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='E'  ;", xcn_start)
                            ii = cmd_vat_ue.ExecuteScalar()
                            ' The reader is opened only when there are more than five E rows. The
                            ' row filter below decides which of them land on this side.
                            If ii > 5 Then
                                Dim cmd_vat_ue1 As OleDbCommand = New OleDbCommand("select * from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='E'  ;", xcn_start)
                                dtr_start_nr = cmd_vat_ue1.ExecuteReader()


                                ' j1 counts from 0 again, since the reader starts at the first E
                                ' record.
                                Dim j1 As Short = 0
                                While dtr_start_nr.Read()
                                    Dim nip_kraj, regon, kwota, x As String


                                    ' The back side continues where the front stopped: j1 from
                                    ' 35, plus 59 for each earlier attachment. Front rows are
                                    ' still read and counted, so j1 keeps matching record
                                    ' order.
                                    If j1 >= 35 + ((Convert.ToInt16(vat_ue_a_licznik) - 1) * 59) Then

                                        ' Only records in this back side's range are fetched.
                                        ' Earlier ones advance through Read alone.
                                        nip_kraj = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nip_kraj")))
                                        regon = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("regon")))
                                        kwota = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("kwota")))
                                        x = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("x")))

                                        For i1 As Integer = 1 To Len(nip_kraj)
                                            tresc = Mid(nip_kraj, i1, 1)
                                            ' The -36 paired with the +35 base puts the first
                                            ' back record, j1 = 35, at yPosition + 35 - 28 =
                                            ' yPosition + 7. That is 7 below the top of grid row
                                            ' 0, the same inset the front rows use.
                                            e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 44 + ((i1 - 1) * 20), yPosition + 35 + ((j1 - 36 - ((Convert.ToInt16(vat_ue_a_licznik) - 1) * 59)) * 28), New StringFormat)
                                        Next

                                        tresc = (regon)
                                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 100, yPosition + 35 + ((j1 - 36 - ((Convert.ToInt16(vat_ue_a_licznik) - 1) * 59)) * 28), New StringFormat)

                                        tresc = (kwota)
                                        ' The amount ends at 642, as on the front.
                                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 610, yPosition + 35 + ((j1 - 36 - ((Convert.ToInt16(vat_ue_a_licznik) - 1) * 59)) * 28), format_prawy)
                                        tresc = (x)
                                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 666, yPosition + 34 + ((j1 - 36 - ((Convert.ToInt16(vat_ue_a_licznik) - 1) * 59)) * 28), New StringFormat)
                                    End If


                                    j1 += 1
                                    ' 36 back rows, j1 35 through 70 for the first attachment.
                                    ' The next record, j1 = 71, is exactly where attachment 2
                                    ' starts (12 + 59), so the front and back ranges tile
                                    ' without gaps.
                                    If j1 > 70 + ((Convert.ToInt16(vat_ue_a_licznik) - 1) * 59) Then
                                        Exit While
                                    End If


                                End While


                            End If
                            dtr_start_nr.Close()

                        End If

                        ' Back-side footer at the left margin for the attachment.
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 5, 1077, 95, 22)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 5 + 95, 1077, 50, 22)


                        tresc = "VAT-UE/A"
                        ' The back footer holds "VAT-UE/A" at 6 with "(3)" at 87, and the side
                        ' number "2" at 115.
                        e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 6, 1079, New StringFormat)
                        tresc = "(3)"
                        e.Graphics.DrawString(tresc, F_5, Brushes.Black, rekord_start + 87, 1088, New StringFormat)
                        tresc = "2"
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 115, 1079, New StringFormat)
                        tresc = "/2"
                        e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 125, 1086, New StringFormat)


                        ' Runs only when both the counter and the total are set. Their
                        ' comparison decides between another A attachment and moving on.
                        If Len(vat_ue_a_licznik) > 0 And Len(vat_ue_a) > 0 Then
                            ' Reset on every A back side. The single-sided branch below clears
                            ' it again.
                            koniec_wydruku = True
                            ' More A attachments remain: the counter advances and the next
                            ' page is another A front. vat_ue_a stays set, so the next call
                            ' enters this block again.
                            If Convert.ToInt16(vat_ue_a_licznik) < Convert.ToInt16(vat_ue_a) Then
                                ' For example, "1" becomes "2". Both range tests then move up by
                                ' 59: the front starts at 12 + 59 = 71 and the back at 35 + 59 =
                                ' 94.
                                vat_ue_a_licznik = Convert.ToString(Convert.ToInt16(vat_ue_a_licznik) + 1)
                                ' Stored as "1". The front test strona = 1 converts the text to a
                                ' number and selects the front on the next call.
                                strona = "1"
                                ' A page is normally requested for the next A front, unless the
                                ' marker test below withdraws it.
                                e.HasMorePages = True

                                ' With the vatue.--- marker present, the job stops after this
                                ' back side, and koniec_wydruku is cleared so the next front
                                ' page also ends its job.
                                If File.Exists("vatue.---") Then
                                    e.HasMorePages = False
                                    koniec_wydruku = False
                                Else
                                    e.HasMorePages = True

                                End If

                                Exit Sub

                            Else
                                ' All A attachments are done. Clearing vat_ue_a makes later
                                ' calls skip the A block, and the next page belongs to B, or
                                ' to C when there is no B.
                                vat_ue_a = ""
                                ' The next A, B or C block will start from a front side.
                                strona = "1"
                                ' False unless a B or C attachment is found below.
                                e.HasMorePages = False

                                ' A B attachment follows, so another page is needed. The B
                                ' block starts with strona = 1, its front side.
                                If vat_ue_b <> "" Then
                                    ' A count of "0" is treated like no B pages, and the code
                                    ' moves on to the C test.
                                    If Convert.ToInt16(vat_ue_b) > 0 Then
                                        e.HasMorePages = True

                                        If File.Exists("vatue.---") Then
                                            e.HasMorePages = False
                                            koniec_wydruku = False
                                        Else
                                            e.HasMorePages = True

                                        End If

                                        ' Leaving here keeps the B and C blocks from running in
                                        ' this call. The next call enters the B block with strona
                                        ' "1".
                                        Exit Sub

                                    End If

                                End If

                                ' No B pages: C follows directly after the last A attachment.
                                If vat_ue_c <> "" Then
                                    ' Reached only when there are no B pages. The C count is then
                                    ' checked the same way.
                                    If Convert.ToInt16(vat_ue_c) > 0 Then
                                        ' As for B, a page is requested for the first C front,
                                        ' unless the marker test below withdraws it.
                                        e.HasMorePages = True

                                        If File.Exists("vatue.---") Then
                                            e.HasMorePages = False
                                            koniec_wydruku = False
                                        Else
                                            e.HasMorePages = True

                                        End If

                                        ' The next call skips the A and B blocks, because vat_ue_a
                                        ' is "" and there are no B pages, and goes to the C front.
                                        Exit Sub

                                    End If

                                End If

                            End If


                        End If
                    End If

                End If

            End If

        End If

        ' VAT-UE/B pages. While A pages are still due, the A block above exits before reaching
        ' this point.
        If vat_ue_b <> "" Then
            If Convert.ToInt16(vat_ue_b) > 0 Then

                ' The turn-the-sheet prompt for the back side of a VAT-UE/B attachment.
                If File.Exists("vatue.---") Then

                    ' The same prompt test as the other forms, applied to the B sides.
                    If strona Mod 2 = 0 Then
                        MessageBox.Show("Odwróć stronę w drukarce", "Drukarka bez duplexu", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If


                ' The header repeats the main form's top and leaves yPosition at 46.
                yPosition = 20

                tresc = "POLTAX"

                e.Graphics.DrawString(tresc, F_11, Brushes.Black, rekord_start, yPosition, New StringFormat)
                tresc = "POLA JASNE WYPEŁNIA PODATNIK, POLA CIEMNE WYPEŁNIA URZĄD SKARBOWY. WYPEŁNIAĆ NA MASZYNIE, KOMPUTEROWO LUB RĘCZNIE, DUŻYMI,"
                e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 70, yPosition, New StringFormat)
                yPosition = yPosition + 8
                tresc = "DRUKOWANYMI LITERAMI, CZARNYM LUB NIEBIESKIM KOLOREM. PRZED WYPEŁNIENIEM ZAPOZNAĆ SIĘ Z OBJAŚNIENIAMI."
                e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 70, yPosition + 1, New StringFormat)
                yPosition = yPosition + 13


                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 728, 1)
                yPosition = yPosition + 5
                ' Front of a VAT-UE/B attachment, the same layout as VAT-UE/A with the B title
                ' and note.
                If strona = 1 Then

                    ' The NIP strip is identical to the VAT-UE/A front.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 318, 30)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), rekord_start + 318, yPosition, 178, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 318, yPosition, 178, 30)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), rekord_start + 318 + 178, yPosition, 70, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 318 + 178, yPosition, 70, 30)

                    tresc = "1. Identyfikator podatkowy NIP podatnika"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 4, yPosition, New StringFormat)
                    tresc = "2. Nr dokumentu"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 321, yPosition, New StringFormat)
                    tresc = "3. Status"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 321 + 178, yPosition, New StringFormat)

                    tresc = "PL"
                    e.Graphics.DrawString(tresc, F_11B, Brushes.Black, rekord_start + 38, yPosition + 11, New StringFormat)
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 67, yPosition + 27, rekord_start + 267, yPosition + 27)
                    For i6 As Integer = 0 To 10
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 67 + (i6 * 20), yPosition + 27 - 3, rekord_start + 67 + (i6 * 20), yPosition + 27)

                    Next

                    ' nip_dok comes from this call's RAP_UE0 read, so it is available on every B
                    ' front.
                    If Len(nip_dok) > 0 Then
                        nip_dok = tylko_cyfry(nip_dok)
                    End If

                    For i7 As Integer = 1 To Len(nip_dok)

                        tresc = Mid(nip_dok, i7, 1)
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 70 + ((i7 - 1) * 20), yPosition + 10, New StringFormat)
                    Next


                    yPosition = yPosition + 30
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(128, 128, 255)), rekord_start, yPosition, 728, 100)
                    tresc = "VAT-UE/B"
                    ' The B symbol takes the same place in the band as "VAT-UE/A".
                    e.Graphics.DrawString(tresc, F_14B, Brushes.Black, rekord_start + 10, yPosition + 10, New StringFormat)


                    'unia
                    Dim asm As Assembly = Assembly.GetExecutingAssembly()
                    Dim myBmp As New Bitmap(asm.GetManifestResourceStream("vatue.eu_stars.gif"))
                    e.Graphics.DrawImage(myBmp, New Rectangle(106, 102, 74, 74))


                    tresc = "INFORMACJA O WEWNĄTRZWSPÓLNOTOWYCH"
                    e.Graphics.DrawString(tresc, F_11B, Brushes.Black, rekord_start + 190, yPosition + 10, New StringFormat)

                    tresc = "NABYCIACH TOWARÓW"
                    ' The second title line starts at 275, 5 right of the A title's 270.
                    e.Graphics.DrawString(tresc, F_11B, Brushes.Black, rekord_start + 275, yPosition + 26, New StringFormat)

                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 213, yPosition + 67, 98, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 213, yPosition + 67, 98, 30)
                    tresc = "LUB"
                    e.Graphics.DrawString(tresc, F_10B, Brushes.Black, rekord_start + 322, yPosition + 82, New StringFormat)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 366, yPosition + 67, 77, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 366, yPosition + 67, 77, 30)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 443, yPosition + 67, 116, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 443, yPosition + 67, 116, 30)
                    ' The field 7 box is placed as on VAT-UE/A, 586 to 684, for the B counter.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 586, yPosition + 67, 98, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 586, yPosition + 67, 98, 30)
                    tresc = "4. Miesiąc"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 216, yPosition + 67, New StringFormat)
                    tresc = "5. Kwartał"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 369, yPosition + 67, New StringFormat)
                    tresc = "6. Rok"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 446, yPosition + 67, New StringFormat)
                    tresc = "7. Numer załącznika"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 587, yPosition + 67, New StringFormat)

                    e.Graphics.DrawLine(cPenCienki, rekord_start + 240, yPosition + 94, rekord_start + 240 + 40, yPosition + 94)
                    For i6 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 240 + (i6 * 20), yPosition + 94 - 3, rekord_start + 240 + (i6 * 20), yPosition + 94)

                    Next

                    e.Graphics.DrawLine(cPenCienki, rekord_start + 394, yPosition + 94, rekord_start + 394 + 20, yPosition + 94)
                    For i6 As Integer = 0 To 1
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 394 + (i6 * 20), yPosition + 94 - 3, rekord_start + 394 + (i6 * 20), yPosition + 94)

                    Next

                    e.Graphics.DrawLine(cPenCienki, rekord_start + 460, yPosition + 94, rekord_start + 460 + 80, yPosition + 94)
                    For i6 As Integer = 0 To 4
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 460 + (i6 * 20), yPosition + 94 - 3, rekord_start + 460 + (i6 * 20), yPosition + 94)

                    Next

                    ' The same month-over-quarter rule as the other fronts.
                    If Len(miesiac) > 0 Then
                        If miesiac <> "0" Then
                            tresc = (miesiac)

                            If Len(tresc) = 1 Then
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 263, yPosition + 77, New StringFormat)
                            Else
                                tresc = Mid((miesiac), 1, 1)
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 243, yPosition + 77, New StringFormat)
                                tresc = Mid((miesiac), 2, 1)
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 263, yPosition + 77, New StringFormat)

                            End If
                            kwartal = ""
                        End If

                    End If

                    tresc = (kwartal)
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 397, yPosition + 77, New StringFormat)


                    For i7 As Integer = 1 To Len(rok)

                        tresc = Mid((rok), i7, 1)
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 463 + ((i7 - 1) * 20), yPosition + 77, New StringFormat)
                    Next
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 615, yPosition + 94, rekord_start + 615 + 40, yPosition + 94)
                    For i6 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 615 + (i6 * 20), yPosition + 94 - 3, rekord_start + 615 + (i6 * 20), yPosition + 94)

                    Next

                    ' vat_ue_b_licznik is drawn like the A counter: one digit at 637, two at 617
                    ' and 637.
                    tresc = (vat_ue_b_licznik)

                    If Len(tresc) = 1 Then
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 637, yPosition + 77, New StringFormat)
                    Else
                        e.Graphics.DrawString(Mid(tresc, 1, 1), F_12, Brushes.Black, rekord_start + 617, yPosition + 77, New StringFormat)
                        e.Graphics.DrawString(Mid(tresc, 2, 1), F_12, Brushes.Black, rekord_start + 637, yPosition + 77, New StringFormat)
                    End If


                    yPosition = yPosition + 100
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition, 728, 35)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 728, 35)
                    tresc = "Formularz może być składany jedynie jako załącznik do formularza VAT-UE."
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 5, yPosition + 6, New StringFormat)
                    tresc = "Wypełnia się tylko w przypadku, gdy liczba kontrahentów (dostawców) przekracza liczbę wierszy przeznaczonych do ich wpisywania w części D formularza VAT-UE."
                    ' The note points to part D of the main form, the section whose rows B
                    ' continues.
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 5, yPosition + 18, New StringFormat)
                    yPosition = yPosition + 35


                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)


                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 122)
                    ' Section A again, 216 to 338, the same as on the A front.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 122)

                    tresc = "A. DANE IDENTYFIKACYJNE PODATNIKA"
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)
                    tresc = "* - dotyczy podmiotów niebędących osobami fizycznymi"
                    e.Graphics.DrawString(tresc, F_8, Brushes.Black, rekord_start + 32, yPosition + 23, New StringFormat)
                    tresc = "**- dotyczy podmiotów będących osobami fizycznymi"
                    e.Graphics.DrawString(tresc, F_8, Brushes.Black, rekord_start + 360, yPosition + 23, New StringFormat)

                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 37, 697, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 37, 697, 30)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 37 + 30, 697, 60)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 37 + 30, 697, 60)

                    tresc = "8. Rodzaj podatnika"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 37, New StringFormat)
                    tresc = "(zaznaczyć właściwy kwadrat):"
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 125, yPosition + 37, New StringFormat)

                    e.Graphics.DrawRectangle(cPenSredni, rekord_start + 190, yPosition + 51, 12, 12)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 190 - 1, yPosition + 51 - 1, 12, 12)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 190 - 1, yPosition + 51 - 1, 12, 12)

                    e.Graphics.DrawRectangle(cPenSredni, rekord_start + 540, yPosition + 51, 12, 12)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 540 - 1, yPosition + 51 - 1, 12, 12)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 540 - 1, yPosition + 51 - 1, 12, 12)

                    tresc = "1. podatnik niebędący osobą fizyczną"
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 205, yPosition + 54, New StringFormat)
                    tresc = "2. osoba fizyczna"
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 555, yPosition + 54, New StringFormat)

                    tresc = "X"
                    ' The same field 8 choice as on the other fronts.
                    If osoba_fiz Then

                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 536, yPosition + 47, New StringFormat)
                    Else
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 186, yPosition + 47, New StringFormat)
                    End If


                    tresc = "9. Nazwa pełna, REGON * / Nazwisko, pierwsze imię, data urodzenia **"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 37 + 30, New StringFormat)

                    tresc = (nazwa_firmy)
                    Dim rectF1 As New RectangleF(rekord_start + 42, yPosition + 78, 680, 46)
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rectF1)
                    e.Graphics.DrawRectangle(Pens.White, Rectangle.Round(rectF1))


                    yPosition = yPosition + 127


                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)

                    ' 23 rows again: 715 from y 338, so the grid ends at 1053.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 710)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 710)

                    tresc = "B. INFORMACJA O WEWNĄTRZWSPÓLNOTOWYCH NABYCIACH TOWARÓW"
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)

                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28, 66, 35)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 28, 289, 35)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 28, 232, 35)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + 28, 110, 35)

                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28 + 35, 66, 8)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 28 + 35, 289, 8)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 28 + 35, 232, 8)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + 28 + 35, 110, 8)

                    tresc = "Kod"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 50, yPosition + 31, New StringFormat)
                    tresc = "kraju"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 47, yPosition + 44, New StringFormat)
                    tresc = "Numer Identyfikacyjny VAT kontrahenta"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 133, yPosition + 37, New StringFormat)
                    tresc = "Kwota transakcji w zł"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 440, yPosition + 37, New StringFormat)
                    tresc = "Transakcje"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 641, yPosition + 31, New StringFormat)
                    tresc = "trójstronne"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 641, yPosition + 44, New StringFormat)

                    e.Graphics.DrawString("a", F_7B, Brushes.Black, rekord_start + 60, yPosition + 61, New StringFormat)
                    e.Graphics.DrawString("b", F_7B, Brushes.Black, rekord_start + 230, yPosition + 61, New StringFormat)
                    e.Graphics.DrawString("c", F_7B, Brushes.Black, rekord_start + 500, yPosition + 61, New StringFormat)
                    e.Graphics.DrawString("d", F_7B, Brushes.Black, rekord_start + 670, yPosition + 61, New StringFormat)

                    ' 23 front rows for each B attachment.
                    For i3 As Integer = 0 To 22

                        If i3 < 9 Then
                            e.Graphics.DrawString((i3 + 1).ToString, F_9, Brushes.Black, rekord_start + 13, yPosition + 79 + (i3 * 28), New StringFormat)
                        Else
                            e.Graphics.DrawString((i3 + 1).ToString, F_9, Brushes.Black, rekord_start + 7, yPosition + 79 + (i3 * 28), New StringFormat)

                        End If

                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 71 + (i3 * 28), 66, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66, yPosition + 71 + (i3 * 28), 289, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289, yPosition + 71 + (i3 * 28), 232, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289 + 232, yPosition + 71 + (i3 * 28), 110, 28)

                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 71 + (i3 * 28), 66, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 71 + (i3 * 28), 289, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + 71 + (i3 * 28), 232, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + 71 + (i3 * 28), 110, 28)
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 43, yPosition + 96 + (i3 * 28), rekord_start + 43 + 40, yPosition + 96 + (i3 * 28))

                        For i4 As Integer = 0 To 2
                            e.Graphics.DrawLine(cPenCienki, rekord_start + 43 + (i4 * 20), yPosition + 96 - 3 + (i3 * 28), rekord_start + 43 + (i4 * 20), yPosition + 96 + (i3 * 28))

                        Next

                        e.Graphics.DrawRectangle(cPenSredni, rekord_start + 670, yPosition + 81 + (i3 * 28), 12, 12)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 670 - 1, yPosition + 81 - 1 + (i3 * 28), 12, 12)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 670 - 1, yPosition + 81 - 1 + (i3 * 28), 12, 12)

                    Next

                    If File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") Then
                        Dim cmd_vat_ue As OleDbCommand = New OleDbCommand("select count(*) from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='I'  ;", xcn_start)
                        ii = cmd_vat_ue.ExecuteScalar()
                        If ii > 0 Then

                            Dim cmd_vat_ue1 As OleDbCommand = New OleDbCommand("select * from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='I'  ;", xcn_start)
                            dtr_start_nr = cmd_vat_ue1.ExecuteReader()


                            Dim j1 As Short = 0
                            While dtr_start_nr.Read()
                                Dim nip_kraj, regon, kwota, x As String


                                If j1 >= 12 + ((Convert.ToInt16(vat_ue_b_licznik) - 1) * 59) Then

                                    nip_kraj = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nip_kraj")))
                                    regon = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("regon")))
                                    kwota = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("kwota")))
                                    x = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("x")))


                                    For i1 As Integer = 1 To Len(nip_kraj)
                                        tresc = Mid(nip_kraj, i1, 1)
                                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 44 + ((i1 - 1) * 20), yPosition + 78 + ((j1 - 12 - ((Convert.ToInt16(vat_ue_b_licznik) - 1) * 59)) * 28), New StringFormat)
                                    Next

                                    tresc = (regon)
                                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 100, yPosition + 78 + ((j1 - 12 - ((Convert.ToInt16(vat_ue_b_licznik) - 1) * 59)) * 28), New StringFormat)

                                    tresc = (kwota)
                                    ' The amount ends at 642, as on the A front and in part D.
                                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 610, yPosition + 78 + ((j1 - 12 - ((Convert.ToInt16(vat_ue_b_licznik) - 1) * 59)) * 28), format_prawy)
                                    tresc = (x)
                                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 666, yPosition + 77 + ((j1 - 12 - ((Convert.ToInt16(vat_ue_b_licznik) - 1) * 59)) * 28), New StringFormat)
                                End If


                                j1 += 1
                                ' 23 front rows, j1 12 through 34 for the first attachment.
                                ' The back of the same attachment resumes at 35.
                                If j1 > 34 + ((Convert.ToInt16(vat_ue_b_licznik) - 1) * 59) Then
                                    Exit While
                                End If

                            End While


                        End If
                        dtr_start_nr.Close()

                    End If

                    ' Front-side footer for the B attachment, on the right.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 580, 1077, 95, 22)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 580 + 95, 1077, 50, 22)

                    tresc = "VAT-UE/B"
                    ' The B footer matches the A front footer, with the symbol at 582.
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 582, 1079, New StringFormat)
                    tresc = "(3)"
                    e.Graphics.DrawString(tresc, F_5, Brushes.Black, rekord_start + 662, 1088, New StringFormat)
                    tresc = "1"
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 690, 1079, New StringFormat)
                    tresc = "/2"
                    e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 700, 1086, New StringFormat)


                    ' Stored as text, like the A front's "2". The back test strona = "2" compares
                    ' it as a string.
                    strona = "2"
                    ' As for the main form, koniec_wydruku decides whether the back of this B
                    ' attachment follows in the same job.
                    If koniec_wydruku = False Then
                        e.HasMorePages = False

                    Else

                        e.HasMorePages = True

                    End If
                    ' Leaving here keeps the C block from running in this call.
                    Exit Sub


                Else

                    ' Back side of VAT-UE/B, laid out like the back of VAT-UE/A.
                    If strona = "2" Then
                        ' False until the continuation logic at the end of this side decides
                        ' otherwise.
                        e.HasMorePages = False
                        ' 36 continuation rows × 28 = 1008, labels 24 to 59.
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition, 728, 1008)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 728, 1008)

                        ' 36 rows, i3 0 to 35, labelled 24 to 59 as on the A back.
                        For i3 As Integer = 0 To 35

                            e.Graphics.DrawString((i3 + 24).ToString, F_9, Brushes.Black, rekord_start + 7, yPosition + 8 + (i3 * 28), New StringFormat)
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + (i3 * 28), 66, 28)
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66, yPosition + (i3 * 28), 289, 28)
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289, yPosition + (i3 * 28), 232, 28)
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289 + 232, yPosition + (i3 * 28), 110, 28)

                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + (i3 * 28), 66, 28)
                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + (i3 * 28), 289, 28)
                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289, yPosition + (i3 * 28), 232, 28)
                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 232, yPosition + (i3 * 28), 110, 28)

                            e.Graphics.DrawLine(cPenCienki, rekord_start + 43, yPosition + 25 + (i3 * 28), rekord_start + 43 + 40, yPosition + 25 + (i3 * 28))

                            For i4 As Integer = 0 To 2
                                e.Graphics.DrawLine(cPenCienki, rekord_start + 43 + (i4 * 20), yPosition + 25 - 3 + (i3 * 28), rekord_start + 43 + (i4 * 20), yPosition + 25 + (i3 * 28))

                            Next

                            e.Graphics.DrawRectangle(cPenSredni, rekord_start + 670, yPosition + 10 + (i3 * 28), 12, 12)
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 670 - 1, yPosition + 10 - 1 + (i3 * 28), 12, 12)
                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 670 - 1, yPosition + 10 - 1 + (i3 * 28), 12, 12)

                        Next

                        If File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") Then
                            Dim cmd_vat_ue As OleDbCommand = New OleDbCommand("select count(*) from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='I'  ;", xcn_start)
                            ii = cmd_vat_ue.ExecuteScalar()
                            If ii > 5 Then
                                Dim cmd_vat_ue1 As OleDbCommand = New OleDbCommand("select * from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='I'  ;", xcn_start)
                                dtr_start_nr = cmd_vat_ue1.ExecuteReader()


                                Dim j1 As Short = 0
                                While dtr_start_nr.Read()
                                    Dim nip_kraj, regon, kwota, x As String


                                    ' Back of VAT-UE/B: j1 35 to 70 for the first attachment,
                                    ' leaving 71 as the first row of the next one.
                                    If j1 >= 35 + ((Convert.ToInt16(vat_ue_b_licznik) - 1) * 59) Then

                                        ' Only records in this back side's range are fetched.
                                        nip_kraj = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nip_kraj")))
                                        regon = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("regon")))
                                        kwota = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("kwota")))
                                        x = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("x")))

                                        For i1 As Integer = 1 To Len(nip_kraj)
                                            tresc = Mid(nip_kraj, i1, 1)
                                            ' As on the other back sides, j1 = 35 lands at
                                            ' yPosition + 35 - 28 = yPosition + 7, the top row,
                                            ' which is labelled 24.
                                            e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 44 + ((i1 - 1) * 20), yPosition + 35 + ((j1 - 36 - ((Convert.ToInt16(vat_ue_b_licznik) - 1) * 59)) * 28), New StringFormat)
                                        Next

                                        tresc = (regon)
                                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 100, yPosition + 35 + ((j1 - 36 - ((Convert.ToInt16(vat_ue_b_licznik) - 1) * 59)) * 28), New StringFormat)

                                        tresc = (kwota)
                                        ' The amount ends at 642, as on the B front.
                                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 610, yPosition + 35 + ((j1 - 36 - ((Convert.ToInt16(vat_ue_b_licznik) - 1) * 59)) * 28), format_prawy)
                                        tresc = (x)
                                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 666, yPosition + 34 + ((j1 - 36 - ((Convert.ToInt16(vat_ue_b_licznik) - 1) * 59)) * 28), New StringFormat)
                                    End If


                                    j1 += 1
                                    ' 36 rows on this back side. 23 + 36 = 59, the divisor
                                    ' used for vat_ue_b.
                                    If j1 > 70 + ((Convert.ToInt16(vat_ue_b_licznik) - 1) * 59) Then
                                        Exit While
                                    End If

                                End While

                            End If
                            dtr_start_nr.Close()
                        End If

                        ' Back-side footer for the B attachment, on the left.
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 5, 1077, 95, 22)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 5 + 95, 1077, 50, 22)

                        tresc = "VAT-UE/B"
                        ' The B back footer sits at the left margin: symbol at 6, "(3)" at 87,
                        ' side "2" at 115.
                        e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 6, 1079, New StringFormat)
                        tresc = "(3)"
                        e.Graphics.DrawString(tresc, F_5, Brushes.Black, rekord_start + 87, 1088, New StringFormat)
                        tresc = "2"
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 115, 1079, New StringFormat)
                        tresc = "/2"
                        e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 125, 1086, New StringFormat)


                        ' As for A, the counter and total must both be set before they are
                        ' compared.
                        If Len(vat_ue_b_licznik) > 0 And Len(vat_ue_b) > 0 Then
                            ' As on the A back, koniec_wydruku is reset here and may be cleared
                            ' again by the marker test below.
                            koniec_wydruku = True
                            ' More B attachments remain: the counter advances and the next
                            ' call draws another B front.
                            If Convert.ToInt16(vat_ue_b_licznik) < Convert.ToInt16(vat_ue_b) Then
                                ' For example, "1" becomes "2". The front range then starts at 12
                                ' + 59 = 71 and the back range at 35 + 59 = 94.
                                vat_ue_b_licznik = Convert.ToString(Convert.ToInt16(vat_ue_b_licznik) + 1)
                                ' Text "1", so the next call selects the B front.
                                strona = "1"
                                e.HasMorePages = True

                                ' Single-sided handling: the job stops after this back side,
                                ' and the next front also stops after itself.
                                If File.Exists("vatue.---") Then
                                    e.HasMorePages = False
                                    koniec_wydruku = False
                                Else
                                    e.HasMorePages = True

                                End If
                                Exit Sub

                            Else
                                ' The last B attachment is done. Clearing vat_ue_b stops later
                                ' calls from entering the B block.
                                vat_ue_b = ""
                                ' The C block, if it runs, starts from a front side.
                                strona = "1"
                                ' False unless a C count is found below.
                                e.HasMorePages = False

                                ' VAT-UE/C pages follow the last B attachment on the next
                                ' page.
                                If vat_ue_c <> "" Then
                                    ' A count of "0" leaves no C pages and the job ends.
                                    If Convert.ToInt16(vat_ue_c) > 0 Then
                                        e.HasMorePages = True

                                        If File.Exists("vatue.---") Then
                                            e.HasMorePages = False
                                            koniec_wydruku = False
                                        Else
                                            e.HasMorePages = True

                                        End If


                                        ' The next call skips the A and B blocks, both now empty,
                                        ' and draws the C front.
                                        Exit Sub

                                    End If

                                End If

                            End If


                        End If
                    End If

                End If

            End If

        End If

        ' VAT-UE/C pages, the last kind printed. The B and A blocks above exit first while
        ' their pages are still due.
        If vat_ue_c <> "" Then
            ' vat_ue_c was computed from the W count in part E of the main form back. It must hold
            ' digits here.
            If Convert.ToInt16(vat_ue_c) > 0 Then

                ' The turn-the-sheet prompt for the back side of a VAT-UE/C attachment.
                If File.Exists("vatue.---") Then

                    ' The same prompt test as the other forms, applied to the C sides.
                    If strona Mod 2 = 0 Then
                        MessageBox.Show("Odwróć stronę w drukarce", "Drukarka bez duplexu", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If


                ' The header repeats the main form's top and leaves yPosition at 46.
                yPosition = 20

                tresc = "POLTAX"

                e.Graphics.DrawString(tresc, F_11, Brushes.Black, rekord_start, yPosition, New StringFormat)
                tresc = "POLA JASNE WYPEŁNIA PODATNIK, POLA CIEMNE WYPEŁNIA URZĄD SKARBOWY. WYPEŁNIAĆ NA MASZYNIE, KOMPUTEROWO LUB RĘCZNIE, DUŻYMI,"
                e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 70, yPosition, New StringFormat)
                yPosition = yPosition + 8
                tresc = "DRUKOWANYMI LITERAMI, CZARNYM LUB NIEBIESKIM KOLOREM. PRZED WYPEŁNIENIEM ZAPOZNAĆ SIĘ Z OBJAŚNIENIAMI."
                e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 70, yPosition + 1, New StringFormat)
                yPosition = yPosition + 13


                e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 728, 1)
                yPosition = yPosition + 5
                ' Front of a VAT-UE/C attachment. Its table has no triangular column and holds
                ' 21 rows.
                If strona = 1 Then

                    ' The NIP strip is identical to the other attachment fronts.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 318, 30)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), rekord_start + 318, yPosition, 178, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 318, yPosition, 178, 30)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(192, 192, 192)), rekord_start + 318 + 178, yPosition, 70, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 318 + 178, yPosition, 70, 30)

                    tresc = "1. Identyfikator podatkowy NIP podatnika"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 4, yPosition, New StringFormat)
                    tresc = "2. Nr dokumentu"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 321, yPosition, New StringFormat)
                    tresc = "3. Status"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 321 + 178, yPosition, New StringFormat)

                    tresc = "PL"
                    e.Graphics.DrawString(tresc, F_11B, Brushes.Black, rekord_start + 38, yPosition + 11, New StringFormat)
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 67, yPosition + 27, rekord_start + 267, yPosition + 27)
                    For i6 As Integer = 0 To 10
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 67 + (i6 * 20), yPosition + 27 - 3, rekord_start + 67 + (i6 * 20), yPosition + 27)

                    Next

                    ' nip_dok comes from this call's RAP_UE0 read.
                    If Len(nip_dok) > 0 Then
                        nip_dok = tylko_cyfry(nip_dok)
                    End If

                    For i7 As Integer = 1 To Len(nip_dok)

                        tresc = Mid(nip_dok, i7, 1)
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 70 + ((i7 - 1) * 20), yPosition + 10, New StringFormat)
                    Next


                    yPosition = yPosition + 30
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(128, 128, 255)), rekord_start, yPosition, 728, 100)
                    tresc = "VAT-UE/C"
                    ' The C symbol takes the same place in the band as the A and B symbols.
                    e.Graphics.DrawString(tresc, F_14B, Brushes.Black, rekord_start + 10, yPosition + 10, New StringFormat)


                    'unia
                    Dim asm As Assembly = Assembly.GetExecutingAssembly()
                    Dim myBmp As New Bitmap(asm.GetManifestResourceStream("vatue.eu_stars.gif"))
                    e.Graphics.DrawImage(myBmp, New Rectangle(106, 102, 74, 74))


                    tresc = "INFORMACJA O WEWNĄTRZWSPÓLNOTOWYM"
                    e.Graphics.DrawString(tresc, F_11B, Brushes.Black, rekord_start + 190, yPosition + 10, New StringFormat)

                    tresc = "ŚWIADCZENIU USŁUG"
                    ' The second title line starts at +28, 2 lower than the +26 used by the A and
                    ' B titles.
                    e.Graphics.DrawString(tresc, F_11B, Brushes.Black, rekord_start + 280, yPosition + 28, New StringFormat)

                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 213, yPosition + 67, 98, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 213, yPosition + 67, 98, 30)
                    tresc = "LUB"
                    e.Graphics.DrawString(tresc, F_10B, Brushes.Black, rekord_start + 322, yPosition + 82, New StringFormat)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 366, yPosition + 67, 77, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 366, yPosition + 67, 77, 30)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 443, yPosition + 67, 116, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 443, yPosition + 67, 116, 30)
                    ' The field 7 box is placed as on the other attachments, for the C counter.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 586, yPosition + 67, 98, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 586, yPosition + 67, 98, 30)
                    tresc = "4. Miesiąc"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 216, yPosition + 67, New StringFormat)
                    tresc = "5. Kwartał"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 369, yPosition + 67, New StringFormat)
                    tresc = "6. Rok"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 446, yPosition + 67, New StringFormat)
                    tresc = "7. Numer załącznika"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 587, yPosition + 67, New StringFormat)

                    e.Graphics.DrawLine(cPenCienki, rekord_start + 240, yPosition + 94, rekord_start + 240 + 40, yPosition + 94)
                    For i6 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 240 + (i6 * 20), yPosition + 94 - 3, rekord_start + 240 + (i6 * 20), yPosition + 94)

                    Next

                    e.Graphics.DrawLine(cPenCienki, rekord_start + 394, yPosition + 94, rekord_start + 394 + 20, yPosition + 94)
                    For i6 As Integer = 0 To 1
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 394 + (i6 * 20), yPosition + 94 - 3, rekord_start + 394 + (i6 * 20), yPosition + 94)

                    Next

                    e.Graphics.DrawLine(cPenCienki, rekord_start + 460, yPosition + 94, rekord_start + 460 + 80, yPosition + 94)
                    For i6 As Integer = 0 To 4
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 460 + (i6 * 20), yPosition + 94 - 3, rekord_start + 460 + (i6 * 20), yPosition + 94)

                    Next

                    ' The same month-over-quarter rule as the other fronts.
                    If Len(miesiac) > 0 Then
                        If miesiac <> "0" Then
                            tresc = (miesiac)

                            If Len(tresc) = 1 Then
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 263, yPosition + 77, New StringFormat)
                            Else
                                tresc = Mid((miesiac), 1, 1)
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 243, yPosition + 77, New StringFormat)
                                tresc = Mid((miesiac), 2, 1)
                                e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 263, yPosition + 77, New StringFormat)

                            End If
                            kwartal = ""
                        End If

                    End If

                    tresc = (kwartal)
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 397, yPosition + 77, New StringFormat)

                    For i7 As Integer = 1 To Len(rok)

                        tresc = Mid((rok), i7, 1)
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 463 + ((i7 - 1) * 20), yPosition + 77, New StringFormat)
                    Next
                    e.Graphics.DrawLine(cPenCienki, rekord_start + 615, yPosition + 94, rekord_start + 615 + 40, yPosition + 94)
                    For i6 As Integer = 0 To 2
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 615 + (i6 * 20), yPosition + 94 - 3, rekord_start + 615 + (i6 * 20), yPosition + 94)

                    Next

                    ' vat_ue_c_licznik is drawn like the A and B counters: one digit at 637, two
                    ' at 617 and 637.
                    tresc = (vat_ue_c_licznik)

                    If Len(tresc) = 1 Then
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 637, yPosition + 77, New StringFormat)
                    Else
                        e.Graphics.DrawString(Mid(tresc, 1, 1), F_12, Brushes.Black, rekord_start + 617, yPosition + 77, New StringFormat)
                        e.Graphics.DrawString(Mid(tresc, 2, 1), F_12, Brushes.Black, rekord_start + 637, yPosition + 77, New StringFormat)
                    End If


                    yPosition = yPosition + 100
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition, 728, 35)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 728, 35)
                    tresc = "Formularz może być składany jedynie jako załącznik do formularza VAT-UE."
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 5, yPosition + 6, New StringFormat)
                    tresc = "Wypełnia się tylko w przypadku, gdy liczba kontrahentów (usługobiorców) przekracza liczbę wierszy przeznaczonych do ich wpisywania w części E formularza VAT-UE."
                    ' The second note line is drawn in 6.5 pt at +19, against 7 pt at +18 on the A
                    ' and B notes.
                    e.Graphics.DrawString(tresc, F_65, Brushes.Black, rekord_start + 5, yPosition + 19, New StringFormat)
                    yPosition = yPosition + 35


                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)


                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 122)
                    ' Section A again, 216 to 338.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 122)

                    tresc = "A. DANE IDENTYFIKACYJNE PODATNIKA"
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)
                    tresc = "* - dotyczy podmiotów niebędących osobami fizycznymi"
                    e.Graphics.DrawString(tresc, F_8, Brushes.Black, rekord_start + 32, yPosition + 23, New StringFormat)
                    tresc = "**- dotyczy podmiotów będących osobami fizycznymi"
                    e.Graphics.DrawString(tresc, F_8, Brushes.Black, rekord_start + 360, yPosition + 23, New StringFormat)

                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 37, 697, 30)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 37, 697, 30)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 37 + 30, 697, 60)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 37 + 30, 697, 60)

                    tresc = "8. Rodzaj podatnika"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 37, New StringFormat)
                    tresc = "(zaznaczyć właściwy kwadrat):"
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 125, yPosition + 37, New StringFormat)

                    e.Graphics.DrawRectangle(cPenSredni, rekord_start + 190, yPosition + 51, 12, 12)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 190 - 1, yPosition + 51 - 1, 12, 12)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 190 - 1, yPosition + 51 - 1, 12, 12)

                    e.Graphics.DrawRectangle(cPenSredni, rekord_start + 540, yPosition + 51, 12, 12)
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 540 - 1, yPosition + 51 - 1, 12, 12)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 540 - 1, yPosition + 51 - 1, 12, 12)

                    tresc = "1. podatnik niebędący osobą fizyczną"
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 205, yPosition + 54, New StringFormat)
                    tresc = "2. osoba fizyczna"
                    e.Graphics.DrawString(tresc, F_7, Brushes.Black, rekord_start + 555, yPosition + 54, New StringFormat)

                    tresc = "X"
                    If osoba_fiz Then

                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 536, yPosition + 47, New StringFormat)
                    Else
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 186, yPosition + 47, New StringFormat)
                    End If


                    tresc = "9. Nazwa pełna, REGON * / Nazwisko, pierwsze imię, data urodzenia **"
                    e.Graphics.DrawString(tresc, F_7B, Brushes.Black, rekord_start + 32, yPosition + 37 + 30, New StringFormat)

                    ' nazwa_firmy is wrapped in the same 680 × 46 rectangle as on the other
                    ' fronts.
                    tresc = (nazwa_firmy)
                    Dim rectF1 As New RectangleF(rekord_start + 42, yPosition + 78, 680, 46)
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rectF1)
                    e.Graphics.DrawRectangle(Pens.White, Rectangle.Round(rectF1))


                    yPosition = yPosition + 127


                    ' The rule at 339 opens the 21-row grid.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 1, 728, 3)


                    ' 654 + 5 = 659 = 71 + 21 rows × 28. From y 338 the grid ends at 997.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition + 5, 728, 654)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition + 5, 728, 654)

                    tresc = "B. INFORMACJA O WEWNĄTRZWSPÓLNOTOWYM ŚWIADCZENIU USŁUG"
                    ' The title matches part E of the main form. Like part E, the table has no
                    ' triangular-transaction column.
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 10, yPosition + 6, New StringFormat)

                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28, 66, 35)
                    ' There is no column d, so column b widens by 110 to 399 and the three
                    ' columns still total 697 (66 + 399 + 232).
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 28, 399, 35)
                    ' 31 + 66 + 289 + 110 = 496, so column c runs from 496 to 728 relative to the
                    ' margin.
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 110, yPosition + 28, 232, 35)

                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 28 + 35, 66, 8)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 28 + 35, 399, 8)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 110, yPosition + 28 + 35, 232, 8)


                    tresc = "Kod"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 50, yPosition + 31, New StringFormat)
                    tresc = "kraju"
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 47, yPosition + 44, New StringFormat)
                    tresc = "Numer Identyfikacyjny VAT kontrahenta"
                    ' Headings b and c move right by 55 and 110 to follow the wider column b.
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 133 + 55, yPosition + 37, New StringFormat)
                    tresc = "Kwota transakcji w zł"
                    ' Headings b and c move right by 55 and 110 to stay over the shifted columns.
                    e.Graphics.DrawString(tresc, F_8B, Brushes.Black, rekord_start + 440 + 110, yPosition + 37, New StringFormat)

                    e.Graphics.DrawString("a", F_7B, Brushes.Black, rekord_start + 60, yPosition + 61, New StringFormat)
                    e.Graphics.DrawString("b", F_7B, Brushes.Black, rekord_start + 230 + 55, yPosition + 61, New StringFormat)
                    e.Graphics.DrawString("c", F_7B, Brushes.Black, rekord_start + 500 + 110, yPosition + 61, New StringFormat)


                    ' 21 front rows, matching the 21 records each C front takes.
                    For i3 As Integer = 0 To 20

                        ' Labels 1 to 21 number the front rows. The back continues at 22.
                        If i3 < 9 Then
                            e.Graphics.DrawString((i3 + 1).ToString, F_9, Brushes.Black, rekord_start + 13, yPosition + 79 + (i3 * 28), New StringFormat)
                        Else

                            e.Graphics.DrawString((i3 + 1).ToString, F_9, Brushes.Black, rekord_start + 7, yPosition + 79 + (i3 * 28), New StringFormat)
                        End If

                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + 71 + (i3 * 28), 66, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66, yPosition + 71 + (i3 * 28), 399, 28)
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289 + 110, yPosition + 71 + (i3 * 28), 232, 28)

                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + 71 + (i3 * 28), 66, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + 71 + (i3 * 28), 399, 28)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 110, yPosition + 71 + (i3 * 28), 232, 28)
                        e.Graphics.DrawLine(cPenCienki, rekord_start + 43, yPosition + 96 + (i3 * 28), rekord_start + 43 + 40, yPosition + 96 + (i3 * 28))

                        For i4 As Integer = 0 To 2
                            e.Graphics.DrawLine(cPenCienki, rekord_start + 43 + (i4 * 20), yPosition + 96 - 3 + (i3 * 28), rekord_start + 43 + (i4 * 20), yPosition + 96 + (i3 * 28))

                        Next

                    Next

                    If File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") Then
                        Dim cmd_vat_ue As OleDbCommand = New OleDbCommand("select count(*) from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='W'  ;", xcn_start)
                        ' W rows are counted again for this side. With none, the grid stays blank.
                        ii = cmd_vat_ue.ExecuteScalar()
                        If ii > 0 Then

                            Dim cmd_vat_ue1 As OleDbCommand = New OleDbCommand("select * from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='W'  ;", xcn_start)
                            ' Each C page reads the W rows from the first record and skips by
                            ' count.
                            dtr_start_nr = cmd_vat_ue1.ExecuteReader()


                            ' j1 counts W records from 0, the numbering part E used.
                            Dim j1 As Short = 0
                            While dtr_start_nr.Read()
                                Dim nip_kraj, regon, kwota As String


                                ' Same scheme as VAT-UE/A, with 54 rows per attachment.
                                ' vat_ue_c_licznik 1 draws j1 12 to 32, the 21 front rows.
                                ' Attachment 2 starts at 12 + 54 = 66.
                                If j1 >= 12 + ((Convert.ToInt16(vat_ue_c_licznik) - 1) * 54) Then

                                    ' Only the three columns this table shows are fetched. x has
                                    ' no column here.
                                    nip_kraj = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nip_kraj")))
                                    regon = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("regon")))
                                    kwota = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("kwota")))


                                    For i1 As Integer = 1 To Len(nip_kraj)
                                        tresc = Mid(nip_kraj, i1, 1)
                                        ' Same slot arithmetic as the other attachments: the
                                        ' slot is j1 minus this attachment's first j1, 28 per
                                        ' slot, text 7 below the cell top.
                                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 44 + ((i1 - 1) * 20), yPosition + 78 + ((j1 - 12 - ((Convert.ToInt16(vat_ue_c_licznik) - 1) * 54)) * 28), New StringFormat)
                                    Next

                                    tresc = (regon)
                                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 100, yPosition + 78 + ((j1 - 12 - ((Convert.ToInt16(vat_ue_c_licznik) - 1) * 54)) * 28), New StringFormat)

                                    tresc = (kwota)
                                    ' Column c spans 528 to 760 here. +720 ends the amount 8
                                    ' inside that edge.
                                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 610 + 110, yPosition + 78 + ((j1 - 12 - ((Convert.ToInt16(vat_ue_c_licznik) - 1) * 54)) * 28), format_prawy)

                                End If


                                ' j1 advances for every record read, drawn or skipped, so it
                                ' always equals the record's position among the W rows.
                                j1 += 1
                                ' 21 front rows, j1 12 through 32 for the first attachment.
                                ' The back side resumes at 33.
                                If j1 > 32 + ((Convert.ToInt16(vat_ue_c_licznik) - 1) * 54) Then
                                    Exit While
                                End If

                            End While


                        End If
                        dtr_start_nr.Close()

                    End If

                    '//////////////////////////////////////////
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 580, 1077, 95, 22)
                    e.Graphics.DrawRectangle(cPenRamki, rekord_start + 580 + 95, 1077, 50, 22)


                    tresc = "VAT-UE/C"
                    e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 582, 1079, New StringFormat)
                    ' The C footers print "(2)" where the A, B and main-form footers print "(3)".
                    tresc = "(2)"
                    e.Graphics.DrawString(tresc, F_5, Brushes.Black, rekord_start + 662, 1088, New StringFormat)
                    tresc = "1"
                    e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 690, 1079, New StringFormat)
                    tresc = "/2"
                    e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 700, 1086, New StringFormat)


                    ' The back of this C attachment is next. koniec_wydruku decides whether it
                    ' follows in the same job.
                    strona = "2"
                    ' As on the other fronts, koniec_wydruku decides whether the C back follows in
                    ' the same job.
                    If koniec_wydruku = False Then
                        e.HasMorePages = False

                    Else

                        e.HasMorePages = True

                    End If
                    ' Leaving here ends this call before the final Close lines below.
                    Exit Sub


                Else

                    ' Back side of VAT-UE/C, with the same three-column layout as its front.
                    If strona = "2" Then
                        ' False until the continuation logic at the end of this side decides
                        ' otherwise.
                        e.HasMorePages = False
                        ' 33 rows × 28 = 924 from y 46. The labels 22 to 54 continue the 21
                        ' rows on the front.
                        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(217, 217, 217)), rekord_start, yPosition, 728, 924)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start, yPosition, 728, 924)

                        ' 33 rows, i3 0 to 32, labelled 22 to 54.
                        For i3 As Integer = 0 To 32

                            ' All labels on this side have two digits, so all are drawn at x
                            ' 7.
                            e.Graphics.DrawString((i3 + 22).ToString, F_9, Brushes.Black, rekord_start + 7, yPosition + 8 + (i3 * 28), New StringFormat)
                            ' The back cells use the same three widths as the front, 66, 399 and
                            ' 232, so the columns line up.
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31, yPosition + (i3 * 28), 66, 28)
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66, yPosition + (i3 * 28), 399, 28)
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), rekord_start + 31 + 66 + 289 + 110, yPosition + (i3 * 28), 232, 28)

                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31, yPosition + (i3 * 28), 66, 28)
                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66, yPosition + (i3 * 28), 399, 28)
                            e.Graphics.DrawRectangle(cPenRamki, rekord_start + 31 + 66 + 289 + 110, yPosition + (i3 * 28), 232, 28)

                            e.Graphics.DrawLine(cPenCienki, rekord_start + 43, yPosition + 25 + (i3 * 28), rekord_start + 43 + 40, yPosition + 25 + (i3 * 28))

                            For i4 As Integer = 0 To 2
                                e.Graphics.DrawLine(cPenCienki, rekord_start + 43 + (i4 * 20), yPosition + 25 - 3 + (i3 * 28), rekord_start + 43 + (i4 * 20), yPosition + 25 + (i3 * 28))

                            Next

                        Next

                        If File.Exists(Application.StartupPath & "\" & sciezka_do_pliku & ".dbf") Then
                            Dim cmd_vat_ue As OleDbCommand = New OleDbCommand("select count(*) from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='W'  ;", xcn_start)
                            ii = cmd_vat_ue.ExecuteScalar()
                            ' As on the other back sides, the reader is opened only when more than
                            ' five W rows exist.
                            If ii > 5 Then

                                Dim cmd_vat_ue1 As OleDbCommand = New OleDbCommand("select * from `" & Application.StartupPath & "\" & sciezka_do_pliku & "` where e_i='W'  ;", xcn_start)
                                dtr_start_nr = cmd_vat_ue1.ExecuteReader()


                                ' j1 counts W records from 0 again.
                                Dim j1 As Short = 0
                                While dtr_start_nr.Read()
                                    Dim nip_kraj, regon, kwota As String


                                    ' The back of VAT-UE/C picks up at j1 33 and takes 33
                                    ' rows, through 65. 21 + 33 = 54, the divisor used for
                                    ' vat_ue_c.
                                    If j1 >= 33 + ((Convert.ToInt16(vat_ue_c_licznik) - 1) * 54) Then

                                        ' Only records in this back side's range are fetched.
                                        nip_kraj = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("nip_kraj")))
                                        regon = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("regon")))
                                        kwota = Convert.ToString(dtr_start_nr.GetValue(dtr_start_nr.GetOrdinal("kwota")))

                                        For i1 As Integer = 1 To Len(nip_kraj)
                                            tresc = Mid(nip_kraj, i1, 1)
                                            ' The -34 paired with the +35 base puts j1 = 33 at
                                            ' yPosition + 7, inside the top row of the back
                                            ' grid, which is labelled 22.
                                            e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 44 + ((i1 - 1) * 20), yPosition + 35 + ((j1 - 34 - ((Convert.ToInt16(vat_ue_c_licznik) - 1) * 54)) * 28), New StringFormat)
                                        Next

                                        tresc = (regon)
                                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 100, yPosition + 35 + ((j1 - 34 - ((Convert.ToInt16(vat_ue_c_licznik) - 1) * 54)) * 28), New StringFormat)

                                        tresc = (kwota)
                                        ' The amount ends 8 inside column c's right edge, the same
                                        ' +720 position as on the C front.
                                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 610 + 110, yPosition + 35 + ((j1 - 34 - ((Convert.ToInt16(vat_ue_c_licznik) - 1) * 54)) * 28), format_prawy)
                                    End If


                                    j1 += 1
                                    ' Ends at j1 65 for the first attachment, so the next one
                                    ' starts at 66, matching 12 + 54.
                                    If j1 > 65 + ((Convert.ToInt16(vat_ue_c_licznik) - 1) * 54) Then
                                        Exit While
                                    End If

                                End While

                            End If
                            dtr_start_nr.Close()
                        End If

                        ' The C back footer sits at the left margin: symbol at 6, "(2)" at 87,
                        ' side "2" at 115.
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 5, 1077, 95, 22)
                        e.Graphics.DrawRectangle(cPenRamki, rekord_start + 5 + 95, 1077, 50, 22)


                        tresc = "VAT-UE/C"
                        e.Graphics.DrawString(tresc, F_12B, Brushes.Black, rekord_start + 6, 1079, New StringFormat)
                        tresc = "(2)"
                        e.Graphics.DrawString(tresc, F_5, Brushes.Black, rekord_start + 87, 1088, New StringFormat)
                        tresc = "2"
                        e.Graphics.DrawString(tresc, F_12, Brushes.Black, rekord_start + 115, 1079, New StringFormat)
                        tresc = "/2"
                        e.Graphics.DrawString(tresc, F_6, Brushes.Black, rekord_start + 125, 1086, New StringFormat)


                        ' The same gate as on the A and B backs: both the counter and the count
                        ' must be set before they are compared.
                        If Len(vat_ue_c_licznik) > 0 And Len(vat_ue_c) > 0 Then
                            koniec_wydruku = True
                            ' More C attachments remain: the counter advances and the next
                            ' call draws another C front.
                            If Convert.ToInt16(vat_ue_c_licznik) < Convert.ToInt16(vat_ue_c) Then
                                ' For example, "1" becomes "2". The front range then starts at 12
                                ' + 54 = 66 and the back range at 33 + 54 = 87.
                                vat_ue_c_licznik = Convert.ToString(Convert.ToInt16(vat_ue_c_licznik) + 1)
                                ' Text "1", so the next call selects the C front.
                                strona = "1"
                                ' With the marker present the job ends after this page, and
                                ' koniec_wydruku is cleared for the next front.
                                If File.Exists("vatue.---") Then
                                    e.HasMorePages = False
                                    koniec_wydruku = False
                                Else
                                    e.HasMorePages = True

                                End If
                                Exit Sub

                            Else
                                ' The last C attachment is finished and nothing follows, so
                                ' the job ends after this page.
                                vat_ue_c = ""
                                ' strona returns to "1" after the last C back, so any later side
                                ' starts from a front.
                                strona = "1"
                                ' Nothing follows the last C attachment, so the job ends with this
                                ' page.
                                e.HasMorePages = False

                            End If


                        End If
                    End If

                End If

            End If

        End If

        ' Closes the reader assigned last in this call.
        dtr_start_nr.Close()
        ' Closes the connection opened at the start of this call. The next call opens a new one.
        xcn_start.Close()

    End Sub

End Module
