Imports System
Imports System.Xml.XPath



Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Imports System.Security.Cryptography


Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Forms

Partial Public Class glowna : Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Maps a four-digit tax office code to the office's full name for the offices listed below.
    ''' Both the parameter and the return value are untyped, so the caller receives the name as an
    ''' Object that holds a String. Any code not listed, including an empty one, returns "".
    ''' </summary>
    Public Function kody_urzedow(ByVal kod_us)

        ' Starts as "" so that a code matching no Case returns an empty name rather than Nothing.
        ' Callers should test for "" to detect an unknown code.
        Dim Keys As String = ""
        ' Each Case compares against a string literal, so the code must equal one of the literals
        ' exactly. For example, "1228" finds its office, while a code with spaces around it or
        ' extra characters matches nothing and returns "".
        Select Case kod_us

            ' Select Case stops at the first Case that matches. If a code were listed twice, only
            ' its first entry would ever be returned, so search the whole list for a code before
            ' adding it. Within each block, entries are ordered by office name rather than by
            ' code.
            Case "1228" : Keys = "Drugi Urząd Skarbowy Kraków"
            Case "1224" : Keys = "Drugi Urząd Skarbowy w Tarnowie"
            Case "1201" : Keys = "Izba Skarbowa w Krakowie"
            Case "1271" : Keys = "Małopolski Urząd Skarbowy"
            Case "1207" : Keys = "Pierwszy Urząd Skarbowy Kraków"
            Case "1223" : Keys = "Pierwszy Urząd Skarbowy w Tarnowie"
            Case "1208" : Keys = "Urząd Skarbowy Kraków - Krowodrza"
            Case "1209" : Keys = "Urząd Skarbowy Kraków - Nowa Huta"
            Case "1210" : Keys = "Urząd Skarbowy Kraków - Podgórze"
            Case "1211" : Keys = "Urząd Skarbowy Kraków - Prądnik"
            Case "1212" : Keys = "Urząd Skarbowy Kraków - Stare Miasto"
            Case "1213" : Keys = "Urząd Skarbowy Kraków - Śródmieście"
            Case "1202" : Keys = "Urząd Skarbowy w Bochni"
            Case "1203" : Keys = "Urząd Skarbowy w Brzesku"
            Case "1204" : Keys = "Urząd Skarbowy w Chrzanowie"
            Case "1205" : Keys = "Urząd Skarbowy w Dąbrowie Tarnowskiej"
            Case "1206" : Keys = "Urząd Skarbowy w Gorlicach"
            Case "1214" : Keys = "Urząd Skarbowy w Limanowej"
            Case "1215" : Keys = "Urząd Skarbowy w Miechowie"
            Case "1216" : Keys = "Urząd Skarbowy w Myślenicach"
            Case "1217" : Keys = "Urząd Skarbowy w Nowym Sączu"
            Case "1218" : Keys = "Urząd Skarbowy w Nowym Targu"
            Case "1219" : Keys = "Urząd Skarbowy w Olkuszu"
            Case "1220" : Keys = "Urząd Skarbowy w Oświęcimiu"
            Case "1221" : Keys = "Urząd Skarbowy w Proszowicach"
            Case "1222" : Keys = "Urząd Skarbowy w Suchej Beskidzkiej"
            Case "1225" : Keys = "Urząd Skarbowy w Wadowicach"
            Case "1226" : Keys = "Urząd Skarbowy w Wieliczce"
            Case "1227" : Keys = "Urząd Skarbowy w Zakopanem"
            '---------------------------------------------------------------------
            Case "1822" : Keys = "Drugi Urząd Skarbowy w Rzeszowie"
            Case "1801" : Keys = "Izba Skarbowa w Rzeszowie"
            Case "1816" : Keys = "Pierwszy Urząd Skarbowy w Rzeszowie"
            Case "1871" : Keys = "Podkarpacki Urząd Skarbowy w Rzeszowie"
            Case "1802" : Keys = "Urząd Skarbowy w Brzozowie"
            Case "1803" : Keys = "Urząd Skarbowy w Dębicy"
            Case "1804" : Keys = "Urząd Skarbowy w Jarosławiu"
            Case "1805" : Keys = "Urząd Skarbowy w Jaśle"
            Case "1806" : Keys = "Urząd Skarbowy w Kolbuszowej"
            Case "1807" : Keys = "Urząd Skarbowy w Krośnie"
            Case "1808" : Keys = "Urząd Skarbowy w Lesku"
            Case "1809" : Keys = "Urząd Skarbowy w Leżajsku"
            Case "1810" : Keys = "Urząd Skarbowy w Lubaczowie"
            Case "1811" : Keys = "Urząd Skarbowy w Łańcucie"
            Case "1812" : Keys = "Urząd Skarbowy w Mielcu"
            Case "1823" : Keys = "Urząd Skarbowy w Nisku"
            Case "1813" : Keys = "Urząd Skarbowy w Przemyślu"
            Case "1814" : Keys = "Urząd Skarbowy w Przeworsku"
            Case "1815" : Keys = "Urząd Skarbowy w Ropczycach"
            Case "1817" : Keys = "Urząd Skarbowy w Sanoku"
            Case "1818" : Keys = "Urząd Skarbowy w Stalowej Woli"
            Case "1819" : Keys = "Urząd Skarbowy w Strzyżowie"
            Case "1820" : Keys = "Urząd Skarbowy w Tarnobrzegu"
            Case "1821" : Keys = "Urząd Skarbowy w Ustrzykach Dolnych"
            '----------------------------------------------------------------------
            Case "2461" : Keys = "Biuro Krajowej Informacji Podatkowej w Bielsku-Białej"
            Case "2472" : Keys = "Drugi Śląski Urząd Skarbowy w Bielsku-Białej"
            Case "2404" : Keys = "Drugi Urząd Skarbowy w Bielsku-Białej"
            Case "2410" : Keys = "Drugi Urząd Skarbowy w Częstochowie"
            Case "2413" : Keys = "Drugi Urząd Skarbowy w Gliwicach"
            Case "2417" : Keys = "Drugi Urząd Skarbowy w Katowicach"
            Case "2401" : Keys = "Izba Skarbowa w Katowicach"
            Case "2471" : Keys = "Pierwszy Śląski Urząd Skarbowy w Sosnowcu"
            Case "2403" : Keys = "Pierwszy Urząd Skarbowy w Bielsku-Białej"
            Case "2409" : Keys = "Pierwszy Urząd Skarbowy w Częstochowie"
            Case "2412" : Keys = "Pierwszy Urząd Skarbowy w Gliwicach"
            Case "2416" : Keys = "Pierwszy Urząd Skarbowy w Katowicach"
            Case "2402" : Keys = "Urząd Skarbowy w Będzinie"
            Case "2405" : Keys = "Urząd Skarbowy w Bytomiu"
            Case "2406" : Keys = "Urząd Skarbowy w Chorzowie"
            Case "2407" : Keys = "Urząd Skarbowy w Cieszynie"
            Case "2408" : Keys = "Urząd Skarbowy w Czechowicach-Dziedzicach"
            Case "2411" : Keys = "Urząd Skarbowy w Dąbrowie Górniczej"
            Case "2414" : Keys = "Urząd Skarbowy w Jastrzębiu-Zdroju"
            Case "2415" : Keys = "Urząd Skarbowy w Jaworznie"
            Case "2418" : Keys = "Urząd Skarbowy w Kłobucku"
            Case "2419" : Keys = "Urząd Skarbowy w Lublińcu"
            Case "2420" : Keys = "Urząd Skarbowy w Mikołowie"
            Case "2421" : Keys = "Urząd Skarbowy w Mysłowicach"
            Case "2422" : Keys = "Urząd Skarbowy w Myszkowie"
            Case "2423" : Keys = "Urząd Skarbowy w Piekarach Śląskich"
            Case "2424" : Keys = "Urząd Skarbowy w Pszczynie"
            Case "2425" : Keys = "Urząd Skarbowy w Raciborzu"
            Case "2426" : Keys = "Urząd Skarbowy w Rudzie Śląskiej"
            Case "2427" : Keys = "Urząd Skarbowy w Rybniku"
            Case "2428" : Keys = "Urząd Skarbowy w Siemianowicach Śląskich"
            Case "2429" : Keys = "Urząd Skarbowy w Sosnowcu"
            Case "2430" : Keys = "Urząd Skarbowy w Tarnowskich Górach"
            Case "2431" : Keys = "Urząd Skarbowy w Tychach"
            Case "2432" : Keys = "Urząd Skarbowy w Wodzisławiu Śląskim"
            Case "2433" : Keys = "Urząd Skarbowy w Zabrzu"
            Case "2434" : Keys = "Urząd Skarbowy w Zawierciu"
            Case "2435" : Keys = "Urząd Skarbowy w Żorach"
            Case "2436" : Keys = "Urząd Skarbowy w Żywcu"
            '----------------------------------------------------------------------
            Case "2605" : Keys = "Drugi Urząd Skarbowy w Kielcach"
            Case "2601" : Keys = "Izba Skarbowa w Kielcach"
            Case "2604" : Keys = "Pierwszy Urząd Skarbowy w Kielcach"
            Case "2671" : Keys = "Świętokrzyski Urząd Skarbowy w Kielcach"
            Case "2602" : Keys = "Urząd Skarbowy w Busku-Zdroju"
            Case "2603" : Keys = "Urząd Skarbowy w Jędrzejowie"
            Case "2614" : Keys = "Urząd Skarbowy w Kazimierzy Wielkiej"
            Case "2606" : Keys = "Urząd Skarbowy w Końskich"
            Case "2607" : Keys = "Urząd Skarbowy w Opatowie"
            Case "2608" : Keys = "Urząd Skarbowy w Ostrowcu Świętokrzyskim"
            Case "2609" : Keys = "Urząd Skarbowy w Pińczowie"
            Case "2610" : Keys = "Urząd Skarbowy w Sandomierzu"
            Case "2611" : Keys = "Urząd Skarbowy w Skarżysku-Kamiennej"
            Case "2612" : Keys = "Urząd Skarbowy w Starachowicach"
            Case "2613" : Keys = "Urząd Skarbowy w Staszowie"
            Case "2615" : Keys = "Urząd Skarbowy we Włoszczowie"

        End Select
        ' The returned text is the literal from the matching Case, with no trimming or other
        ' change.
        Return Keys
    End Function


End Class
