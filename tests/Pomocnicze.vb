Imports System.Collections.Generic
Imports System.Drawing.Printing
Imports System.Text
Imports NetTopologySuite.IO.Esri.Dbf
Imports NetTopologySuite.IO.Esri.Dbf.Fields

' The programs keep their state in shared fields and files of the working folder: no two tests run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Pomocnicze
    Private Const Wszystkie As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.Instance
    Public ReadOnly ModulVatue As Type = Type.GetType("vatue.mainModule, vatue", True)

    ' Calls a member that the program keeps private; cel is the object, or the module's Type.
    Function Wywolaj(ByVal cel As Object, ByVal nazwa As String, ByVal ParamArray argumenty() As Object) As Object
        Dim typ As Type = If(TypeOf cel Is Type, DirectCast(cel, Type), cel.GetType())
        Return typ.GetMethod(nazwa, Wszystkie).Invoke(If(TypeOf cel Is Type, Nothing, cel), argumenty)
    End Function

    Sub Ustaw(ByVal cel As Object, ByVal nazwa As String, ByVal wartosc As Object)
        Dim typ As Type = If(TypeOf cel Is Type, DirectCast(cel, Type), cel.GetType())
        typ.GetField(nazwa, Wszystkie).SetValue(If(TypeOf cel Is Type, Nothing, cel), wartosc)
    End Sub

    ' Writes a dBase table in code page 1250, as the program that starts vatue leaves them.
    Sub ZapiszTabele(ByVal sciezka As String, ByVal pola As List(Of DbfField), ByVal wiersze As IEnumerable(Of Dictionary(Of String, Object)))
        Using dbf As New DbfWriter(sciezka, pola, Encoding.GetEncoding(1250))
            For Each wiersz In wiersze
                ' Fields that a row leaves out stay blank.
                dbf.Write(pola.ToDictionary(Function(p) p.Name, Function(p) If(wiersz.ContainsKey(p.Name), wiersz(p.Name), Nothing)))
            Next
        End Using
    End Sub

    Function Tekstowe(ByVal ParamArray nazwy() As String) As List(Of DbfField)
        Return nazwy.Select(Function(n) CType(New DbfCharacterField(n, 60), DbfField)).ToList()
    End Function

    ' Prints with vatue's PrintPage handler as Button2_Click joins it, onto page images; a job that
    ' never ends is stopped at 20 pages.
    Function Drukuj(ByVal handler As String) As Bitmap()
        Dim doc As New PrintDocument
        AddHandler doc.PrintPage, DirectCast([Delegate].CreateDelegate(GetType(PrintPageEventHandler), ModulVatue.GetMethod(handler, Wszystkie)), PrintPageEventHandler)
        Dim stron As Integer = 0
        AddHandler doc.PrintPage, Sub(s, e)
                                      stron += 1
                                      If stron = 20 Then e.HasMorePages = False
                                  End Sub
        Dim podglad As New PreviewPrintController
        doc.PrintController = podglad
        doc.Print()
        Return podglad.GetPreviewPageInfo().Select(Function(s) DirectCast(s.Image, Bitmap)).ToArray()
    End Function

    ' Dark pixels in a box of a page image.
    Function Ciemne(ByVal strona As Bitmap, ByVal x As Integer, ByVal y As Integer, ByVal szer As Integer, ByVal wys As Integer) As Integer
        Dim ile As Integer = 0
        For i = x To x + szer - 1
            For j = y To y + wys - 1
                If strona.GetPixel(i, j).GetBrightness() < 0.5 Then ile += 1
            Next
        Next
        Return ile
    End Function
End Module
