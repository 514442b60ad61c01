Imports System.IO
Imports System.Text
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf
Imports System.Drawing.Printing

Partial Public Class glowna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the whole declaration at sciezka_do_pliku into vx, email, tel and uz_skar. When
    ''' co_drukowac is "vat7", it then draws the two form pages into a new PDF, saves the PDF next
    ''' to the source file and ends the application. Both pages are drawn in one call, chained
    ''' through strona.
    ''' </summary>
    Private Sub druk_vat7(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' There are 561 slots, 0 to 560, each with a fixed meaning: 1 NIP, 4 month or quarter, 5
        ' year, 6 tax office, 7 purpose, 8 taxpayer kind, 9 name line, 10 to 69 the declaration
        ' fields, and 540 and 560 the extra refund ticks. All slots start as "", so an absent
        ' element prints nothing and IsNumeric on it is False.
        Dim vx(560) As String
        ' Besides clearing vx, i is the counter for every later For i loop in this method: the tag
        ' loop, the N0 pass and the comb ticks. The sender and e parameters are never read. The
        ' page content comes from the file at sciezka_do_pliku, from the class fields co_drukowac
        ' and strona, and from whether kwartal.txt and aaa.txt exist in the working directory.
        Dim i As Integer = 0
        ' Do with Loop Until tests only after the body, so slot 0 is cleared before any check
        ' runs. The loop stops when i becomes 561, after exactly 561 passes. That matches the
        ' upper bound of vx(560), so every slot from 0 to 560 is cleared and none outside the
        ' array is touched.
        Do
            vx(i) = ""
            i = i + 1
        Loop Until i > 560
        ' Far alignment makes each amount end at the x it is drawn at, so the numbers line up on
        ' the right.
        Dim sSFr As New XStringFormat()
        sSFr.Alignment = XStringAlignment.Far
        Dim sSFc As New XStringFormat()
        sSFc.Alignment = XStringAlignment.Center
        ' email and tel stay "" when their elements are absent, and then print blank.
        Dim email As String = ""
        Dim tel As String = ""

        ' uz_skar receives the value of the last p_ordzu element read. It is printed in the
        ' justification box of section F on page 2 exactly as read, with no wrapping, trimming or
        ' length check.
        Dim uz_skar As String = ""
        ' linia_czyt holds one file line at a time and is replaced by its trimmed form before any
        ' test runs. x2 receives the text cut from that line. od and don hold the zero-based
        ' positions of the first ">" and the first "</" that bound it.
        Dim linia_czyt As String = ""
        Dim x2 As String = ""
        Dim od, don As Integer
        od = 0
        don = 0
        ' Encoding.Default is the system ANSI code page. This StreamReader overload still honours
        ' a byte-order mark, so a UTF-8 file with a BOM is decoded as UTF-8, while one without a
        ' BOM is decoded as ANSI.
        Using input As New StreamReader(sciezka_do_pliku, System.Text.Encoding.Default)
            ' The first line is read before the loop so that the While test sees Nothing at once
            ' for an empty file and never enters the body. Each later line is read at the bottom
            ' of the loop, so every line is trimmed and tested exactly once.
            linia_czyt = input.ReadLine
            Do While Not linia_czyt Is Nothing
                ' Trimming puts the opening tag at position 1, which every prefix test below depends
                ' on. Indentation in the file is therefore harmless. On a line holding more than one
                ' element, only the first one is seen.
                linia_czyt = Trim(linia_czyt)
                ' All tests run on the lowercased line, so tag case is ignored, and each accepts the
                ' "etd:", "tns:" or unprefixed form. Each Mid length equals the literal's length, so
                ' "<nip>" does not match a longer tag name or a tag carrying attributes.
                If Mid(linia_czyt.ToLower, 1, 9) = "<etd:nip>" Or Mid(linia_czyt.ToLower, 1, 9) = "<tns:nip>" Or Mid(linia_czyt.ToLower, 1, 5) = "<nip>" Then
                    ' Every accepted opening tag starts at position 1 and contains no other ">",
                    ' so the first ">" on the line is the one that closes the opening tag. Text
                    ' after the closing tag on the same line is never looked at.
                    od = linia_czyt.IndexOf(">")
                    ' An empty element such as <nip></nip> gives od = 4 and don = 5, so the length
                    ' is 0 and the slot becomes "". A self-closing <nip/> does not match the
                    ' "<nip>" prefix at all, so it is skipped and the slot keeps its earlier
                    ' value.
                    don = linia_czyt.IndexOf("</")
                    ' The value is cut out between the first ">" and the first "</" on the same line.
                    ' IndexOf counts from 0 and Mid counts from 1, which is why the start is od + 2
                    ' and the length is don - od - 1. For "<nip>123</nip>", od = 4 and don = 8, so
                    ' Mid(line, 6, 3) gives "123". Every extraction below uses the same three steps,
                    ' so the value and both tags must sit on one line. With no "</" on the line, don
                    ' is -1, the length goes negative and Mid throws; End Using still closes the file.
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    ' A later NIP element replaces an earlier one. The raw text is kept here,
                    ' including any separators it carries. It passes through tylko_cyfry only when
                    ' page 1 draws the NIP comb, so vx(1) changes between reading and printing.
                    vx(1) = x2
                End If
                ' Month and quarter share slot 4, so whichever element comes later in the file wins.
                ' The title, the field-4 label and its comb follow kwartal.txt, not which of the two
                ' elements was read.
                If Mid(linia_czyt.ToLower, 1, 13) = "<tns:miesiac>" Or Mid(linia_czyt.ToLower, 1, 9) = "<miesiac>" Then
                    od = linia_czyt.IndexOf(">")
                    don = linia_czyt.IndexOf("</")
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    ' The month is stored exactly as written in the file. A one-character month is
                    ' padded with a space only at print time, and only when kwartal.txt is absent.
                    ' A value such as "03" stays two characters and fills both cells of the month
                    ' comb.
                    vx(4) = x2
                End If
                If Mid(linia_czyt.ToLower, 1, 9) = "<tns:rok>" Or Mid(linia_czyt.ToLower, 1, 5) = "<rok>" Then
                    od = linia_czyt.IndexOf(">")
                    don = linia_czyt.IndexOf("</")
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    ' The year is drawn one character per 16-point cell of a four-cell comb. A
                    ' four-digit year fills the comb exactly, and a longer value runs past its
                    ' right end with no check.
                    vx(5) = x2
                End If
                If Mid(linia_czyt.ToLower, 1, 13) = "<tns:kwartal>" Or Mid(linia_czyt.ToLower, 1, 9) = "<kwartal>" Then
                    od = linia_czyt.IndexOf(">")
                    don = linia_czyt.IndexOf("</")
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    vx(4) = x2
                End If
                If Mid(linia_czyt.ToLower, 1, 15) = "<tns:kodurzedu>" Or Mid(linia_czyt.ToLower, 1, 11) = "<kodurzedu>" Then
                    od = linia_czyt.IndexOf(">")
                    don = linia_czyt.IndexOf("</")
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    ' The code read from the file is passed through kody_urzedow, and the returned
                    ' text is what field 6 prints.
                    vx(6) = kody_urzedow(x2)
                End If
                ' The attribute form is listed separately because the "<tns:celzlozenia>" prefix
                ' cannot match a tag that carries attributes. Only the values "1" and "2" tick a box
                ' later.
                If Mid(linia_czyt.ToLower, 1, 17) = "<tns:celzlozenia>" Or Mid(linia_czyt.ToLower, 1, 27) = "<tns:celzlozenia poz=""p_7"">" Or Mid(linia_czyt.ToLower, 1, 13) = "<celzlozenia>" Then
                    ' The attribute form shows why the value is cut after the first ">". For
                    ' <tns:celzlozenia poz="p_7">1</tns:celzlozenia>, the opening tag is 27
                    ' characters long, so od = 26 and don = 28. Mid(line, 28, 1) then returns "1".
                    od = linia_czyt.IndexOf(">")
                    don = linia_czyt.IndexOf("</")
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    ' The value is kept verbatim and later compared with "1" and "2" as exact
                    ' strings. A value such as "01", or one with spaces inside the tags, ticks
                    ' neither box of field 7.
                    vx(7) = x2
                End If

                ' When both taxpayer elements appear, the later one decides field 8.
                If Mid(linia_czyt.ToLower, 1, 22) = "<tns:osobaniefizyczna>" Or Mid(linia_czyt.ToLower, 1, 18) = "<osobaniefizyczna>" Then
                    ' Only the opening tag is tested here, and nothing is cut from the line. The
                    ' presence of the element alone decides field 8, whatever it contains.
                    vx(8) = "1"
                End If
                If Mid(linia_czyt.ToLower, 1, 19) = "<tns:osobafizyczna>" Or Mid(linia_czyt.ToLower, 1, 15) = "<osobafizyczna>" Then
                    vx(8) = "2"
                End If
                ' Field 9 is built in file order. A full name or first name replaces the slot, a
                ' surname is put in front with a space, and a birth date is appended. First name A,
                ' surname B and date D give "B A D". A first name that comes after the surname
                ' overwrites it, and a surname with no first name leaves a trailing space.
                If Mid(linia_czyt.ToLower, 1, 16) = "<etd:pelnanazwa>" Or Mid(linia_czyt.ToLower, 1, 16) = "<tns:pelnanazwa>" Or Mid(linia_czyt.ToLower, 1, 12) = "<pelnanazwa>" Then
                    od = linia_czyt.IndexOf(">")
                    don = linia_czyt.IndexOf("</")
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    ' A full name replaces whatever field 9 held so far. A surname or birth date
                    ' that appeared before it in the file is therefore lost from the printed line.
                    vx(9) = x2
                End If
                If Mid(linia_czyt.ToLower, 1, 18) = "<etd:imiepierwsze>" Or Mid(linia_czyt.ToLower, 1, 14) = "<imiepierwsze>" Then
                    od = linia_czyt.IndexOf(">")
                    don = linia_czyt.IndexOf("</")
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    vx(9) = x2
                End If
                If Mid(linia_czyt.ToLower, 1, 14) = "<etd:nazwisko>" Or Mid(linia_czyt.ToLower, 1, 10) = "<nazwisko>" Then
                    od = linia_czyt.IndexOf(">")
                    don = linia_czyt.IndexOf("</")
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    vx(9) = x2 + " " + vx(9)
                End If
                If Mid(linia_czyt.ToLower, 1, 19) = "<etd:dataurodzenia>" Or Mid(linia_czyt.ToLower, 1, 15) = "<dataurodzenia>" Then
                    od = linia_czyt.IndexOf(">")
                    don = linia_czyt.IndexOf("</")
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    ' The date is appended with a leading space whatever came before it. A file
                    ' with a birth date D but no name elements therefore prints " D", starting
                    ' with a blank.
                    vx(9) = vx(9) + " " + x2
                End If

                If Mid(linia_czyt.ToLower, 1, 11) = "<etd:email>" Or Mid(linia_czyt.ToLower, 1, 11) = "<tns:email>" Or Mid(linia_czyt.ToLower, 1, 7) = "<email>" Then
                    od = linia_czyt.IndexOf(">")
                    don = linia_czyt.IndexOf("</")
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    ' A later email element replaces an earlier one. The address is printed in
                    ' section F at 11 points, right-aligned, with no check of its form.
                    email = x2
                End If
                If Mid(linia_czyt.ToLower, 1, 13) = "<etd:telefon>" Or Mid(linia_czyt.ToLower, 1, 13) = "<tns:telefon>" Or Mid(linia_czyt.ToLower, 1, 9) = "<telefon>" Then
                    od = linia_czyt.IndexOf(">")
                    don = linia_czyt.IndexOf("</")
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    ' As with email, the last telefon element read wins. It is printed as read, at
                    ' 12 points, right-aligned in its own cell of section F.
                    tel = x2
                End If
                If Mid(linia_czyt.ToLower, 1, 13) = "<tns:p_ordzu>" Or Mid(linia_czyt.ToLower, 1, 9) = "<p_ordzu>" Then
                    od = linia_czyt.IndexOf(">")
                    don = linia_czyt.IndexOf("</")
                    x2 = Mid(linia_czyt, od + 2, don - od - 1)
                    ' Only the last p_ordzu element is kept. Its text is not split or shortened
                    ' here, so whatever length it has reaches the single drawn line on page 2.
                    uz_skar = x2
                End If

                ' For every file line, all 60 field tags from p_10 to p_69 are tried, even though
                ' at most one can match the start of the line. After this loop i is 70. Every
                ' later loop assigns i again before using it, so that leftover value is never
                ' read.
                For i = 10 To 69
                    ' Here i always has two digits, so "<tns:p_NN>" is exactly 10 characters and
                    ' "<p_NN>" exactly 6. "<p_540>" and "<p_560>" never match "<p_54>" or "<p_56>",
                    ' because their sixth character is a digit and not ">".
                    If Mid(linia_czyt.ToLower, 1, 10) = "<tns:p_" & i.ToString + ">" Or Mid(linia_czyt.ToLower, 1, 6) = "<p_" & i.ToString + ">" Then
                        od = linia_czyt.IndexOf(">")
                        don = linia_czyt.IndexOf("</")
                        x2 = Mid(linia_czyt, od + 2, don - od - 1)
                        Dim liczba As String
                        liczba = x2.Replace(".", ",")
                        ' Text that is not numeric, including the "" from an empty element, is
                        ' skipped. The slot keeps its previous sum, or stays "" if nothing numeric
                        ' has arrived for that field yet.
                        If IsNumeric(liczba) Then
                            ' Amounts for the same field add up instead of replacing each other. A
                            ' second <p_20> is added to the first: "100.50" then "20" gives 120.5,
                            ' which N2 stores as "120,50" under a comma-decimal culture. A value that
                            ' is not numeric is ignored and leaves the slot unchanged.
                            vx(i) = Format(Convert.ToDouble(IIf(IsNumeric(vx(i)), vx(i), "0")) + Convert.ToDouble(liczba), "N2")
                        End If
                    End If
                    If Mid(linia_czyt.ToLower, 1, 11) = "<tns:p_540>" Or Mid(linia_czyt.ToLower, 1, 7) = "<p_540>" Then
                        od = linia_czyt.IndexOf(">")
                        don = linia_czyt.IndexOf("</")
                        x2 = Mid(linia_czyt, od + 2, don - od - 1)
                        Dim liczba As String
                        liczba = x2.Replace(".", ",")
                        ' A tick, set and not added: this test runs once for every i of the loop.
                        If IsNumeric(liczba) Then
                            vx(540) = Format(Convert.ToDouble(liczba), "N2")
                        End If
                    End If
                    If Mid(linia_czyt.ToLower, 1, 11) = "<tns:p_560>" Or Mid(linia_czyt.ToLower, 1, 7) = "<p_560>" Then
                        od = linia_czyt.IndexOf(">")
                        don = linia_czyt.IndexOf("</")
                        x2 = Mid(linia_czyt, od + 2, don - od - 1)
                        Dim liczba As String
                        liczba = x2.Replace(".", ",")
                        If IsNumeric(liczba) Then
                            vx(560) = Format(Convert.ToDouble(liczba), "N2")
                        End If
                    End If
                Next


                ' The next line is read only at the bottom of the loop. The loop ends when ReadLine
                ' returns Nothing at end of file, so an empty file leaves every slot "".
                linia_czyt = input.ReadLine()

            Loop


            ' All values are gathered before any drawing, so the reader can be closed here.
            input.Close()
        End Using


        ' The refund tick fields arrive as 1 but have already passed through N2, so both "1" and
        ' "1,00" are accepted. Either form becomes "X", which is what the grid in section E
        ' prints. Once they hold "X", 55 to 58 fail IsNumeric in the loop below. Slots 540 and 560
        ' lie outside 10 to 69, so any other value they hold keeps its two decimals.
        If vx(540) = "1" Or vx(540) = "1,00" Then vx(540) = "X"
        ' Slots 55 to 58 lie inside 10 to 69, so repeated elements for them were summed like
        ' amounts. Two <p_55>1</p_55> lines give 2, stored as "2,00" under a comma-decimal
        ' culture. That value matches neither form here, stays numeric, and is printed as "2" by
        ' the N0 step instead of as an X.
        If vx(55) = "1" Or vx(55) = "1,00" Then vx(55) = "X"
        If vx(56) = "1" Or vx(56) = "1,00" Then vx(56) = "X"
        If vx(560) = "1" Or vx(560) = "1,00" Then vx(560) = "X"
        If vx(57) = "1" Or vx(57) = "1,00" Then vx(57) = "X"
        If vx(58) = "1" Or vx(58) = "1,00" Then vx(58) = "X"
        ' Amounts print in whole złoty, and zero prints as an empty box. The values "0,00" (N2
        ' output), "0.00" and "0" are blanked, and every other number is reformatted with N0. For
        ' example, 1234.56 is rounded to 1235 and printed with the culture's group separator.
        ' Blanking also matters for fields 63 to 67, whose box is ticked whenever the slot is not
        ' empty.
        For i = 10 To 69
            ' At this point a slot from 10 to 69 holds either "", "X" or an N2 string, because
            ' only values that passed IsNumeric were stored there. "" and "X" fail this test and
            ' are left as they are.
            If IsNumeric(vx(i)) = True Then
                If vx(i) = "0.00" Or vx(i) = "0,00" Or vx(i) = "0" Then
                    vx(i) = ""
                Else
                    vx(i) = Format(Convert.ToDouble(vx(i)), "N0")
                End If
            End If
        Next
        Dim price As Single = 0.0
        Dim y As Integer = FirstPoint
        Dim nn As Integer = 0
        ' Every x on both pages is marginLeft plus an offset, so the form spans x 22 to 577 (22 +
        ' 555). Changing marginLeft moves the whole form sideways. Vertical positions come from
        ' yPosition and from the fixed footer values instead.
        Dim marginLeft As Single = 22
        Dim marginTop As Single = 25

        ' The document is built entirely in memory. Nothing is written to disk until Save near the
        ' end. On the failed-delete path the document is dropped without ever being written.
        Dim pdfDoc As New PdfDocument
        ' Title and Author both carry the same contact address.
        pdfDoc.Info.Title = "kontakt@deklaracje.example"
        pdfDoc.Info.Author = "kontakt@deklaracje.example"

        Dim strona1 As PdfPage

        ' strona1 first refers to the first PDF page. The page-1 block later assigns the second
        ' page to it, so after that block it no longer refers to page 1.
        strona1 = pdfDoc.AddPage()

        ' gfx draws only on the page it was created for. The page-1 block replaces it with a
        ' graphics object for the second page, and every draw call after that replacement lands on
        ' page 2.
        Dim gfx As XGraphics = XGraphics.FromPdfPage(strona1)
        ' Unicode encoding with automatic embedding is what lets the Polish letters in the labels
        ' print.
        Dim opt As New XPdfFontOptions(PdfFontEncoding.Unicode, PdfFontEmbedding.Automatic)
        ' Sizes are in points and do not match the number in each name. For example, font14pxN is
        ' 12 points and font9pxB is 7 points.
        Dim font6pxN As New XFont("Arial", 4, XFontStyle.Regular, opt)
        Dim font65pxN As New XFont("Arial", 4.5, XFontStyle.Regular, opt)
        Dim font7pxN As New XFont("Arial", 5, XFontStyle.Regular, opt)
        Dim font75pxN As New XFont("Arial", 5.5, XFontStyle.Regular, opt)
        Dim font8pxN As New XFont("Arial", 6, XFontStyle.Regular, opt)
        Dim font85pxN As New XFont("Arial", 6.5, XFontStyle.Regular, opt)
        Dim font9pxN As New XFont("Arial", 7, XFontStyle.Regular, opt)
        Dim font95pxN As New XFont("Arial", 7.5, XFontStyle.Regular, opt)
        Dim font10pxN As New XFont("Arial", 8, XFontStyle.Regular, opt)
        Dim font105pxN As New XFont("Arial", 8.5, XFontStyle.Regular, opt)
        Dim font11pxN As New XFont("Arial", 9, XFontStyle.Regular, opt)

        Dim font115pxN As New XFont("Arial", 9.5, XFontStyle.Regular, opt)
        Dim font12pxN As New XFont("Arial", 10, XFontStyle.Regular, opt)
        Dim font125pxN As New XFont("Arial", 10.5, XFontStyle.Regular, opt)
        Dim font13pxN As New XFont("Arial", 11, XFontStyle.Regular, opt)
        Dim font135pxN As New XFont("Arial", 11.5, XFontStyle.Regular, opt)
        Dim font14pxN As New XFont("Arial", 12, XFontStyle.Regular, opt)
        Dim font16pxN As New XFont("Arial", 13, XFontStyle.Regular, opt)
        Dim font18pxN As New XFont("Arial", 14, XFontStyle.Regular, opt)
        Dim font20pxN As New XFont("Arial", 15, XFontStyle.Regular, opt)
        Dim font22pxN As New XFont("Arial", 16, XFontStyle.Regular, opt)
        Dim font24pxN As New XFont("Arial", 17, XFontStyle.Regular, opt)
        Dim font26pxN As New XFont("Arial", 18, XFontStyle.Regular, opt)

        Dim font6pxB As New XFont("Arial", 4, XFontStyle.Bold, opt)
        Dim font65pxB As New XFont("Arial", 4.5, XFontStyle.Bold, opt)
        Dim font7pxB As New XFont("Arial", 5, XFontStyle.Bold, opt)
        Dim font75pxB As New XFont("Arial", 5.5, XFontStyle.Bold, opt)
        Dim font8pxB As New XFont("Arial", 6, XFontStyle.Bold, opt)
        Dim font85pxB As New XFont("Arial", 6.5, XFontStyle.Bold, opt)
        Dim font9pxB As New XFont("Arial", 7, XFontStyle.Bold, opt)
        Dim font95pxB As New XFont("Arial", 7.5, XFontStyle.Bold, opt)
        Dim font10pxB As New XFont("Arial", 8, XFontStyle.Bold, opt)
        Dim font105pxB As New XFont("Arial", 8.5, XFontStyle.Bold, opt)
        Dim font11pxB As New XFont("Arial", 9, XFontStyle.Bold, opt)
        Dim font115pxB As New XFont("Arial", 9.5, XFontStyle.Bold, opt)
        Dim font12pxB As New XFont("Arial", 10, XFontStyle.Bold, opt)
        Dim font125pxB As New XFont("Arial", 10.5, XFontStyle.Bold, opt)
        Dim font13pxB As New XFont("Arial", 11, XFontStyle.Bold, opt)
        Dim font135pxB As New XFont("Arial", 11.5, XFontStyle.Bold, opt)
        Dim font14pxB As New XFont("Arial", 12, XFontStyle.Bold, opt)
        Dim font16pxB As New XFont("Arial", 13, XFontStyle.Bold, opt)
        Dim font18pxB As New XFont("Arial", 14, XFontStyle.Bold, opt)
        Dim font20pxB As New XFont("Arial", 15, XFontStyle.Bold, opt)
        Dim font22pxB As New XFont("Arial", 16, XFontStyle.Bold, opt)
        Dim wspolczynnik As Double = 1.434
        ' Through czcionki_arial, bold together with italic resolves to the face arialbi, bold
        ' alone to arialbd, and anything else to arial. This bold-italic font is used only for the
        ' electronic-filing note in the header.
        Dim font8pxBI As New XFont("Arial", 6, XFontStyle.BoldItalic, opt)

        Dim js As String
        js = 16
        Dim nrwiersza As String
        nrwiersza = 16

        ' p1 (0.5 pt) draws the digit combs, p2 (1 pt) draws cell frames and section bars, and p4
        ' (2 pt) draws the heavy checkbox outlines.
        Dim p1 As New Pen(Color.Black, 0.5)
        ' These are System.Drawing pens. PDFsharp converts each one to an XPen of the same color
        ' and width when it is passed to DrawLine or DrawRectangle, so widths are in points on the
        ' PDF page.
        Dim p2 As New Pen(Color.Black, 1)
        Dim p3 As New Pen(Color.Black, 1.5)
        Dim p4 As New Pen(Color.Black, 2)
        Dim p5 As New Pen(Color.Black, 2.5)
        Dim p6 As New Pen(Color.White, 1)

        ' Only the value "vat7" produces output. With any other co_drukowac the file is still
        ' read, but nothing is drawn or saved.
        If co_drukowac = "vat7" Then

            ' yPosition is a class field, and drawing starts 12 points from the top. These header
            ' lines are drawn once, on the first PDF page. Page 2 gets no header.
            yPosition = 12
            ' test4 is a scratch string reused for every label and value drawn on both pages. Each
            ' DrawString call draws whatever test4 was last set to, so the assignment must come
            ' right before its draw call.
            Dim test4 As String

            test4 = "POLTAX"
            ' The form code starts at x 29 from the page edge (22 + 7). The instruction lines
            ' start at 92 and the filing note at 372, so the three pieces sit side by side in the
            ' header.
            gfx.DrawString(test4, font13pxN, XBrushes.Black,
                           marginLeft + 7, yPosition + 1, New XStringFormat())

            test4 = "POLA JASNE WYPEŁNIA PODATNIK, POLA CIEMNE WYPEŁNIA URZĄD SKARBOWY. WYPEŁNIAĆ NA MASZYNIE, KOMPUTEROWO LUB RĘCZNIE, DUŻYMI,"
            gfx.DrawString(test4, font8pxN, XBrushes.Black,
                           marginLeft + 70, yPosition, New XStringFormat())

            ' The second instruction line and the filing note share this row, 8 points below the
            ' first, each in a 6-point font.
            yPosition = yPosition + 8
            test4 = "DRUKOWANYMI LITERAMI, CZARNYM LUB NIEBIESKIM KOLOREM."

            gfx.DrawString(test4, font8pxN, XBrushes.Black,
                           marginLeft + 70, yPosition, New XStringFormat())
            test4 = "Składanie w wersji elektronicznej: www.portalpodatkowy.mf.gov.pl"

            gfx.DrawString(test4, font8pxBI, XBrushes.Black,
                           marginLeft + 350, yPosition, New XStringFormat())

            yPosition = yPosition + 7
            ' A framed rectangle 1 point high serves as a rule across the full 555-point width.
            gfx.DrawRectangle(p2, marginLeft, yPosition, 555, 1)


            ' After this step yPosition is 31: the starting 12, plus 8 and 7 for the two header
            ' rows, plus 4. Every page-1 position below is built from this value.
            yPosition = yPosition + 4
            ' strona chooses which page block runs. Page 1 ends by setting strona to 2 and adding
            ' a second PDF page, so page 2 is drawn in the same call. Page 2 sets strona back to
            ' 1, so the next call starts with page 1 again. A call entered with strona = 2 draws
            ' only the page-2 content, below the header on the first PDF page.
            If strona = 1 Then

                ' The gray cells are the office's fields. They are outlined and left empty.
                gfx.DrawRectangle(p2, marginLeft, yPosition, 237, 25)
                ' The two gray cells for fields 2 and 3 span x 259 to 405 and 405 to 457 on the
                ' page, right after the 237-point NIP cell. The row therefore ends at 457, not at
                ' the form's right edge.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(192, 192, 192)), New XRect(marginLeft + 237, yPosition, 146, 25))

                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(192, 192, 192)), New XRect(marginLeft + 237 + 146, yPosition, 52, 25))

                test4 = "1. Identyfikator podatkowy NIP podatnika"

                gfx.DrawString(test4, font9pxB, XBrushes.Black,
                    marginLeft + 4, yPosition + 1, New XStringFormat())

                test4 = "2. Nr dokumentu"

                gfx.DrawString(test4, font9pxB, XBrushes.Black,
                    marginLeft + 241, yPosition + 1, New XStringFormat())

                test4 = "3. Status"

                gfx.DrawString(test4, font9pxB, XBrushes.Black,
                    marginLeft + 241 + 145, yPosition + 1, New XStringFormat())

                ' The NIP comb has 10 cells, each 16 wide, from x 37 to 197, marked by 11 ticks.
                ' Each digit starts 5 points into its cell, at 42 + 16 × (j − 1). Characters
                ' beyond the tenth print past the comb.
                gfx.DrawLine(p1, marginLeft + 37, yPosition + 22, marginLeft + 197, yPosition + 22)
                For i = 0 To 10
                    gfx.DrawLine(p1, marginLeft + 37 + (i * 16), yPosition + 22 - 3, marginLeft + 37 + (i * 16), yPosition + 22)
                Next

                ' The result of tylko_cyfry replaces vx(1) before printing. An empty NIP skips the
                ' call and leaves the comb empty.
                If Len(vx(1)) > 0 Then vx(1) = tylko_cyfry(vx(1))

                ' For j runs from 1 to Len, so an empty NIP draws nothing. Mid(vx(1), j, 1) takes
                ' one character per cell. For a ten-digit NIP, the last digit lands at 42 + 16 × 9
                ' = 186 from the margin, inside the last cell.
                For j = 1 To Len(vx(1))
                    test4 = Mid(vx(1), j, 1)
                    gfx.DrawString(test4, font14pxN, XBrushes.Black,
                        marginLeft + 42 + ((j - 1) * 16), yPosition + 10, New XStringFormat())
                Next

                ' The NIP row is 25 high, so the title row starts at 56.
                yPosition = yPosition + 25

                ' kwartal.txt is looked up relative to the current working directory, not the
                ' folder of the source file. Its presence alone switches the title, the field-4
                ' label, the field-4 comb and both footers to the quarterly form.
                If File.Exists("kwartal.txt") Then
                    test4 = "VAT-7K"
                Else
                    test4 = "VAT-7"
                End If

                gfx.DrawString(test4, font18pxB, XBrushes.Black,
                    marginLeft + 9, yPosition + 2, New XStringFormat())

                test4 = "DEKLARACJA DLA PODATKU OD TOWARÓW I USŁUG"
                gfx.DrawString(test4, font14pxB, XBrushes.Black,
                    marginLeft + 85, yPosition + 2, New XStringFormat())
                test4 = "za"
                ' Brushes.Black here and below is the System.Drawing brush. PDFsharp converts it
                ' implicitly to an XBrush, and it draws the same black as XBrushes.Black in the
                ' header.
                gfx.DrawString(test4, font12pxB, Brushes.Black,
                    marginLeft + 143, yPosition + 21, New XStringFormat())

                ' The field-4 box spans 162 to 221 from the margin and the field-5 box spans 221
                ' to 310. Both are 22 high and start 16 below the title row's top, so both combs
                ' at +36 sit inside them.
                gfx.DrawRectangle(p2, marginLeft + 162, yPosition + 16, 59, 22)

                gfx.DrawRectangle(p2, marginLeft + 221, yPosition + 16, 89, 22)
                If File.Exists("kwartal.txt") Then
                    test4 = "4. Kwartał"
                Else
                    test4 = "4. Miesiąc"
                End If

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                    marginLeft + 165, yPosition + 16, New XStringFormat())

                test4 = "5. Rok"
                gfx.DrawString(test4, font9pxB, Brushes.Black,
                    marginLeft + 224, yPosition + 16, New XStringFormat())
                ' The quarterly comb has one 16-point cell (two ticks) and the monthly comb has
                ' two (three ticks). Both start at x 172.
                If File.Exists("kwartal.txt") Then
                    ' The quarter comb runs from 172 to 188 from the margin, a single cell, whose
                    ' digit prints at 177.
                    gfx.DrawLine(p1, marginLeft + 162 + 10, yPosition + 36, marginLeft + 162 + 10 + 16, yPosition + 36)
                    For i = 0 To 1
                        gfx.DrawLine(p1, marginLeft + 162 + 10 + (i * 16), yPosition + 36 - 3, marginLeft + 162 + 10 + (i * 16), yPosition + 36)
                    Next
                Else
                    ' The month comb runs from 172 to 204, two cells, whose digits print at 177
                    ' and 193.
                    gfx.DrawLine(p1, marginLeft + 162 + 10, yPosition + 36, marginLeft + 162 + 10 + (16 * 2), yPosition + 36)
                    For i = 0 To 2
                        gfx.DrawLine(p1, marginLeft + 162 + 10 + (i * 16), yPosition + 36 - 3, marginLeft + 162 + 10 + (i * 16), yPosition + 36)
                    Next


                End If
                ' The year comb has four cells from x 236 to 300, and the digits start at 241.
                gfx.DrawLine(p1, marginLeft + 236, yPosition + 36, marginLeft + 236 + (16 * 4), yPosition + 36)
                For i = 0 To 4
                    gfx.DrawLine(p1, marginLeft + 236 + (i * 16), yPosition + 36 - 3, marginLeft + 236 + (i * 16), yPosition + 36)
                Next
                ' A one-character month is padded with a space so it lands in the right-hand cell:
                ' "3" becomes " 3", and the digit prints at 177 + 16 = 193. Quarters are not
                ' padded, because their comb has a single cell.
                If Len(vx(4)) = 1 And File.Exists("kwartal.txt") = False Then vx(4) = " " + vx(4)
                For j = 1 To Len(vx(4))
                    test4 = Mid(vx(4), j, 1)
                    gfx.DrawString(test4, font14pxN, Brushes.Black,
                        marginLeft + 177 + ((j - 1) * 16), yPosition + 24, New XStringFormat())
                Next
                ' Year digits print at 241, 257, 273 and 289 from the margin, one per cell of the
                ' comb from 236 to 300.
                For j = 1 To Len(vx(5))
                    test4 = Mid(vx(5), j, 1)
                    gfx.DrawString(test4, font14pxN, Brushes.Black,
                        marginLeft + 241 + ((j - 1) * 16), yPosition + 24, New XStringFormat())
                Next


                ' The title row is 40 high, so the legal-basis band begins at 96.
                yPosition = yPosition + 40


                ' The legal-basis band is 21 high, from 96 to 117, and holds two text rows at 2
                ' and 12 below its top. Each row has a bold-free caption at x 5 and its text at x
                ' 100.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(217, 217, 217)), New XRect(marginLeft, yPosition, 555, 21))
                test4 = "Podstawa prawna:"
                gfx.DrawString(test4, font85pxN, Brushes.Black,
                    marginLeft + 5, yPosition + 2, New XStringFormat())
                test4 = "Art. 99 ust. 1 ustawy z dnia 11 marca 2004 r. o podatku od towarów i usług (Dz. U. z 2011 r. Nr 177, poz. 1054, z późn. zm.), zwanej dalej „ustawą" & Chr(148) & "."
                gfx.DrawString(test4, font85pxN, Brushes.Black,
                    marginLeft + 100, yPosition + 3, New XStringFormat())

                test4 = "Składający:"
                gfx.DrawString(test4, font85pxN, Brushes.Black,
                    marginLeft + 5, yPosition + 12, New XStringFormat())
                ' This sentence is fixed text. It does not change with kwartal.txt, unlike the
                ' title, the field-4 label and the footers.
                test4 = "Podatnicy, o których mowa w art. 15 ustawy, obowiązani do składania deklaracji za okresy miesięczne zgodnie z art. 99 ust. 1 ustawy."
                gfx.DrawString(test4, font85pxN, Brushes.Black,
                    marginLeft + 100, yPosition + 12, New XStringFormat())
                ' After the band, yPosition is 117, so section A's 3-point bar runs from 118 to
                ' 121.
                yPosition = yPosition + 21

                ' Each lettered section opens the same way: a framed bar 3 points high, 1 point
                ' below the current position, then its gray band 5 points below.
                gfx.DrawRectangle(p2, marginLeft, yPosition + 1, 555, 3)
                ' A's gray band is 38 high, from 122 to 160. The two white boxes drawn next run
                ' from 18 to 43 below the position, ending flush with the band's bottom at 160.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(217, 217, 217)), New XRect(marginLeft, yPosition + 5, 555, 38))

                test4 = "A. MIEJSCE I CEL SKŁADANIA DEKLARACJI"

                gfx.DrawString(test4, font14pxB, Brushes.Black,
                  marginLeft + 10, yPosition + 5, New XStringFormat())

                ' A white-filled rectangle drawn over the gray band turns that area into an entry
                ' cell. The band must be drawn first: drawing it after the white boxes would cover
                ' them in gray. The field-6 box spans 23 to 338 from the margin, and the office
                ' name starts inside it at 38.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23, yPosition + 18, 315, 25))

                ' The x position works out to 338, and with a width of 217 the box ends at 555,
                ' flush with the frame.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 555 - 23 - 217, yPosition + 18, 217, 25))

                test4 = "6. Urząd skarbowy, do którego adresowana jest deklaracja"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
           marginLeft + 27, yPosition + 19, New XStringFormat())

                test4 = "7. Cel złożenia formularza"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 341, yPosition + 19, New XStringFormat())
                test4 = "(zaznaczyć właściwy kwadrat):"

                gfx.DrawString(test4, font9pxN, Brushes.Black,
                   marginLeft + 428, yPosition + 19, New XStringFormat())

                ' A checkbox is drawn in two steps: a 2-point outline, then a white-filled 1-point
                ' box of the same size shifted 1 point up and left. The white box hides the inside
                ' and most of the heavy top and left edges, so the heavy line shows on the right
                ' and bottom. Every box on the form is drawn with this pair.
                gfx.DrawRectangle(p4, marginLeft + 110 + 238, yPosition + 31, 8, 8)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 110 - 1 + 238, yPosition + 31 - 1, 8, 8))

                ' The second box sits at 461, 113 points right of the first at 348. Each option
                ' label starts 12 points right of its box, at 360 and 473.
                gfx.DrawRectangle(p4, marginLeft + 110 + 351, yPosition + 31, 8, 8)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 110 - 1 + 351, yPosition + 31 - 1, 8, 8))
                test4 = "1. złożenie deklaracji"

                gfx.DrawString(test4, font9pxN, Brushes.Black,
                   marginLeft + 110 + 250, yPosition + 33, New XStringFormat())

                test4 = "2. korekta deklaracji"

                gfx.DrawString(test4, font9pxN, Brushes.Black,
                   marginLeft + 110 + 363, yPosition + 33, New XStringFormat())
                test4 = "1)"

                gfx.DrawString(test4, font85pxN, Brushes.Black,
                marginLeft + 110 + 426, yPosition + 31, New XStringFormat())

                test4 = vx(6)

                ' The office name is measured at 12 points (font14pxN). If it is wider than 260
                ' points (326 − 66), it is drawn at 10 points and 2 points lower. There is no
                ' further step, so a name still too long at 10 points runs past the box.
                Dim size6 As XSize = gfx.MeasureString(test4, font14pxN)

                ' Convert.ToInt32 rounds the measured width to the nearest whole number before the
                ' comparison. A name 260.4 points wide becomes 260 and stays at 12 points, while
                ' one 260.6 points wide becomes 261 and is drawn at 10 points.
                If Convert.ToInt32(size6.Width) > 326 - 66 Then
                    gfx.DrawString(test4, font12pxN, Brushes.Black,
                    marginLeft + 38, yPosition + 28 + 2, New XStringFormat())

                Else
                    gfx.DrawString(test4, font14pxN, Brushes.Black,
                   marginLeft + 38, yPosition + 28, New XStringFormat())

                End If


                test4 = vx(7)
                ' Only "1" or "2" ticks a box, and any other value leaves both empty. The X is
                ' drawn 1 point left of and 3 points above the box.
                If test4 = "1" Then
                    gfx.DrawString("X", font14pxN, Brushes.Black,
                marginLeft + 110 + 238 - 1, yPosition + 28, New XStringFormat())
                ElseIf test4 = "2" Then
                    gfx.DrawString("X", font14pxN, Brushes.Black,
           marginLeft + 110 + 351 - 1, yPosition + 28, New XStringFormat())
                End If


                ' Section A took 43 points, its 5-point offset plus its 38-point band. yPosition
                ' becomes 160, so B's bar starts 1 point below that.
                yPosition = yPosition + 38 + 5

                gfx.DrawRectangle(p2, marginLeft, yPosition + 1, 555, 3)
                ' B's gray band runs from 5 to 72 below the position. The two white rows of 23
                ' drawn below it, at 26 and 49, end exactly at 72, flush with the band's bottom.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(217, 217, 217)), New XRect(marginLeft, yPosition + 5, 555, 67))
                gfx.DrawRectangle(p2, marginLeft, yPosition + 5, 555, 72)


                test4 = "B. DANE IDENTYFIKACYJNE PODATNIKA"

                gfx.DrawString(test4, font14pxB, Brushes.Black,
                 marginLeft + 10, yPosition + 5, New XStringFormat())

                test4 = "* - dotyczy podmiotów niebędących osobami fizycznymi"

                gfx.DrawString(test4, font10pxN, Brushes.Black,
                 marginLeft + 28, yPosition + 16, New XStringFormat())

                test4 = "**- dotyczy podmiotów będących osobami fizycznymi"

                gfx.DrawString(test4, font10pxN, Brushes.Black,
                 marginLeft + 300, yPosition + 16, New XStringFormat())


                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23, yPosition + 26, 532, 23))

                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23, yPosition + 26 + 23, 532, 23))
                test4 = "8. Rodzaj podatnika"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                             marginLeft + 27, yPosition + 27, New XStringFormat())
                test4 = "(zaznaczyć właściwy kwadrat):"

                gfx.DrawString(test4, font9pxN, Brushes.Black,
                   marginLeft + 27 + 66, yPosition + 27, New XStringFormat())

                gfx.DrawRectangle(p4, marginLeft + 108, yPosition + 37, 8, 8)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 36 + 72 - 1, yPosition + 37 - 1, 8, 8))

                gfx.DrawRectangle(p4, marginLeft + 347 + 8, yPosition + 37, 8, 8)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 347 - 1 + 8, yPosition + 37 - 1, 8, 8))
                test4 = "1. podatnik niebędący osobą fizyczną"

                gfx.DrawString(test4, font9pxN, Brushes.Black,
                   marginLeft + 118, yPosition + 39, New XStringFormat())

                test4 = "2. osoba fizyczna"

                gfx.DrawString(test4, font9pxN, Brushes.Black,
                   marginLeft + 347 + 20, yPosition + 39, New XStringFormat())
                ' "1" ticks the non-natural-person box and "2" ticks the natural-person box. This
                ' matches the values set when the taxpayer elements are read.
                test4 = vx(8)
                If test4 = "1" Then
                    ' Each X is drawn 1 point left of its box, at 107 and 354, and 3 points above
                    ' its top at +37. This is the same offset used for field 7's boxes.
                    gfx.DrawString("X", font14pxN, Brushes.Black,
                marginLeft + 107, yPosition + 34, New XStringFormat())
                ElseIf test4 = "2" Then
                    gfx.DrawString("X", font14pxN, Brushes.Black,
                   marginLeft + 354, yPosition + 34, New XStringFormat())
                End If

                ' The field-9 label sits at 50, inside the second white row (49 to 72). The name
                ' value below it is drawn at 57, starting at x 38.
                test4 = "9. Nazwa pełna, REGON * / Nazwisko, pierwsze imię, data urodzenia **"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                                 marginLeft + 27, yPosition + 35 + 15, New XStringFormat())

                ' The name line is drawn in 12 points without being measured or wrapped.
                test4 = vx(9)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                marginLeft + 42 - 4, yPosition + 50 + 7, New XStringFormat())

                ' B takes 72 points, so yPosition becomes 232 and C's bar starts 1 point below
                ' that.
                yPosition = yPosition + 67 + 5

                gfx.DrawRectangle(p2, marginLeft, yPosition + 1, 555, 3)
                ' The C band is 466 high and starts 5 below the bar. It holds 19 rows of 22 below
                ' a 28-point offset, ending at 446, and then the 25-point total row, ending at 471
                ' = 5 + 466, flush with the bottom of the band. After the total row the position
                ' is reset from yPosition1, not from the rows. A row added or resized here
                ' therefore changes where the rows end but not where section D begins.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(217, 217, 217)), New XRect(marginLeft, yPosition + 5, 555, 466))

                ' yPosition1 keeps C's starting position, 232. Section D is placed from it after
                ' the row steps have moved yPosition down.
                Dim yPosition1 As Single = yPosition
                test4 = "C. ROZLICZENIE PODATKU NALEŻNEGO"

                gfx.DrawString(test4, font14pxB, Brushes.Black,
                   marginLeft + 10, yPosition + 6, New XStringFormat())

                ' The two header cells run from 18 to 28 below the C position, directly above the
                ' first row. They cover the base column (258 to 406) and the tax column (406 to
                ' 555), and the column headings are drawn into them at 19.
                gfx.DrawRectangle(p2, marginLeft + 23 + 235, yPosition + 28 - 10, 148, 10)
                gfx.DrawRectangle(p2, marginLeft + 23 + 235 + 148, yPosition + 28 - 10, 149, 10)
                test4 = "Podstawa opodatkowania w zł"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 31 + 249, yPosition + 28 - 9, New XStringFormat())

                test4 = "Podatek należny w zł"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 31 + 240 + 175, yPosition + 28 - 9, New XStringFormat())


                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                ' Sections C to E use the same columns. The label is 235 wide from x 23, the base
                ' is 148 wide from 258, and the tax is 149 wide from 406 to 555. Amounts are
                ' right-aligned through sSFr at 390 and 540, which is 16 and 15 points inside the
                ' right edges of the base and tax cells. Where only the base cell is filled white
                ' (fields 10 to 14, 21, 22), the tax cell shows the gray band through, marking it
                ' as unused.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22)
                test4 = "1. Dostawa towarów oraz świadczenie usług na terytorium kraju,"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "zwolnione od podatku"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "10."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(10)

                ' Each base amount is right-aligned at 390 and drawn 7 points below its row's top.
                ' When its slot is "", the call produces no visible text and the white cell stays
                ' empty.
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)

                ' Every row of C is 22 high. yPosition moves down 22 after each row, and each
                ' row's frames are drawn at yPosition + 28.
                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22)

                test4 = "2. Dostawa towarów oraz świadczenie usług poza terytorium"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "kraju"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "11."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(11)

                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)

                yPosition = yPosition + 22

                ' Sub-item rows 2a and 3a indent their label cell by 22 and narrow it to 213, so
                ' it still ends at 258, where the base column starts.
                gfx.DrawRectangle(p2, (marginLeft + 23) + 22, yPosition + 28, 213, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22)

                test4 = "2a. w tym świadczenie usług, o których mowa w art. 100"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  (marginLeft + 27) + 22, yPosition + 28 + 0, New XStringFormat())

                test4 = "ust. 1 pkt 4 ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  (marginLeft + 27) + 22 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "12."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(12)

                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)
                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22)

                test4 = "3. Dostawa towarów oraz świadczenie usług na terytorium kraju,"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "opodatkowane stawką 0%"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "13."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(13)

                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)
                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, (marginLeft + 23) + 22, yPosition + 28, 213, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22)
                test4 = "3a. w tym dostawa towarów, o której mowa w art. 129"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  (marginLeft + 27) + 22, yPosition + 28 + 0, New XStringFormat())

                test4 = "ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  (marginLeft + 27) + 22 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "14."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(14)

                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)

                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                ' From field 15 on, a row with both a base and a tax value fills both cells white.
                ' Its tax amount is right-aligned at 540, so base and tax amounts in the same row
                ' share the same y of +35.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22))
                test4 = "4. Dostawa towarów oraz świadczenie usług na terytorium kraju,"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "opodatkowane stawką 5%"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "15."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())
                test4 = "16."

                ' Field numbers sit 3 points inside their cells: 261 in the base cell from 258 and
                ' 409 in the tax cell from 406. Both are drawn at the row's top edge.
                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(15)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)
                test4 = vx(16)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22))

                test4 = "5. Dostawa towarów oraz świadczenie usług na terytorium kraju,"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "opodatkowane stawką 7% albo 8%"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "17."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())
                test4 = "18."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(17)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)
                test4 = vx(18)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22))
                test4 = "6. Dostawa towarów oraz świadczenie usług na terytorium kraju,"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "opodatkowane stawką 22% albo 23%"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "19."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())
                test4 = "20."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(19)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)
                test4 = vx(20)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22)
                test4 = "7. Wewnątrzwspólnotowa dostawa towarów"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "21."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())
                test4 = vx(21)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)

                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22)
                test4 = "8. Eksport towarów"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "22."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())
                test4 = vx(22)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)

                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22))
                test4 = "9. Wewnątrzwspólnotowe nabycie towarów"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "23."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())

                test4 = "24."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(23)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)
                test4 = vx(24)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)

                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22))
                test4 = "10. Import towarów podlegający rozliczeniu zgodnie z art. 33a"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "25."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())
                test4 = "26."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(25)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)
                test4 = vx(26)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)

                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22))
                test4 = "11. Import usług z wyłączeniem usług nabywanych od"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())
                test4 = "podatników podatku od wartości dodanej, do których stosuje"

                ' Field 11's label takes three lines at 0, 7 and 14, a tighter step than the 8
                ' used for two-line labels, so all three fit inside the 22-point row.
                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 7, New XStringFormat())
                test4 = "się art. 28b ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 14, New XStringFormat())

                test4 = "27."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())
                test4 = "28."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(27)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 390, yPosition + 35, sSFr)
                test4 = vx(28)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)


                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22))
                test4 = "12. Import usług nabywanych od podatników podatku od wartości"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())
                test4 = "dodanej, do których stosuje się art. 28b ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "29."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())
                test4 = "30."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(29)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                   marginLeft + 390, yPosition + 35, sSFr)
                test4 = vx(30)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                   marginLeft + 540, yPosition + 35, sSFr)

                yPosition = yPosition + 22

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 22))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22))
                test4 = "13. Dostawa towarów, dla których podatnikiem jest nabywca"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())
                test4 = "zgodnie z art. 17 ust. 1 pkt 5 ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "(wypełnia nabywca)"

                ' This note is in the regular weight and sits on the second label line, 133 points
                ' to the right of the line's start.
                gfx.DrawString(test4, font9pxN, Brushes.Black,
                marginLeft + 27 + 133, yPosition + 28 + 8, New XStringFormat())

                test4 = "31."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())
                test4 = "32."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(31)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                   marginLeft + 390, yPosition + 35, sSFr)
                test4 = vx(32)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                   marginLeft + 540, yPosition + 35, sSFr)

                yPosition = yPosition + 22

                ' Rows 33 to 36 carry only a tax amount, so the label frame spans both the label
                ' and base columns (235 + 148).
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22))
                test4 = "14. Kwota podatku należnego od towarów i usług objętych spisem z natury, o którym mowa w art. 14 ust. 5"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())
                test4 = "ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "33."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(33)

                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 22
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22))

                test4 = "15. Zwrot odliczonej lub zwróconej kwoty wydatkowanej na zakup kas rejestrujących, o którym mowa w art. 111"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())
                test4 = "ust. 6 ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())
                test4 = "34."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(34)

                gfx.DrawString(test4, font14pxN, Brushes.Black,
                               marginLeft + 540, yPosition + 35, sSFr)

                yPosition = yPosition + 22
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22))

                test4 = "16. Kwota podatku należnego od wewnątrzwspólnotowego nabycia środków transportu, wykazanego w poz. 24,"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())
                test4 = "podlegająca wpłacie w terminie, o którym mowa w art. 103 ust. 3, w związku z ust. 4 ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "35."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(35)

                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 22
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 22)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 22))

                test4 = "17. Kwota podatku od wewnątrzwspólnotowego nabycia paliw silnikowych, podlegająca wpłacie w terminach,"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())
                test4 = "o którym mowa w art. 103 ust. 5a i 5b ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 13, yPosition + 28 + 8, New XStringFormat())

                test4 = "36."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(36)

                gfx.DrawString(test4, font14pxN, Brushes.Black,
            marginLeft + 540, yPosition + 35, sSFr)

                ' After 19 rows of 22, yPosition is 232 + 418 = 650. The 25-point total row drawn
                ' next therefore runs from 678 to 703.
                yPosition = yPosition + 22

                ' The formula printed for 37 and 38 is text only. Both totals are printed as read
                ' from the file, and nothing here adds them up. Their values sit 2 points lower
                ' than in other rows because this row is 25 high.
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 25)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 25))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 25))

                test4 = "Razem: ("

                gfx.DrawString(test4, font9pxN, Brushes.Black,
                  marginLeft + 30, yPosition + 28 + 0, New XStringFormat())

                test4 = "Poz. 37 ="

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 32, yPosition + 28 + 0, New XStringFormat())


                test4 = "suma kwot z poz. 10, 11, 13, 15, 17, 19, 21, 22,"

                gfx.DrawString(test4, font9pxN, Brushes.Black,
                marginLeft + 27 + 63, yPosition + 28 + 0, New XStringFormat())

                test4 = "23, 25, 27, 29 i 31."

                gfx.DrawString(test4, font9pxN, Brushes.Black,
     marginLeft + 30, yPosition + 28 + 8, New XStringFormat())

                test4 = "Poz. 38="

                gfx.DrawString(test4, font9pxB, Brushes.Black,
              marginLeft + 27 + 33 + 33, yPosition + 28 + 8, New XStringFormat())


                test4 = "suma kwot z poz. 16, 18, 20, 24, 26,"

                gfx.DrawString(test4, font9pxN, Brushes.Black,
   marginLeft + 27 + 33 + 33 + 29, yPosition + 28 + 8, New XStringFormat())

                test4 = "28, 30, 32, 33 i 34, pomniejszona o kwotę z poz. 35 i 36)"

                gfx.DrawString(test4, font9pxN, Brushes.Black,
marginLeft + 30, yPosition + 28 + 16, New XStringFormat())

                test4 = "37."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())
                test4 = "38."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(37)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                               marginLeft + 390, yPosition + 37, sSFr)
                test4 = vx(38)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 37, sSFr)
                ' The next section is placed from the saved band top, not from the last row. With
                ' the page-1 layout above, C starts at 232 and D starts at 232 + 471 = 703.
                yPosition = yPosition1 + 466 + 5

                ' With yPosition at 703, D's bar runs from 704 to 707 and its heading band from
                ' 708 to 727.
                gfx.DrawRectangle(p2, marginLeft, yPosition + 1, 555, 3)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(217, 217, 217)), New XRect(marginLeft, yPosition + 5, 555, 19))
                test4 = "D. ROZLICZENIE PODATKU NALICZONEGO"

                gfx.DrawString(test4, font14pxB, Brushes.Black,
                   marginLeft + 10, yPosition + 6, New XStringFormat())
                gfx.DrawString(test4, font10pxB, Brushes.Black,
                   marginLeft + 632, yPosition + 7, New XStringFormat())
                ' The D.1 band starts 19 below the position, at 722, overlapping the last 5 points
                ' of the heading band, and runs 38 down to 760.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(217, 217, 217)), New XRect(marginLeft, yPosition + 19, 555, 38))
                test4 = "D.1. PRZENIESIENIA"

                gfx.DrawString(test4, font14pxN, Brushes.Black,
                  marginLeft + 10, yPosition + 19, New XStringFormat())
                ' Field 39's row spans 32 to 57 below the position, which is 735 to 760 on the
                ' page, and ends flush with the D.1 band. Its label cell covers both the label and
                ' base columns, so only the tax cell is white.
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 32, 235 + 148, 25)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 32, 149, 25))

                ' A small header cell above the tax column holds the D.1 column heading.
                gfx.DrawRectangle(p2, marginLeft + 23 + 235 + 148, yPosition + 19, 149, 13)


                test4 = "Kwota nadwyżki z poprzedniej deklaracji"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
               marginLeft + 26, yPosition + 35, New XStringFormat())

                test4 = "Kwota z poz. „Kwota do przeniesienia na następny okres rozliczeniowy" & Chr(148) & " z poprzedniej deklaracji lub wynikająca z decyzji."

                gfx.DrawString(test4, font85pxN, Brushes.Black,
                                              marginLeft + 26, yPosition + 47, New XStringFormat())


                ' The field number sits at 32, the top of field 39's row, in the tax column as in
                ' the other rows.
                test4 = "39."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 4, New XStringFormat())

                test4 = vx(39)

                ' The carried amount is right-aligned at 540 and drawn 7 points into its 25-point
                ' row.
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                               marginLeft + 540, yPosition + 39, sSFr)

                test4 = "Podatek do odliczenia w zł"

                ' The tax-column heading is drawn at x 435, inside the 13-point header cell that
                ' runs from 19 to 32 above field 39.
                gfx.DrawString(test4, font9pxB, Brushes.Black,
               marginLeft + 435, yPosition + 22, New XStringFormat())
                ' The page-1 footer sits at absolute y 815, independent of yPosition. The form
                ' label goes in the 76-point cell and "1/2" in the 37-point cell beside it.
                gfx.DrawRectangle(p2, marginLeft + 442, 815, 76, 15)
                gfx.DrawRectangle(p2, marginLeft + 442 + 76, 815, 37, 15)
                ' The quarterly label is longer, so it starts 5 points further left, at 454, and
                ' its small suffix 5 points further right, at 498. Both labels therefore stay
                ' inside the same 76-point cell.
                If File.Exists("kwartal.txt") Then
                    test4 = "VAT-7K"
                    gfx.DrawString(test4, font14pxB, Brushes.Black,
                                                                 marginLeft + 454, 816, New XStringFormat())
                    test4 = "(16)"
                    gfx.DrawString(test4, font7pxN, Brushes.Black,
                                                                  marginLeft + 498, 823, New XStringFormat())
                Else
                    test4 = "VAT-7"
                    gfx.DrawString(test4, font14pxB, Brushes.Black,
                                                                 marginLeft + 459, 816, New XStringFormat())
                    test4 = "(22)"
                    gfx.DrawString(test4, font7pxN, Brushes.Black,
                                                                  marginLeft + 493, 823, New XStringFormat())
                End If


                ' The page number is built from two strings: "1" in 12 points at 532, then "/2" in
                ' 6 points at 538, 6 points lower.
                test4 = "1"
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                               marginLeft + 532, 816, New XStringFormat())
                test4 = "/2"
                gfx.DrawString(test4, font8pxN, Brushes.Black,
                                              marginLeft + 538, 822, New XStringFormat())
                ' From here on gfx draws on the new second page, and positions restart at 20.
                strona = 2

                ' AddPage appends the second page to the same document. strona1 now refers to that
                ' second page.
                strona1 = pdfDoc.AddPage()
                ' From here on, every draw call in this method goes to the second page through
                ' this new gfx.
                gfx = XGraphics.FromPdfPage(strona1)
                ' The second page has no header, so its content starts at 20 rather than 31.
                yPosition = 20
            End If

            If strona = 2 Then
                ' The D.2 band is 76 high. Moving the position up by 2 makes the two 25-point rows
                ' run from 26 to 76, flush with the band. The next block starts from yPosition1 +
                ' 76.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(217, 217, 217)), New XRect(marginLeft, yPosition, 555, 76))
                ' This yPosition1 is declared inside the page-2 block. It is a separate variable
                ' from the one in the page-1 block and starts here at 20.
                Dim yPosition1 As Single = yPosition
                test4 = "D.2. NABYCIE TOWARÓW I USŁUG ORAZ PODATEK NALICZONY Z UWZGLĘDNIENIEM KOREKT"

                gfx.DrawString(test4, font13pxN, Brushes.Black,
                   marginLeft + 10, yPosition + 2, New XStringFormat())
                yPosition = yPosition - 2
                ' With yPosition moved to 18, the header cells run from 36 to 46 on the page, that
                ' is 16 to 26 below D.2's start, directly above the first 25-point row.
                gfx.DrawRectangle(p2, marginLeft + 23 + 235, yPosition + 28 - 10, 148, 10)
                gfx.DrawRectangle(p2, marginLeft + 23 + 235 + 148, yPosition + 28 - 10, 149, 10)
                test4 = "Wartość netto w zł"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 302, yPosition + 19, New XStringFormat())

                test4 = "Podatek naliczony w zł"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 445, yPosition + 19, New XStringFormat())


                ' D.2 rows are 25 high with both cells white. Amounts go in the net-value column
                ' at 390 and the input-tax column at 540, as in C.
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 25)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 25))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 25))

                test4 = "Nabycie towarów i usług zaliczanych u podatnika do środków"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
      marginLeft + 27, yPosition + 28 + 0, New XStringFormat())


                test4 = "trwałych"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                 marginLeft + 27, yPosition + 28 + 8, New XStringFormat())

                test4 = "40."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())
                test4 = "41."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(40)
                ' In D.2 each value is drawn at +37, 9 points into its 25-point row. This is the
                ' offset used for the totals row of C, whose rows are also 25 high.
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                marginLeft + 390, yPosition + 37, sSFr)

                test4 = vx(41)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                marginLeft + 540, yPosition + 37, sSFr)
                yPosition = yPosition + 25


                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235, 25)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235, yPosition + 28, 148, 25))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 25))

                test4 = "Nabycie towarów i usług pozostałych"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
    marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "42."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 234, yPosition + 28 + 0, New XStringFormat())
                test4 = "43."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(42)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                marginLeft + 390, yPosition + 37, sSFr)

                test4 = vx(43)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                marginLeft + 540, yPosition + 37, sSFr)
                ' D.2 ends 76 below its start, so D.3 begins at 20 + 76 = 96 on page 2.
                yPosition = yPosition1 + 76

                ' yPosition1 now holds D.3's start, 96. D.3's own rows move yPosition, and the
                ' next section is placed from this saved value.
                yPosition1 = yPosition
                ' The D.3 band is 131 high. Moving the position up by 12 makes the five 23-point
                ' rows run from 16 to 131, flush with the band.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(217, 217, 217)), New XRect(marginLeft, yPosition, 555, 131))
                test4 = "D.3. PODATEK NALICZONY – DO ODLICZENIA"

                gfx.DrawString(test4, font13pxN, Brushes.Black,
   marginLeft + 10, yPosition + 2, New XStringFormat())
                test4 = "(w zł)"

                ' The unit note is drawn in 10 points at x 254, beside the 11-point heading.
                gfx.DrawString(test4, font12pxN, Brushes.Black,
  marginLeft + 254, yPosition + 3, New XStringFormat())
                yPosition = yPosition - 12

                ' Each D.3 row merges the label and base columns into one 383-point cell, as in
                ' the tax-only rows of C. Only the tax cell is white.
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))
                test4 = "Korekta podatku naliczonego od nabycia środków trwałych"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "44."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(44)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 23

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))
                test4 = "Korekta podatku naliczonego od pozostałych nabyć"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "45."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(45)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 23

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))
                test4 = "Korekta podatku naliczonego, o której mowa w art. 89b ust. 1 ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "46."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(46)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 23

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))
                test4 = "Korekta podatku naliczonego, o której mowa w art. 89b ust. 4 ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "47."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(47)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 23

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))
                test4 = "Razem kwota podatku naliczonego do odliczenia"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "Należy wpisać sumę kwot z poz. 39, 41, 43, 44, 45, 46 i 47."

                ' The instruction line is drawn 10 points below the label, still inside the
                ' 23-point row, in the regular weight.
                gfx.DrawString(test4, font9pxN, Brushes.Black,
 marginLeft + 27, yPosition + 28 + 10, New XStringFormat())

                test4 = "48."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                                 marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(48)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)

                ' D.3 is 131 high, so E begins at 96 + 131 = 227.
                yPosition = yPosition1 + 131
                yPosition1 = yPosition

                ' E's bar runs from 228 to 231 and its band from 232 to 523.
                gfx.DrawRectangle(p2, marginLeft, yPosition + 1, 555, 3)
                ' The E band is 291 high and starts 5 below the bar. Moving the position up by 8
                ' puts the first row at 20. Rows 49 to 53 (5 × 23) reach 135, the 54 block adds 69
                ' to reach 204, and rows 59 to 62 end at 296 = 5 + 291, flush with the band.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(217, 217, 217)), New XRect(marginLeft, yPosition + 5, 555, 291))


                test4 = "E. OBLICZENIE WYSOKOŚCI ZOBOWIĄZANIA PODATKOWEGO LUB KWOTY ZWROTU (w zł)"
                gfx.DrawString(test4, font13pxB, Brushes.Black,
marginLeft + 10, yPosition + 6, New XStringFormat())

                yPosition = yPosition - 8

                ' Rows 49 to 53 are tax-only rows of 23 points. All but row 52 carry two note
                ' lines under the label, at 7 and 14.
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))
                test4 = "Kwota wydatkowana na zakup kas rejestrujących, do odliczenia w danym okresie rozliczeniowym"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "Kwota wykazana w poz. 49 nie może być wyższa od różnicy kwot z poz. 38 i 48."

                ' The note lines are in 7-point regular type, 7 points apart. Two of them fit
                ' under the bold label within the 23-point row.
                gfx.DrawString(test4, font9pxN, Brushes.Black,
 marginLeft + 27, yPosition + 28 + 7, New XStringFormat())

                test4 = "Jeżeli różnica kwot pomiędzy poz. 38 i 48 jest mniejsza lub równa 0, wówczas należy wpisać 0."

                gfx.DrawString(test4, font9pxN, Brushes.Black,
 marginLeft + 27, yPosition + 28 + 14, New XStringFormat())
                test4 = "49."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(49)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 23
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))
                test4 = "Kwota podatku objęta zaniechaniem poboru"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "Kwota ta nie może być wyższa niż różnica pomiędzy kwotą z poz. 38 a sumą kwot z poz. 48 i 49."

                gfx.DrawString(test4, font9pxN, Brushes.Black,
 marginLeft + 27, yPosition + 28 + 7, New XStringFormat())

                test4 = "Jeżeli różnica kwot pomiędzy poz. 38 i 48, pomniejszona o kwotę z poz. 49 jest mniejsza od 0, wówczas należy wpisać 0."

                gfx.DrawString(test4, font9pxN, Brushes.Black,
 marginLeft + 27, yPosition + 28 + 14, New XStringFormat())
                test4 = "50."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(50)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)

                yPosition = yPosition + 23

                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))

                test4 = "Kwota podatku podlegającego wpłacie do urzędu skarbowego"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "Jeżeli różnica kwot pomiędzy poz. 38 i 48 jest większa od 0, wówczas poz. 51=poz. 38 - poz. 48 - poz. 49 - poz. 50"

                gfx.DrawString(test4, font9pxN, Brushes.Black,
 marginLeft + 27, yPosition + 28 + 7, New XStringFormat())

                test4 = "w przeciwnym wypadku należy wpisać 0."

                gfx.DrawString(test4, font9pxN, Brushes.Black,
 marginLeft + 27, yPosition + 28 + 14, New XStringFormat())

                test4 = "51."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(51)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)

                yPosition = yPosition + 23
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)

                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))
                test4 = "Kwota wydatkowana na zakup kas rejestrujących, przysługująca do zwrotu w danym okresie rozliczeniowym"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "52."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(52)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 23
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)

                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))
                test4 = "Nadwyżka podatku naliczonego nad należnym"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 0, New XStringFormat())

                test4 = "Jeżeli poz. 51 > 0 to poz. 53 = 0 w przeciwnym wypadku jeżeli (poz. 48 + poz. 49 + poz. 52) – poz. 38 >= 0 to wówczas"

                gfx.DrawString(test4, font9pxN, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 7, New XStringFormat())

                test4 = "poz. 53 = poz. 48 - poz. 38 + poz. 49 + poz. 52 w przeciwnym wypadku należy wpisać 0."

                gfx.DrawString(test4, font9pxN, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 14, New XStringFormat())

                test4 = "53."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(53)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)


                yPosition = yPosition + 23
                ' The 54 block has an outer 532 × 69 frame, and the 54 row inside it is indented
                ' 20. Below it, a 3 × 2 grid of 134-point cells starting at x 153 holds 540, 55,
                ' 56 on the first row and 560, 57, 58 on the second. Each value, amount or X, is
                ' right-aligned 52 points into its cell, at 205, 339 and 473.
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 532, 69)
                ' The inner frame of the 54 row runs from 43 to 406 from the margin, meeting the
                ' tax cell at 406. The outer 532 × 69 frame covers this row plus both rows of the
                ' refund grid (23 + 46).
                gfx.DrawRectangle(p2, marginLeft + 23 + 20, yPosition + 28, 363, 23)

                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))
                test4 = "Kwota do zwrotu na rachunek bankowy wskazany przez podatnika"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 20, yPosition + 28 + 2, New XStringFormat())
                test4 = "54."
                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())
                test4 = vx(54)

                gfx.DrawString(test4, font14pxN, Brushes.Black,
           marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 23
                ' The "w tym" caption cell runs from 53 to 153 and is 46 high. It spans both grid
                ' rows and ends exactly where the first grid column starts.
                gfx.DrawRectangle(p2, marginLeft + 23 + 30, yPosition + 28, 100, 46)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 130, yPosition + 28, 134, 23))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 130 + 134, yPosition + 28, 134, 23))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 130 + 268, yPosition + 28, 134, 23))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 130, yPosition + 28 + 23, 134, 23))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 130 + 134, yPosition + 28 + 23, 134, 23))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 130 + 268, yPosition + 28 + 23, 134, 23))
                test4 = "w tym kwota do zwrotu"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
  marginLeft + 58, yPosition + 35, New XStringFormat())
                test4 = "540. na rachunek w terminie 15 dni"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
 marginLeft + 155, yPosition + 28 + 0, New XStringFormat())
                test4 = "55. na rachunek VAT w terminie 25 dni"
                gfx.DrawString(test4, font9pxB, Brushes.Black,
 marginLeft + 289, yPosition + 28 + 0, New XStringFormat())
                test4 = "56. na rachunek w terminie 25 dni"
                gfx.DrawString(test4, font9pxB, Brushes.Black,
 marginLeft + 423, yPosition + 28 + 0, New XStringFormat())

                test4 = "560. na rachunek w terminie 40 dni"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
 marginLeft + 155, yPosition + 28 + 23, New XStringFormat())
                test4 = "57. na rachunek w terminie 60 dni"
                gfx.DrawString(test4, font9pxB, Brushes.Black,
 marginLeft + 289, yPosition + 28 + 23, New XStringFormat())
                test4 = "58. na rachunek w terminie 180 dni"
                gfx.DrawString(test4, font9pxB, Brushes.Black,
 marginLeft + 423, yPosition + 28 + 23, New XStringFormat())

                test4 = vx(540)

                gfx.DrawString(test4, font14pxN, Brushes.Black,
                              marginLeft + 240 - 35, yPosition + 35, sSFr)

                test4 = vx(55)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
    marginLeft + 240 + 134 - 35, yPosition + 35, sSFr)

                test4 = vx(56)

                gfx.DrawString(test4, font14pxN, Brushes.Black,
                              marginLeft + 240 + 268 - 35, yPosition + 35, sSFr)
                test4 = vx(560)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                              marginLeft + 240 - 35, yPosition + 35 + 23, sSFr)

                test4 = vx(57)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
    marginLeft + 240 + 134 - 35, yPosition + 35 + 23, sSFr)

                test4 = vx(58)

                gfx.DrawString(test4, font14pxN, Brushes.Black,
                              marginLeft + 240 + 268 - 35, yPosition + 35 + 23, sSFr)
                ' The position advances by 46 to step over both rows of the refund grid.
                yPosition = yPosition + 23 + 23
                ' Rows 59 to 62 follow the refund grid. Their label cells again merge the label
                ' and base columns, and each row is 23 high.
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))
                test4 = "Zaliczenie zwrotu podatku na poczet przyszłych zobowiązań podatkowych"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 1, New XStringFormat())

                test4 = "59."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(59)
                ' Field 59's value is right-aligned at 485, 55 points left of the 540 used by the
                ' other tax values. It therefore ends near the middle of the tax cell, which runs
                ' from 406 to 555.
                gfx.DrawString(test4, font14pxN, Brushes.Black,
               marginLeft + 540 - 55, yPosition + 35, sSFr)
                yPosition = yPosition + 23
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))

                test4 = "Wysokość zwrotu do zaliczenia na poczet przyszłych zobowiązań podatkowych"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 1, New XStringFormat())

                test4 = "60."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(60)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 23
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))

                test4 = "Rodzaj przyszłego zobowiązania podatkowego"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 1, New XStringFormat())

                test4 = "61."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(61)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 23
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))

                test4 = "Wysokość nadwyżki podatku naliczonego nad należnym do przeniesienia na następny okres rozliczeniowy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 1, New XStringFormat())

                test4 = "62."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(62)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                 marginLeft + 540, yPosition + 35, sSFr)

                yPosition = yPosition + 22
                ' 199 + 69 + 23 + 5 adds up to 296, the bottom of the E band, so section F starts
                ' directly below E.
                yPosition = yPosition1 + 199 + 69 + 23 + 5

                ' yPosition1 now holds F's start, 523, which places the notices below.
                yPosition1 = yPosition
                gfx.DrawRectangle(p2, marginLeft, yPosition + 1, 555, 3)
                ' The F band is 199 high from 5 below the bar. The tick row runs from 20 to 43,
                ' fields 68 and 69 (23 each) reach 89, the justification box (69) reaches 158, and
                ' email and phone (23 each) end at 204 = 5 + 199.
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(217, 217, 217)), New XRect(marginLeft, yPosition + 5, 555, 199))


                test4 = "F. INFORMACJE DODATKOWE"

                gfx.DrawString(test4, font13pxB, Brushes.Black,
                 marginLeft + 10, yPosition + 6, New XStringFormat())

                yPosition = yPosition

                ' The tick row has a 137-point label cell from 23 to 160. Five white cells of 79
                ' follow it, starting at 160, 239, 318, 397 and 476, and the last ends at 555.
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 20, 137, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 137, yPosition + 20, 79, 23))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 137 + 79, yPosition + 20, 79, 23))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 137 + 79 + 79, yPosition + 20, 79, 23))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 137 + 79 + 79 + 79, yPosition + 20, 79, 23))
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 137 + 79 + 79 + 79 + 79, yPosition + 20, 79, 23))

                test4 = "Podatnik wykonywał w okresie"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
               marginLeft + 26, yPosition + 20 + 0, New XStringFormat())

                test4 = "rozliczeniowym czynności, o których"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
               marginLeft + 26, yPosition + 20 + 7, New XStringFormat())

                test4 = "mowa w"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
               marginLeft + 26, yPosition + 20 + 14, New XStringFormat())

                test4 = "(zaznaczyć właściwe kwadraty):"

                gfx.DrawString(test4, font9pxN, Brushes.Black,
                  marginLeft + 26 + 30, yPosition + 20 + 14, New XStringFormat())

                test4 = "63."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 26 + 137, yPosition + 20 + 0, New XStringFormat())

                test4 = "64."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 26 + 137 + 79, yPosition + 20 + 0, New XStringFormat())

                test4 = "65."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 26 + 137 + 79 + 79, yPosition + 20 + 0, New XStringFormat())

                test4 = "66."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 26 + 137 + 79 + 79 + 79, yPosition + 20 + 0, New XStringFormat())
                test4 = "67."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                   marginLeft + 26 + 137 + 79 + 79 + 79 + 79, yPosition + 20 + 0, New XStringFormat())

                test4 = "art. 119 ustawy"

                ' Each article reference starts 20 points into its cell, at 183, 341, 420 and 499.
                ' The exception is field 64's longer text, which starts 5 points earlier, at 257.
                gfx.DrawString(test4, font85pxN, Brushes.Black,
                   marginLeft + 46 + 137, yPosition + 32, New XStringFormat())

                test4 = "art. 120 ust. 4 lub 5"

                gfx.DrawString(test4, font85pxN, Brushes.Black,
                   marginLeft + 46 + 137 + 79 - 5, yPosition + 32, New XStringFormat())

                test4 = "art. 122 ustawy"

                gfx.DrawString(test4, font85pxN, Brushes.Black,
                   marginLeft + 46 + 137 + 79 + 79, yPosition + 32, New XStringFormat())

                test4 = "art. 136 ustawy"

                gfx.DrawString(test4, font85pxN, Brushes.Black,
                   marginLeft + 46 + 137 + 79 + 79 + 79, yPosition + 32, New XStringFormat())

                test4 = "art. 108d ustawy"

                gfx.DrawString(test4, font85pxN, Brushes.Black,
                   marginLeft + 46 + 137 + 79 + 79 + 79 + 79, yPosition + 32, New XStringFormat())

                ' The five boxes sit at x 170, 245, 327, 405 and 485. Each X is right-aligned 7
                ' points to the right of its box (177, 252, 334, 412, 492), so it ends inside the
                ' 8-point box. Any non-empty slot ticks its box, so a zero amount, already
                ' blanked, leaves the box empty.
                gfx.DrawRectangle(p4, marginLeft + 170, yPosition + 30, 8, 8)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 170 - 1, yPosition + 30 - 1, 8, 8))
                gfx.DrawRectangle(p4, marginLeft + 245, yPosition + 30, 8, 8)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 245 - 1, yPosition + 30 - 1, 8, 8))
                gfx.DrawRectangle(p4, marginLeft + 327, yPosition + 30, 8, 8)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 327 - 1, yPosition + 30 - 1, 8, 8))
                gfx.DrawRectangle(p4, marginLeft + 405, yPosition + 30, 8, 8)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 405 - 1, yPosition + 30 - 1, 8, 8))
                gfx.DrawRectangle(p4, marginLeft + 485, yPosition + 30, 8, 8)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 485 - 1, yPosition + 30 - 1, 8, 8))

                test4 = vx(63)
                ' The test is on length alone. Any remaining text, whether an amount or an X,
                ' ticks the box, and only an empty slot leaves it blank.
                If Len(test4) > 0 Then
                    gfx.DrawString("X", font14pxN, Brushes.Black,
                    marginLeft + 177, yPosition + 27, sSFr)
                End If

                test4 = vx(64)
                If Len(test4) > 0 Then
                    gfx.DrawString("X", font14pxN, Brushes.Black,
                    marginLeft + 252, yPosition + 27, sSFr)
                End If

                test4 = vx(65)
                If Len(test4) > 0 Then
                    gfx.DrawString("X", font14pxN, Brushes.Black,
                    marginLeft + 334, yPosition + 27, sSFr)
                End If

                test4 = vx(66)
                If Len(test4) > 0 Then
                    gfx.DrawString("X", font14pxN, Brushes.Black,
                    marginLeft + 412, yPosition + 27, sSFr)
                End If

                test4 = vx(67)
                If Len(test4) > 0 Then
                    gfx.DrawString("X", font14pxN, Brushes.Black,
                    marginLeft + 492, yPosition + 27, sSFr)
                End If

                ' Moving the position down 15 makes field 68's row start at 43 below F's top,
                ' directly under the tick row, which ends there.
                yPosition = yPosition + 15
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))


                test4 = "Zbiorcza wysokość korekty podstawy opodatkowania, o której mowa w art. 89a ust. 1 ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 1, New XStringFormat())

                test4 = "która została uwzględniona w pozycjach K_15, K_17 i K_19."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                              marginLeft + 27, yPosition + 28 + 11, New XStringFormat())
                test4 = "68."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                                                 marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(68)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                               marginLeft + 540, yPosition + 35, sSFr)

                ' Field 69's row follows at 66, and the justification block starts 23 below that,
                ' at 89.
                yPosition = yPosition + 23
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 235 + 148, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 148, yPosition + 28, 149, 23))
                test4 = "Zbiorcza wysokość korekty podatku należnego, o której mowa w art. 89a ust. 1 ustawy"

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                  marginLeft + 27, yPosition + 28 + 1, New XStringFormat())

                test4 = "która została uwzględniona w pozycjach K_16, K_18 i K_20."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                              marginLeft + 27, yPosition + 28 + 11, New XStringFormat())
                test4 = "69."

                gfx.DrawString(test4, font9pxB, Brushes.Black,
                                                 marginLeft + 27 + 235 + 147, yPosition + 28 + 0, New XStringFormat())

                test4 = vx(69)
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                               marginLeft + 540, yPosition + 35, sSFr)
                yPosition = yPosition + 23
                ' The justification block is 69 high, from 89 to 158 below F's top. Its label cell
                ' runs from 23 to 198 and its white cell from 198 to 555.
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 175, 69)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 175, yPosition + 28, 357, 69))

                test4 = "Uzasadnienie przyczyn złożenia korekty"
                gfx.DrawString(test4, font9pxB, Brushes.Black,
                      marginLeft + 27, yPosition + 28 + 1, New XStringFormat())
                ' The justification is printed as a single line, right-aligned at 540 in 12
                ' points. Nothing wraps or shortens it, so longer text grows to the left.
                test4 = uz_skar
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                marginLeft + 540, yPosition + 35, sSFr)


                yPosition = yPosition + 69
                ' Email and phone rows each have a 283-point label cell from 23 to 306 and a white
                ' cell from 306 to 555.
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 283, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 48, yPosition + 28, 249, 23))
                test4 = "Adres email:"
                gfx.DrawString(test4, font9pxB, Brushes.Black,
                                                 marginLeft + 27, yPosition + 28 + 1, New XStringFormat())
                test4 = email
                ' The email address is drawn in 11 points, one size smaller than the phone number,
                ' and right-aligned at 430.
                gfx.DrawString(test4, font13pxN, Brushes.Black,
                                                               marginLeft + 430, yPosition + 35, sSFr)
                yPosition = yPosition + 23
                gfx.DrawRectangle(p2, marginLeft + 23, yPosition + 28, 283, 23)
                gfx.DrawRectangle(p2, New XSolidBrush(XColor.FromArgb(255, 255, 255)), New XRect(marginLeft + 23 + 235 + 48, yPosition + 28, 249, 23))
                test4 = "Telefon:"
                gfx.DrawString(test4, font9pxB, Brushes.Black,
                                                 marginLeft + 27, yPosition + 28 + 1, New XStringFormat())
                test4 = tel
                ' The phone number is right-aligned at 382, 76 points into its white cell, in 12
                ' points.
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                marginLeft + 382, yPosition + 34, sSFr)
                ' With the shown layout, page 2 places D.2 at 20, D.3 at 96, E at 227 and F at
                ' 523. The notices start from 523 + 189 = 712: the heading at 746 and the lines at
                ' 762, 771 and 784, all above the fixed footer at 800.
                yPosition = yPosition1 + 199 + 5 - 10 - 5
                yPosition1 = yPosition

                test4 = "Pouczenia"
                gfx.DrawString(test4, font85pxB, Brushes.Black,
                    marginLeft + 255, yPosition + 34, New XStringFormat())

                test4 = "W przypadku niewpłacenia w obowiązującym terminie podatku podlegającego wpłacie do urzędu skarbowego lub wpłacenia go w niepełnej wysokości niniejsza deklaracja stanowi"

                gfx.DrawString(test4, font85pxN, Brushes.Black,
                    marginLeft + 8, yPosition + 50, New XStringFormat())

                test4 = "podstawę do wystawienia tytułu wykonawczego zgodnie z przepisami o postępowaniu egzekucyjnym w administracji."

                gfx.DrawString(test4, font85pxN, Brushes.Black,
                    marginLeft + 8 + 13, yPosition + 59, New XStringFormat())

                test4 = "Za podanie nieprawdy lub zatajenie prawdy i przez to narażenie podatku na uszczuplenie grozi odpowiedzialność przewidziana w Kodeksie karnym skarbowym."

                gfx.DrawString(test4, font85pxN, Brushes.Black,
                               marginLeft + 8, yPosition + 72, New XStringFormat())

                ' The page-2 footer sits at absolute y 800, 15 points higher than page 1's, with
                ' its form label cell at the left margin.
                gfx.DrawRectangle(p2, marginLeft + 5, 800, 76, 15)
                ' The page-2 footer cells run from 5 to 81 and from 81 to 119 from the margin. The
                ' second cell is 1 point wider than page 1's.
                gfx.DrawRectangle(p2, marginLeft + 5 + 76, 800, 38, 15)
                If File.Exists("kwartal.txt") Then
                    test4 = "VAT-7K"
                    gfx.DrawString(test4, font14pxB, Brushes.Black,
                        marginLeft + 17, 801, New XStringFormat())
                    test4 = "(16)"
                    gfx.DrawString(test4, font7pxN, Brushes.Black,
                        marginLeft + 62, 808, New XStringFormat())
                Else
                    test4 = "VAT-7"
                    gfx.DrawString(test4, font14pxB, Brushes.Black,
                        marginLeft + 22, 801, New XStringFormat())
                    test4 = "(22)"
                    gfx.DrawString(test4, font7pxN, Brushes.Black,
                        marginLeft + 57, 808, New XStringFormat())
                End If
                ' As on page 1, the page number is "2" in 12 points followed by "/2" in 6 points.
                ' Here the pieces sit at 94 and 102.
                test4 = "2"
                gfx.DrawString(test4, font14pxN, Brushes.Black,
                                               marginLeft + 94, 801, New XStringFormat())
                test4 = "/2"
                gfx.DrawString(test4, font8pxN, Brushes.Black,
                                              marginLeft + 102, 806, New XStringFormat())
                ' strona is reset before saving, so even when the delete below fails, the next
                ' call starts on page 1.
                strona = 1

                ' The PDF goes next to the source under the same name, e.g. "dekl.xml" becomes
                ' "dekl.pdf". An existing PDF of that name is replaced.
                Dim sciezka_do_pliku_pdf As String = Path.ChangeExtension(sciezka_do_pliku, "pdf")

                ' If the delete throws, for example because a viewer holds the file open, the user
                ' is asked to close the PDF. The method then returns without saving and without
                ' exiting, so printing can be repeated once the file is closed.
                If File.Exists(sciezka_do_pliku_pdf) Then
                    Try
                        File.Delete(sciezka_do_pliku_pdf)
                    Catch ex As Exception
                        MsgBox("Najpierw zamknij plik pdf")
                        Exit Sub
                    End Try

                End If
                ' Save writes the whole two-page document at once. It is not inside the Try, so an
                ' error while writing, such as a folder that cannot be written to, propagates out
                ' of this method. strona has already been set back to 1 by then.
                pdfDoc.Save(sciezka_do_pliku_pdf)
                ' If aaa.txt exists in the working directory or CheckBox3 is ticked, the new PDF
                ' is opened with the program associated with PDF files.
                If File.Exists("aaa.txt") Or CheckBox3.Checked = True Then Process.Start(sciezka_do_pliku_pdf)
                ' The whole application ends after one successful save. Only the failed-delete
                ' path returns to the form.
                Application.Exit()
            End If
        End If


    End Sub


End Class
