''' <summary>
''' Serves PDFsharp the DejaVu Sans TrueType files (regular, bold, italic as asked) for every font
''' family. PDFsharp's own font lookup calls gdi32, which Mono doesn't have.
''' </summary>
Public Class DejaVuFontResolver
    Implements PdfSharp.Fonts.IFontResolver

    Private Const FontFolder As String = "/usr/share/fonts/truetype/dejavu/"

    Public Function ResolveTypeface(ByVal familyName As String, ByVal isBold As Boolean, ByVal isItalic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
        ' Face names are the file names: DejaVuSans, DejaVuSans-Bold, -Oblique, -BoldOblique.
        Dim aStyle As String = If(isBold, "Bold", "") & If(isItalic, "Oblique", "")
        Return New PdfSharp.Fonts.FontResolverInfo("DejaVuSans" & If(aStyle = "", "", "-" & aStyle))
    End Function

    Public Function GetFont(ByVal faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
        Return IO.File.ReadAllBytes(FontFolder & faceName & ".ttf")
    End Function
End Class
