''' <summary>
''' The reading of data files and of settings.xml.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' Table starts as Nothing and is passed to GetCSV with auto-detection on, and the tests read
    ''' whatever table it holds after the call.
    ''' </summary>
    Private Function Parse(ByVal Text As String) As DataTable
        Dim Table As DataTable = Nothing
        Utils.GetCSV(Text, Table, New ImportSettings With {.AutoDetect = True})
        Return Table
    End Function

    <Fact>
    Public Sub GetCSV_DetectsTabOrSemicolonAndDotOrCommaDecimals()
        Dim NL As String = Environment.NewLine
        ' Both inputs hold the same numbers, one tab-separated with dots and one
        ' semicolon-separated with commas, so each must parse to the same two rows.
        For Each Table As DataTable In {Parse("0.1" & vbTab & "2.5" & NL & "0.2" & vbTab & "3.5"), Parse("0,1;2,5" & NL & "0,2;3,5")}
            Assert.Equal(2, Table.Rows.Count)
            Assert.Equal({0.1, 2.5}, Table.Rows(0).ItemArray.Cast(Of Double)())
            Assert.Equal(3.5, Table.Rows(1)(1))
        Next
    End Sub

    <Fact>
    Public Sub GetCSV_ThrowsAppExceptionOnTextWhereNumbersBelong()
        ' A letter in a numeric column must raise AppException, and its message must quote the
        ' offending cell.
        Dim Thrown As AppException = Assert.Throws(Of AppException)(Function() Parse("0.1" & vbTab & "2.5" & Environment.NewLine & "0.2" & vbTab & "x1"))
        Assert.Contains("Value:x1", Thrown.Message)
    End Sub

    <Fact>
    Public Sub ModelTree_TakesAModelFileWithNoName()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "saieus-models-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Folder, "Gas"))
        ' The model file has no name element, so this checks that it still loads as the single
        ' category's single model.
        File.WriteAllText(Path.Combine(Folder, "Gas", "unnamed.model"), "<model><version>1</version><filename>k.txt</filename></model>")
        Dim Tree As New ModelTree(Folder)
        Tree.MakeTree()
        Assert.Equal("", Tree.GetRoot.Categories.Single().Models.Single().Name)
    End Sub

    <Fact>
    Public Sub Settings_AreWrittenAndReadBackAndUnknownNamesFallBack()
        ' MainPath is shared state, so it is saved here and restored in Finally to keep other
        ' tests unaffected.
        Dim Before As String = Settings.MainPath
        Settings.MainPath = Path.Combine(Path.GetTempPath(), "saieus-settings-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Settings.MainPath)
        Try
            Dim Written As New Settings
            Written.SetDecimalSeparator(SepDec.COMMA)
            Written.SetFieldSeparator(SepFld.SPACE)
            Written.Save()
            ' A second instance must get its values from settings.xml, not from the first one's
            ' memory.
            Dim Read As New Settings
            Read.Load()
            Assert.Equal(SepDec.COMMA, Read.GetDecimalSeparator())
            Assert.Equal(SepFld.SPACE, Read.GetFieldSeparator())

            ' Unrecognised separator names must fall back to DOT and TAB on the next Load.
            File.WriteAllText(Path.Combine(Settings.MainPath, "settings.xml"),
                              "<settings><decimalseparator>PIPE</decimalseparator><fieldseparator>comma</fieldseparator></settings>")
            Read.Load()
            Assert.Equal(SepDec.DOT, Read.GetDecimalSeparator())
            Assert.Equal(SepFld.TAB, Read.GetFieldSeparator())
        Finally
            Settings.MainPath = Before
        End Try
    End Sub
End Class
