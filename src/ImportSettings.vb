''' <summary>
''' Separator choices for reading delimited text, with the same culture-based defaults as
''' ExportSettings and AutoDetect starting False. Analysis.LoadSaveFile overwrites the field and
''' decimal separators from a save file's settings element.
''' </summary>
Public Class ImportSettings
    Public AutoDetect As Boolean

    Public FieldSeparator As String
    Public LineSeparator As String

    Public NumberDecimalSeparator As String
    Public NumberGroupSeparator As String

    Public Sub New()
        AutoDetect = False
        Dim aCI As New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name, False)
        FieldSeparator = aCI.TextInfo.ListSeparator
        LineSeparator = Environment.NewLine
        NumberDecimalSeparator = aCI.NumberFormat.NumberDecimalSeparator
        NumberGroupSeparator = ""
    End Sub

End Class
