Imports PdfSharp.Fonts

''' <summary>
''' Font resolver for PDFsharp: serves the family Arial in the styles that druk_vat7 uses
''' (regular, bold, bold italic) from the system font folder, files arial.ttf, arialbd.ttf and
''' arialbi.ttf, as on Windows.
''' </summary>
Public Class czcionki_arial
    Implements IFontResolver

    Public Function ResolveTypeface(ByVal familyName As String, ByVal isBold As Boolean, ByVal isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        If isBold And isItalic Then Return New FontResolverInfo("arialbi")
        If isBold Then Return New FontResolverInfo("arialbd")
        Return New FontResolverInfo("arial")
    End Function

    Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
        Return System.IO.File.ReadAllBytes(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), faceName & ".ttf"))
    End Function

End Class
