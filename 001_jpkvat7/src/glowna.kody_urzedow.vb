' Turns a tax-office code into that office's display name. The function compares the code against
' a fixed table written as one Select Case and returns an empty string when the code is not in the
' table. The table covers four blocks of codes, starting 12, 18, 24 and 26, with the blocks
' separated by dashed comment lines. There is no shared state and nothing has to be called first,
' so the function can be called at any time on the form instance.
Partial Public Class glowna : Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The parameter and the return value have no declared type, so both are Object. For a String
    ''' argument the lookup is an exact match on the characters: "1228" is found, but " 1228" or
    ''' "1228 " falls through to the empty result because nothing is trimmed. Callers should test
    ''' for an empty string rather than Nothing to detect an unknown code.
    ''' </summary>
    Public Function kody_urzedow(ByVal kod_us)

        ' The empty default is the "not found" result. Any code that matches no Case, including
        ' Nothing and "", leaves this value unchanged and it is what gets returned.
        Dim nazwa_urzedu As String = ""
        ' Select Case checks the Case labels from the top and stops at the first match. The labels
        ' are ordered by office name, not by code, so "1228" is checked before "1201". This makes
        ' no difference while every code is distinct. If a code were entered twice, only its first
        ' occurrence would ever be returned.
        Select Case kod_us

            ' The first block holds the codes beginning 12. Example: passing "1228" stops at this
            ' first label and returns "Drugi Urząd Skarbowy Kraków". Passing "1229" matches no
            ' label in any block and returns "".
            Case "1228" : nazwa_urzedu = "Drugi Urząd Skarbowy Kraków"
            Case "1224" : nazwa_urzedu = "Drugi Urząd Skarbowy w Tarnowie"
            ' In each block, the code ending in 01 maps to an "Izba Skarbowa" name rather than an
            ' "Urząd Skarbowy" name. Here "1201" gives "Izba Skarbowa w Krakowie".
            Case "1201" : nazwa_urzedu = "Izba Skarbowa w Krakowie"
            Case "1271" : nazwa_urzedu = "Małopolski Urząd Skarbowy"
            Case "1207" : nazwa_urzedu = "Pierwszy Urząd Skarbowy Kraków"
            Case "1223" : nazwa_urzedu = "Pierwszy Urząd Skarbowy w Tarnowie"
            Case "1208" : nazwa_urzedu = "Urząd Skarbowy Kraków - Krowodrza"
            Case "1209" : nazwa_urzedu = "Urząd Skarbowy Kraków - Nowa Huta"
            Case "1210" : nazwa_urzedu = "Urząd Skarbowy Kraków - Podgórze"
            Case "1211" : nazwa_urzedu = "Urząd Skarbowy Kraków - Prądnik"
            Case "1212" : nazwa_urzedu = "Urząd Skarbowy Kraków - Stare Miasto"
            Case "1213" : nazwa_urzedu = "Urząd Skarbowy Kraków - Śródmieście"
            Case "1202" : nazwa_urzedu = "Urząd Skarbowy w Bochni"
            Case "1203" : nazwa_urzedu = "Urząd Skarbowy w Brzesku"
            Case "1204" : nazwa_urzedu = "Urząd Skarbowy w Chrzanowie"
            Case "1205" : nazwa_urzedu = "Urząd Skarbowy w Dąbrowie Tarnowskiej"
            Case "1206" : nazwa_urzedu = "Urząd Skarbowy w Gorlicach"
            Case "1214" : nazwa_urzedu = "Urząd Skarbowy w Limanowej"
            Case "1215" : nazwa_urzedu = "Urząd Skarbowy w Miechowie"
            Case "1216" : nazwa_urzedu = "Urząd Skarbowy w Myślenicach"
            Case "1217" : nazwa_urzedu = "Urząd Skarbowy w Nowym Sączu"
            Case "1218" : nazwa_urzedu = "Urząd Skarbowy w Nowym Targu"
            Case "1219" : nazwa_urzedu = "Urząd Skarbowy w Olkuszu"
            Case "1220" : nazwa_urzedu = "Urząd Skarbowy w Oświęcimiu"
            Case "1221" : nazwa_urzedu = "Urząd Skarbowy w Proszowicach"
            Case "1222" : nazwa_urzedu = "Urząd Skarbowy w Suchej Beskidzkiej"
            Case "1225" : nazwa_urzedu = "Urząd Skarbowy w Wadowicach"
            Case "1226" : nazwa_urzedu = "Urząd Skarbowy w Wieliczce"
            Case "1227" : nazwa_urzedu = "Urząd Skarbowy w Zakopanem"
            '---------------------------------------------------------------------
            Case "1822" : nazwa_urzedu = "Drugi Urząd Skarbowy w Rzeszowie"
            ' The block for codes beginning 18 follows. Its labels are again ordered by name, so
            ' "1822" comes before "1801". A new code added to this block only needs a label that
            ' is unique across the whole Select, not a position that fits the numeric order.
            Case "1801" : nazwa_urzedu = "Izba Skarbowa w Rzeszowie"
            Case "1816" : nazwa_urzedu = "Pierwszy Urząd Skarbowy w Rzeszowie"
            Case "1871" : nazwa_urzedu = "Podkarpacki Urząd Skarbowy w Rzeszowie"
            Case "1802" : nazwa_urzedu = "Urząd Skarbowy w Brzozowie"
            Case "1803" : nazwa_urzedu = "Urząd Skarbowy w Dębicy"
            Case "1804" : nazwa_urzedu = "Urząd Skarbowy w Jarosławiu"
            Case "1805" : nazwa_urzedu = "Urząd Skarbowy w Jaśle"
            Case "1806" : nazwa_urzedu = "Urząd Skarbowy w Kolbuszowej"
            Case "1807" : nazwa_urzedu = "Urząd Skarbowy w Krośnie"
            Case "1808" : nazwa_urzedu = "Urząd Skarbowy w Lesku"
            Case "1809" : nazwa_urzedu = "Urząd Skarbowy w Leżajsku"
            Case "1810" : nazwa_urzedu = "Urząd Skarbowy w Lubaczowie"
            Case "1811" : nazwa_urzedu = "Urząd Skarbowy w Łańcucie"
            Case "1812" : nazwa_urzedu = "Urząd Skarbowy w Mielcu"
            Case "1823" : nazwa_urzedu = "Urząd Skarbowy w Nisku"
            Case "1813" : nazwa_urzedu = "Urząd Skarbowy w Przemyślu"
            Case "1814" : nazwa_urzedu = "Urząd Skarbowy w Przeworsku"
            Case "1815" : nazwa_urzedu = "Urząd Skarbowy w Ropczycach"
            Case "1817" : nazwa_urzedu = "Urząd Skarbowy w Sanoku"
            Case "1818" : nazwa_urzedu = "Urząd Skarbowy w Stalowej Woli"
            Case "1819" : nazwa_urzedu = "Urząd Skarbowy w Strzyżowie"
            Case "1820" : nazwa_urzedu = "Urząd Skarbowy w Tarnobrzegu"
            Case "1821" : nazwa_urzedu = "Urząd Skarbowy w Ustrzykach Dolnych"
            '----------------------------------------------------------------------
            Case "2461" : nazwa_urzedu = "Biuro Krajowej Informacji Podatkowej w Bielsku-Białej"
            ' The block for codes beginning 24 contains "2461", the one entry in the table whose
            ' name is not a tax office or a tax chamber. It is returned in exactly the same way as
            ' the others.
            Case "2472" : nazwa_urzedu = "Drugi Śląski Urząd Skarbowy w Bielsku-Białej"
            Case "2404" : nazwa_urzedu = "Drugi Urząd Skarbowy w Bielsku-Białej"
            Case "2410" : nazwa_urzedu = "Drugi Urząd Skarbowy w Częstochowie"
            Case "2413" : nazwa_urzedu = "Drugi Urząd Skarbowy w Gliwicach"
            Case "2417" : nazwa_urzedu = "Drugi Urząd Skarbowy w Katowicach"
            Case "2401" : nazwa_urzedu = "Izba Skarbowa w Katowicach"
            Case "2471" : nazwa_urzedu = "Pierwszy Śląski Urząd Skarbowy w Sosnowcu"
            Case "2403" : nazwa_urzedu = "Pierwszy Urząd Skarbowy w Bielsku-Białej"
            Case "2409" : nazwa_urzedu = "Pierwszy Urząd Skarbowy w Częstochowie"
            Case "2412" : nazwa_urzedu = "Pierwszy Urząd Skarbowy w Gliwicach"
            Case "2416" : nazwa_urzedu = "Pierwszy Urząd Skarbowy w Katowicach"
            Case "2402" : nazwa_urzedu = "Urząd Skarbowy w Będzinie"
            Case "2405" : nazwa_urzedu = "Urząd Skarbowy w Bytomiu"
            Case "2406" : nazwa_urzedu = "Urząd Skarbowy w Chorzowie"
            Case "2407" : nazwa_urzedu = "Urząd Skarbowy w Cieszynie"
            Case "2408" : nazwa_urzedu = "Urząd Skarbowy w Czechowicach-Dziedzicach"
            Case "2411" : nazwa_urzedu = "Urząd Skarbowy w Dąbrowie Górniczej"
            Case "2414" : nazwa_urzedu = "Urząd Skarbowy w Jastrzębiu-Zdroju"
            Case "2415" : nazwa_urzedu = "Urząd Skarbowy w Jaworznie"
            Case "2418" : nazwa_urzedu = "Urząd Skarbowy w Kłobucku"
            Case "2419" : nazwa_urzedu = "Urząd Skarbowy w Lublińcu"
            Case "2420" : nazwa_urzedu = "Urząd Skarbowy w Mikołowie"
            Case "2421" : nazwa_urzedu = "Urząd Skarbowy w Mysłowicach"
            Case "2422" : nazwa_urzedu = "Urząd Skarbowy w Myszkowie"
            Case "2423" : nazwa_urzedu = "Urząd Skarbowy w Piekarach Śląskich"
            Case "2424" : nazwa_urzedu = "Urząd Skarbowy w Pszczynie"
            Case "2425" : nazwa_urzedu = "Urząd Skarbowy w Raciborzu"
            Case "2426" : nazwa_urzedu = "Urząd Skarbowy w Rudzie Śląskiej"
            Case "2427" : nazwa_urzedu = "Urząd Skarbowy w Rybniku"
            Case "2428" : nazwa_urzedu = "Urząd Skarbowy w Siemianowicach Śląskich"
            Case "2429" : nazwa_urzedu = "Urząd Skarbowy w Sosnowcu"
            Case "2430" : nazwa_urzedu = "Urząd Skarbowy w Tarnowskich Górach"
            Case "2431" : nazwa_urzedu = "Urząd Skarbowy w Tychach"
            Case "2432" : nazwa_urzedu = "Urząd Skarbowy w Wodzisławiu Śląskim"
            Case "2433" : nazwa_urzedu = "Urząd Skarbowy w Zabrzu"
            Case "2434" : nazwa_urzedu = "Urząd Skarbowy w Zawierciu"
            Case "2435" : nazwa_urzedu = "Urząd Skarbowy w Żorach"
            Case "2436" : nazwa_urzedu = "Urząd Skarbowy w Żywcu"
            '----------------------------------------------------------------------
            Case "2605" : nazwa_urzedu = "Drugi Urząd Skarbowy w Kielcach"
            ' The last block holds the codes beginning 26. Example: "2601" returns "Izba Skarbowa
            ' w Kielcach".
            Case "2601" : nazwa_urzedu = "Izba Skarbowa w Kielcach"
            Case "2604" : nazwa_urzedu = "Pierwszy Urząd Skarbowy w Kielcach"
            Case "2671" : nazwa_urzedu = "Świętokrzyski Urząd Skarbowy w Kielcach"
            Case "2602" : nazwa_urzedu = "Urząd Skarbowy w Busku-Zdroju"
            Case "2603" : nazwa_urzedu = "Urząd Skarbowy w Jędrzejowie"
            Case "2614" : nazwa_urzedu = "Urząd Skarbowy w Kazimierzy Wielkiej"
            Case "2606" : nazwa_urzedu = "Urząd Skarbowy w Końskich"
            Case "2607" : nazwa_urzedu = "Urząd Skarbowy w Opatowie"
            Case "2608" : nazwa_urzedu = "Urząd Skarbowy w Ostrowcu Świętokrzyskim"
            Case "2609" : nazwa_urzedu = "Urząd Skarbowy w Pińczowie"
            Case "2610" : nazwa_urzedu = "Urząd Skarbowy w Sandomierzu"
            Case "2611" : nazwa_urzedu = "Urząd Skarbowy w Skarżysku-Kamiennej"
            Case "2612" : nazwa_urzedu = "Urząd Skarbowy w Starachowicach"
            Case "2613" : nazwa_urzedu = "Urząd Skarbowy w Staszowie"
            ' This is the final label. A code that gets past it without a match leaves the empty
            ' default in place.
            Case "2615" : nazwa_urzedu = "Urząd Skarbowy we Włoszczowie"

        End Select
        ' The variable holds either the name from the matched label or the empty default, so the
        ' function never returns Nothing.
        Return nazwa_urzedu
    End Function


End Class
