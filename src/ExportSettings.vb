''' <summary>
''' Separator choices for writing delimited text, initialised from the current culture: its list
''' separator for fields, its decimal separator for numbers, no group separator, and the platform
''' newline for lines.
''' </summary>
Public Class ExportSettings
    Public FieldSeparator As String
    Public LineSeparator As String

    Public NumberDecimalSeparator As String
    Public NumberGroupSeparator As String

    Public Sub New()
        Dim aCI As New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name, False)
        FieldSeparator = aCI.TextInfo.ListSeparator
        LineSeparator = Environment.NewLine
        NumberDecimalSeparator = aCI.NumberFormat.NumberDecimalSeparator
        NumberGroupSeparator = ""
    End Sub

End Class
