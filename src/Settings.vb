''' <summary>
''' Holds one separator choice; Value is the text to insert and Desc is what a list shows.
''' </summary>
Public Class Separator
    Public Name As String
    Public Value As String
    Public Desc As String

    Public Sub New(ByVal aName As String, ByVal aSeparator As String, ByVal aDesc As String)
        Name = aName
        Value = aSeparator
        Desc = aDesc
    End Sub

    Public Overrides Function ToString() As String
        Return Desc
    End Function

End Class

''' <summary>
''' Converts between the separator enums, their saved names and the characters they stand for, and
''' keeps the chosen pair in settings.xml in the executable's folder.
''' </summary>
Public Class Settings

    ''' <summary>
    ''' Every folder property below is combined from this directory on each read, so reassigning
    ''' MainPath moves them all.
    ''' </summary>
    Public Shared MainPath As String = IO.Path.GetDirectoryName(Application.ExecutablePath)

    Public Shared ReadOnly Property PathSave() As String
        Get
            Return IO.Path.Combine(MainPath, "Save")
        End Get
    End Property

    Public Shared ReadOnly Property PathImport() As String
        Get
            Return IO.Path.Combine(MainPath, "Import")
        End Get
    End Property

    Public Shared ReadOnly Property PathModels() As String
        Get
            Return IO.Path.Combine(MainPath, "Models")
        End Get
    End Property

    Public Shared ReadOnly Property PathExport() As String
        Get
            Return IO.Path.Combine(MainPath, "CSV")
        End Get
    End Property

    Public Shared ReadOnly Property PathPDF() As String
        Get
            Return IO.Path.Combine(MainPath, "PDF")
        End Get
    End Property

    ' ----------------------------------------------------------------------
    ' Decimal Separator
    ' ----------------------------------------------------------------------

    Public Shared Function GetDecimalSeparator(ByVal aName As String) As SepDec
        ' Enum.Parse is case-sensitive here, so "dot" or an empty string throws and yields DOT. A
        ' numeric string such as "7" parses to an undefined value, which GetDecimalSeparatorChar
        ' then maps to ".".
        Try
            Return [Enum].Parse(GetType(SepDec), aName)
        Catch ex As Exception
            Return SepDec.DOT
        End Try
    End Function

    ''' <summary>
    ''' Only COMMA gives a comma; every other value, defined or not, gives a dot.
    ''' </summary>
    Public Shared Function GetDecimalSeparatorChar(ByVal aSep As SepDec) As String
        Select Case aSep
            Case SepDec.COMMA
                Return ","
            Case SepDec.DOT
                Return "."
            Case Else
                Return "."
        End Select
    End Function

    ''' <summary>
    ''' The string overload is the one Load uses; SetDefault uses the enum overload.
    ''' </summary>
    Public Sub SetDecimalSeparator(ByVal aName As String)
        DecimalSeparator = GetDecimalSeparator(aName)
    End Sub

    Public Sub SetDecimalSeparator(ByVal aSeparator As SepDec)
        DecimalSeparator = aSeparator
    End Sub

    Public Function GetDecimalSeparator() As SepDec
        Return DecimalSeparator
    End Function

    Public Function GetDecimalSeparatorChar() As String
        Return GetDecimalSeparatorChar(DecimalSeparator)
    End Function

    ''' <summary>
    ''' Name holds the enum name that SetDecimalSeparator(String) accepts, and Desc holds the label
    ''' to display.
    ''' </summary>
    Public Shared Function GetDecimalSeparatorList() As DataTable
        Dim aTable As New DataTable
        aTable.Columns.Add("Name", GetType(String))
        aTable.Columns.Add("Desc", GetType(String))

        aTable.Rows.Add(New String() _
                            {[Enum].GetName(GetType(SepDec), SepDec.DOT), _
                             "DOT (.)"})

        aTable.Rows.Add(New String() _
                            {[Enum].GetName(GetType(SepDec), SepDec.COMMA), _
                             "COMMA (,)"})

        Return aTable
    End Function

    ' ----------------------------------------------------------------------
    ' Field Separator
    ' ----------------------------------------------------------------------

    Public Shared Function GetFieldSeparator(ByVal aName As String) As SepFld
        ' Same parsing rules as for decimal separators, with TAB as the fallback.
        Try
            Return [Enum].Parse(GetType(SepFld), aName)
        Catch ex As Exception
            Return SepFld.TAB
        End Try
    End Function

    ''' <summary>
    ''' Unknown values give a tab, matching the parse fallback.
    ''' </summary>
    Public Shared Function GetFieldSeparatorChar(ByVal aSep As SepFld) As String
        Select Case aSep
            Case SepFld.SEMICOLON
                Return ";"
            Case SepFld.SPACE
                Return " "
            Case SepFld.TAB
                Return vbTab
            Case Else
                Return vbTab
        End Select
    End Function

    Public Sub SetFieldSeparator(ByVal aName As String)
        FieldSeparator = GetFieldSeparator(aName)
    End Sub

    Public Sub SetFieldSeparator(ByVal aSeparator As SepFld)
        FieldSeparator = aSeparator
    End Sub

    Public Function GetFieldSeparator() As SepFld
        Return FieldSeparator
    End Function

    Public Function GetFieldSeparatorChar() As String
        Return GetFieldSeparatorChar(FieldSeparator)
    End Function

    ''' <summary>
    ''' Rows appear in SPACE, TAB, SEMICOLON order.
    ''' </summary>
    Public Shared Function GetFieldSeparatorList() As DataTable
        Dim aTable As New DataTable
        aTable.Columns.Add("Name", GetType(String))
        aTable.Columns.Add("Desc", GetType(String))

        aTable.Rows.Add(New String() _
                            {[Enum].GetName(GetType(SepFld), SepFld.SPACE), _
                             "SPACE ( )"})

        aTable.Rows.Add(New String() _
                            {[Enum].GetName(GetType(SepFld), SepFld.TAB), _
                             "TAB (0x09)"})

        aTable.Rows.Add(New String() _
                            {[Enum].GetName(GetType(SepFld), SepFld.SEMICOLON), _
                             "SEMICOLON (;)"})

        Return aTable
    End Function


    ' ----------------------------------------------------------------------

    ' Values
    Private FieldSeparator As SepFld
    ''' <summary>
    ''' Instance state written by Load, SetDefault and the setters, and read by Save and the
    ''' instance getters.
    ''' </summary>
    Private DecimalSeparator As SepDec

    ''' <summary>
    ''' Defaults are applied first, so an element missing from the file keeps its default; when the
    ''' file is absent, the defaults are written out at once.
    ''' </summary>
    Public Sub Load()
        SetDefault()
        Dim aDoc As New Xml.XmlDocument
        aDoc.XmlResolver = Nothing
        Dim aFile As String = MainPath & "\settings.xml"
        If IO.File.Exists(aFile) Then
            aDoc.Load(aFile)
            Dim aNode As Xml.XmlNode
            ' The root must be named settings; other element names are ignored.
            For Each aNode In aDoc.SelectSingleNode("settings").ChildNodes
                Select Case aNode.Name
                    Case "decimalseparator"
                        SetDecimalSeparator(aNode.InnerText)

                    Case "fieldseparator"
                        SetFieldSeparator(aNode.InnerText)

                End Select
            Next
        Else
            Save()
        End If
    End Sub

    ''' <summary>
    ''' Stores the enum names, the form Load passes back to the string setters.
    ''' </summary>
    Public Sub Save()
        Dim aDoc As New Xml.XmlDocument
        Dim aRoot As Xml.XmlElement

        aDoc.AppendChild(aDoc.CreateXmlDeclaration("1.0", Nothing, Nothing))

        aRoot = aDoc.CreateElement("settings")
        aDoc.AppendChild(aRoot)

        aRoot.AppendChild(aDoc.CreateElement("decimalseparator")).InnerText = DecimalSeparator.ToString
        aRoot.AppendChild(aDoc.CreateElement("fieldseparator")).InnerText = FieldSeparator.ToString

        aDoc.Save(MainPath & "\settings.xml")
    End Sub

    ''' <summary>
    ''' The decimal separator follows the current culture, comma when the culture uses one and dot
    ''' otherwise; the field separator is always TAB.
    ''' </summary>
    Public Sub SetDefault()
        Dim aCI As New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name, False)

        FieldSeparator = SepFld.TAB
        If aCI.NumberFormat.NumberDecimalSeparator = "," Then
            SetDecimalSeparator(SepDec.COMMA)
        Else
            SetDecimalSeparator(SepDec.DOT)
        End If
    End Sub

End Class
