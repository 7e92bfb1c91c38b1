' Holds one adsorption analysis: two input data tables, the model parameters, the fit results, and
' the files that store them. The input and parameter setters raise ParamsChanged so callers can
' tell whether results are stale. ExportToFile writes an XML .sav descriptor plus a folder of
' delimited text tables. LoadSaveFile reads the same pair back and uses the separators recorded in
' the descriptor to parse numbers. GetTab1, GetTab2 and GetTab11 join input rows to result rows by
' index, and ExportToCSV lays those joins out in a fixed 22-column sheet.
Imports System.Text
Imports PdfSharp
Imports PdfSharp.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Analysis
    Public Property UserFileName As String
    Public Property UserFileName2 As String
    Public Property SaveDateInfo As String = Nothing

    Private _UserData As DataTable
    ''' <summary>
    ''' Assigning any table, even the same instance, sets ParamsChanged; unlike the numeric setters
    ''' there is no equality check.
    ''' </summary>
    Public Property UserData() As DataTable
        Get
            Return _UserData
        End Get
        Set(ByVal value As DataTable)
            ParamsChanged = True
            _UserData = value
        End Set
    End Property

    Private _UserData2 As DataTable
    Public Property UserData2() As DataTable
        Get
            Return _UserData2
        End Get
        Set(ByVal value As DataTable)
            ParamsChanged = True
            _UserData2 = value
        End Set
    End Property

    ''' <summary>
    ''' Set by the constructor and by every setter whose value changes; nothing in this class clears
    ''' it, so clearing is left to whichever caller recomputes the results.
    ''' </summary>
    Public ParamsChanged As Boolean
    ''' <summary>
    ''' Shared defaults copied into each new instance by the constructor; changing them affects only
    ''' instances created afterwards.
    ''' </summary>
    Public Shared DefLambda As Double = 0.0
    Public Shared DefEC1 As Double = 3.6
    Public Shared DefEC2 As Double = 300.0
    Public Shared DefEC11 As Double = 3.6
    Public Shared DefModel As String = Nothing

    Private _lambda As Double
    ''' <summary>
    ''' The setter marks ParamsChanged only when the value differs, so assigning the same lambda
    ''' again leaves ParamsChanged as it was; EC1, EC11, EC2 and Model follow the same rule.
    ''' </summary>
    Public Property Lambda() As Double
        Get
            Return _lambda
        End Get
        Set(ByVal value As Double)
            If value <> _lambda Then
                ParamsChanged = True
                _lambda = value
            End If
        End Set
    End Property

    Private _EC1 As Double
    Public Property EC1() As Double
        Get
            Return _EC1
        End Get
        Set(ByVal value As Double)
            If value <> _EC1 Then
                ParamsChanged = True
                _EC1 = value
            End If
        End Set
    End Property

    Private _EC11 As Double
    Public Property EC11() As Double
        Get
            Return _EC11
        End Get
        Set(ByVal value As Double)
            If value <> _EC11 Then
                ParamsChanged = True
                _EC11 = value
            End If
        End Set
    End Property

    Private _EC2 As Double
    Public Property EC2() As Double
        Get
            Return _EC2
        End Get
        Set(ByVal value As Double)
            If value <> _EC2 Then
                ParamsChanged = True
                _EC2 = value
            End If
        End Set
    End Property

    Private _Model As String
    Public Property Model() As String
        Get
            Return _Model
        End Get
        Set(ByVal value As String)
            ' Visual Basic string comparison with <> treats Nothing and an empty string as equal,
            ' so switching between them does not mark a change.
            If value <> _Model Then
                ParamsChanged = True
                _Model = value
            End If
        End Set
    End Property

    ' Results
    Public Peak As Double
    ''' <summary>
    ''' Standard deviation of the fit; saved and reloaded with the descriptor and printed in the CSV
    ''' sheet.
    ''' </summary>
    Public StDev As Double

    ''' <summary>
    ''' Of these tables, only Res1 through Res6 and Res31 are written and read back, and Res31 is
    ''' stored as Result7.txt.
    ''' </summary>
    Public Res1 As DataTable
    Public Res2 As DataTable
    Public Res21 As DataTable
    Public Res3 As DataTable
    Public Res4 As DataTable
    Public Res5 As DataTable
    Public Res6 As DataTable
    Public Res31 As DataTable
    Public Res4L As DataTable
    Public Res6L As DataTable
    Public Res11 As DataTable

    ''' <summary>
    ''' Data files use the decimal and field separators of Form1.sett. The descriptor's settings
    ''' element records saveSett's separator names, which LoadSaveFile uses to read back both the
    ''' data files and the lambda and stdev values.
    ''' </summary>
    Public Sub ExportToFile(ByVal aPath As String, ByVal aName As String, ByVal saveSett As Settings)
        Dim aExpSett As New ExportSettings

        aExpSett.NumberDecimalSeparator = Form1.sett.GetDecimalSeparatorChar()
        aExpSett.FieldSeparator = Form1.sett.GetFieldSeparatorChar()

        ' Culture copy with the export decimal separator and an empty group separator, so
        ' Lambda.ToString(aCi) writes 0.5 as "0,5" when the comma is chosen.
        Dim aCi As New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name)
        aCi.NumberFormat.NumberDecimalSeparator = aExpSett.NumberDecimalSeparator
        aCi.NumberFormat.NumberGroupSeparator = aExpSett.NumberGroupSeparator

        Dim aDoc As New Xml.XmlDocument
        Dim aDecl As Xml.XmlDeclaration = aDoc.CreateXmlDeclaration("1.0", Nothing, Nothing)
        aDoc.AppendChild(aDecl)

        Dim aRoot As Xml.XmlElement = aDoc.CreateElement("analysis")
        aDoc.AppendChild(aRoot)

        Dim aNode As Xml.XmlNode
        ' The settings element must come before lambda and stdev, because LoadSaveFile walks the
        ' children in order and applies this element to its culture before parsing those numbers.
        aNode = aDoc.CreateElement("settings")
        aNode.Attributes.Append(aDoc.CreateAttribute("decimalseparator")).Value = saveSett.GetDecimalSeparator().ToString()
        aNode.Attributes.Append(aDoc.CreateAttribute("fieldseparator")).Value = saveSett.GetFieldSeparator().ToString()
        aRoot.AppendChild(aNode)

        aRoot.AppendChild(aDoc.CreateElement("name")).InnerText = aName

        aNode = aDoc.CreateElement("model1")
        aNode.InnerText = Model
        ' The version attribute is read back into ModelVersion on load.
        aNode.Attributes.Append(aDoc.CreateAttribute("version")).Value = Models.GetModel(Model).Version
        aRoot.AppendChild(aNode)

        aRoot.AppendChild(aDoc.CreateElement("userfile1")).InnerText = UserFileName
        aRoot.AppendChild(aDoc.CreateElement("lambda")).InnerText = Lambda.ToString(aCi)
        aRoot.AppendChild(aDoc.CreateElement("stdev")).InnerText = StDev.ToString(aCi)
        aRoot.AppendChild(aDoc.CreateElement("date")).InnerText = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")

        ' Data
        Dim aTargetPath As String = IO.Path.Combine(aPath, aName)
        ' The data folder sits beside the .sav file under the same name; DeleteSaveFile and
        ' LoadSaveFile both rely on this pairing.
        If Not IO.Directory.Exists(aTargetPath) Then
            IO.Directory.CreateDirectory(aTargetPath)
        End If
        Dim aFile As String
        ' These file names must stay paired with the same tables in LoadSaveFile; Result7.txt
        ' holds Res31.
        aFile = aTargetPath & "\UserData1.txt"
        Utils.SaveCSVFile(aFile, Utils.DataTableToString(UserData, aExpSett))

        aFile = aTargetPath & "\Result1.txt"
        Utils.SaveCSVFile(aFile, Utils.DataTableToString(Res1, aExpSett))

        aFile = aTargetPath & "\Result2.txt"
        Utils.SaveCSVFile(aFile, Utils.DataTableToString(Res2, aExpSett))

        aFile = aTargetPath & "\Result3.txt"
        Utils.SaveCSVFile(aFile, Utils.DataTableToString(Res3, aExpSett))

        aFile = aTargetPath & "\Result4.txt"
        Utils.SaveCSVFile(aFile, Utils.DataTableToString(Res4, aExpSett))

        aFile = aTargetPath & "\Result5.txt"
        Utils.SaveCSVFile(aFile, Utils.DataTableToString(Res5, aExpSett))

        aFile = aTargetPath & "\Result6.txt"
        Utils.SaveCSVFile(aFile, Utils.DataTableToString(Res6, aExpSett))

        aFile = aTargetPath & "\Result7.txt"
        Utils.SaveCSVFile(aFile, Utils.DataTableToString(Res31, aExpSett))

        ' The descriptor is saved last, after all the data files.
        aDoc.Save(aPath & "\" & aName & ".sav")
    End Sub

    ''' <summary>
    ''' Removes the .sav descriptor and its data folder with everything inside; any exception is
    ''' shown in a message box and not rethrown.
    ''' </summary>
    Public Shared Sub DeleteSaveFile(ByVal aPath As String, ByVal aName As String)
        Try
            Dim aFolder As String = IO.Path.Combine(aPath, aName)
            Dim aFile As String = aFolder & ".sav"

            If IO.File.Exists(aFile) Then IO.File.Delete(aFile)
            If IO.Directory.Exists(aFolder) Then IO.Directory.Delete(aFolder, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing when the .sav file does not exist. Otherwise returns a new Analysis filled
    ''' from the descriptor, and from the data files as well when aImportData is True.
    ''' </summary>
    Public Shared Function LoadSaveFile(ByVal aPath As String, ByVal aName As String, ByVal aImportData As Boolean) As Analysis
        Dim aDoc As New Xml.XmlDocument
        ' With no resolver, external entities and DTD references named in the file are not
        ' fetched.
        aDoc.XmlResolver = Nothing
        Dim aFI As Xml.XmlNode
        Dim aVA As Xml.XmlNode
        Dim aFile As String = IO.Path.Combine(aPath, aName & ".sav")

        Dim aAnal As New Analysis
        Dim aImportset As New ImportSettings

        ' Starts with the current culture's separators; a settings element, if present, replaces
        ' the decimal separator before lambda and stdev are parsed.
        Dim aCi As New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name)

        If IO.File.Exists(aFile) Then
            aDoc.Load(aFile)

            ' The root element must be named analysis, otherwise SelectSingleNode returns Nothing
            ' and the loop throws; element names not listed below are ignored.
            For Each aNode As Xml.XmlNode In aDoc.SelectSingleNode("analysis").ChildNodes
                Select Case aNode.Name
                    Case "settings"
                        aFI = aNode.Attributes.GetNamedItem("fieldseparator")
                        If aFI IsNot Nothing Then
                            Dim aSF As SepFld

                            ' An unrecognised name falls back to TAB through
                            ' Settings.GetFieldSeparator.
                            aSF = Settings.GetFieldSeparator(aFI.Value)
                            aImportset.FieldSeparator = Settings.GetFieldSeparatorChar(aSF)

                        End If

                        ' Decimal separator 
                        aFI = aNode.Attributes.GetNamedItem("decimalseparator")
                        If aFI IsNot Nothing Then
                            Dim decimSep1 As SepDec

                            ' An unrecognised name falls back to DOT through
                            ' Settings.GetDecimalSeparator.
                            decimSep1 = Settings.GetDecimalSeparator(aFI.Value)
                            aImportset.NumberDecimalSeparator = Settings.GetDecimalSeparatorChar(decimSep1)

                        End If
                        ' Applied even when both attributes are missing, which leaves the current
                        ' culture's decimal separator and the empty group separator from
                        ' ImportSettings.
                        aCi.NumberFormat.NumberDecimalSeparator = aImportset.NumberDecimalSeparator
                        aCi.NumberFormat.NumberGroupSeparator = aImportset.NumberGroupSeparator

                    Case "name"
                        aAnal.Name = aNode.InnerText
                    Case "desc"
                        aAnal.Desc = aNode.InnerText

                    Case "model1"
                        aAnal.Model = aNode.InnerText

                        aVA = aNode.Attributes.GetNamedItem("version")
                        If aVA IsNot Nothing Then
                            aAnal.ModelVersion = aNode.Attributes("version").Value
                        End If

                    Case "lambda"
                        ' Goes through the Lambda setter, so ParamsChanged stays True as the
                        ' constructor left it.
                        aAnal.Lambda = Convert.ToDouble(aNode.InnerText, aCi)
                    Case "stdev"
                        aAnal.StDev = Convert.ToDouble(aNode.InnerText, aCi)
                    Case "date"
                        aAnal.SaveDateInfo = aNode.InnerText

                    Case "userfile1"
                        ' Writes the auto-property backing fields directly; userfile2 is read when
                        ' the element is present.
                        aAnal._UserFileName = aNode.InnerText

                    Case "userfile2"
                        aAnal._UserFileName2 = aNode.InnerText

                End Select
            Next

            ' Data files are parsed with the separators taken from the settings element into this
            ' new instance's tables.
            If aImportData Then
                Dim aFolder As String = IO.Path.Combine(aPath, aName)

                Dim aFileData As String = aFolder & "\UserData1.txt"
                Utils.LoadCSVFile(aFileData, aAnal.UserData, aImportset)
                Utils.LoadCSVFile(aFolder & "\Result1.txt", aAnal.Res1, aImportset)
                Utils.LoadCSVFile(aFolder & "\Result2.txt", aAnal.Res2, aImportset)
                Utils.LoadCSVFile(aFolder & "\Result3.txt", aAnal.Res3, aImportset)
                Utils.LoadCSVFile(aFolder & "\Result4.txt", aAnal.Res4, aImportset)
                Utils.LoadCSVFile(aFolder & "\Result5.txt", aAnal.Res5, aImportset)
                Utils.LoadCSVFile(aFolder & "\Result6.txt", aAnal.Res6, aImportset)
                Utils.LoadCSVFile(aFolder & "\Result7.txt", aAnal.Res31, aImportset)

            End If
        Else
            Return Nothing
        End If

        Return aAnal
    End Function

    ''' <summary>
    ''' Joins Res1 and Res31 row by row up to Res1's row count, so Res31 needs at least as many
    ''' rows. Each row takes columns 0 to 2 of Res1 and columns 1 and 2 of Res31, the five values
    ''' ExportToCSV reads.
    ''' </summary>
    Public Function GetTab2() As DataTable
        Dim aTab As New DataTable
        aTab.Columns.Add("col1", GetType(Double))
        aTab.Columns.Add("col2", GetType(Double))
        aTab.Columns.Add("col3", GetType(Double))
        aTab.Columns.Add("col4", GetType(Double))
        aTab.Columns.Add("col5", GetType(Double))
        aTab.Columns.Add("col6", GetType(Double))
        For i As Integer = 0 To Res1.Rows.Count - 1
            aTab.Rows.Add(Res1.Rows(i).Item(0), Res1.Rows(i).Item(1), Res1.Rows(i).Item(2), _
                          Res31.Rows(i).Item(1), Res31.Rows(i).Item(2))
        Next
        Return aTab
    End Function

    ''' <summary>
    ''' Row i pairs the first two columns of UserData row i with column 1 of Res2 row i as the
    ''' fitted value, so Res2 needs at least as many rows as UserData.
    ''' </summary>
    Public Function GetTab1() As DataTable
        ' RP, Amount_Adsorbed, X(i)
        Dim aTab As New DataTable
        aTab.Columns.Add("col1", GetType(Double))
        aTab.Columns.Add("col2", GetType(Double))
        aTab.Columns.Add("col3", GetType(Double))
        For i As Integer = 0 To UserData.Rows.Count - 1
            aTab.Rows.Add(UserData.Rows(i).Item(0), UserData.Rows(i).Item(1), Res2.Rows(i).Item(1))
        Next
        Return aTab
    End Function

    ''' <summary>
    ''' Same index join for the second data set: UserData2 with column 1 of Res21.
    ''' </summary>
    Public Function GetTab11() As DataTable
        ' RP, Amount_Adsorbed, X(i)
        Dim aTab As New DataTable
        aTab.Columns.Add("col1", GetType(Double))
        aTab.Columns.Add("col2", GetType(Double))
        aTab.Columns.Add("col3", GetType(Double))
        For i As Integer = 0 To UserData2.Rows.Count - 1
            aTab.Rows.Add(UserData2.Rows(i).Item(0), UserData2.Rows(i).Item(1), Res21.Rows(i).Item(1))
        Next
        Return aTab
    End Function


    Public Name As String
    Public Desc As String

    Public ModelVersion As String
    Public ModelVersion2 As String

    ''' <summary>
    ''' Backing fields are set directly and bypass the change checks, so ParamsChanged is forced
    ''' True at the end to mark the new instance as not yet computed.
    ''' </summary>
    Public Sub New()
        ' Both input tables start empty, each with two Double columns.
        _UserData = New DataTable
        _UserData.Columns.Add("col1", GetType(Double))
        _UserData.Columns.Add("col2", GetType(Double))
        _UserData2 = New DataTable
        _UserData2.Columns.Add("col1", GetType(Double))
        _UserData2.Columns.Add("col2", GetType(Double))
        _lambda = DefLambda
        _Model = DefModel
        _EC1 = DefEC1
        _EC2 = DefEC2
        _EC11 = DefEC11
        Name = "Noname"
        ParamsChanged = True
    End Sub

    ''' <summary>
    ''' Builds a 22-column string grid with fixed labels in columns 0 and 2, the GetTab2 block in
    ''' columns 7 to 11 and the GetTab1 block in columns 14 to 16. Every cell is then written
    ''' followed by the field separator, so each line ends with one.
    ''' </summary>
    Public Sub ExportToCSV(ByVal aFileName As String, ByRef aOptions As ExportSettings)
        Dim aCi As New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name)
        aCi.NumberFormat.NumberDecimalSeparator = aOptions.NumberDecimalSeparator
        aCi.NumberFormat.NumberGroupSeparator = aOptions.NumberGroupSeparator

        Dim aRowCnt As Integer = 0
        Dim aText As New StringBuilder

        Dim aTable As New DataTable
        For i As Integer = 1 To 22
            aTable.Columns.Add("C" & i.ToString, GetType(String))
        Next

        ' All-empty template row; cells that are never filled print as empty fields.
        Dim aInitData(21) As String

        ' GetTab2 is built again for the loop below; both calls read the same Res1 and Res31.
        Dim aDataRows As Integer = GetTab2().Rows.Count

        Dim aResultRow As DataRow
        Dim aIsothermRow As DataRow
        ' aDataRows + 1 rows: row 0 for headers, rows 1..aDataRows for data. The fixed labels reach
        ' row 19 and the isotherm block needs GetTab1's row count, so both must fit within aDataRows.
        For aRowCnt = 0 To aDataRows
            aTable.Rows.Add(aInitData)
        Next


        aTable.Rows(1).Item(0) = "SAIEUS NLDFT ANALYSIS"
        aTable.Rows(9).Item(0) = "Sample (ID)"
        aTable.Rows(9).Item(2) = UserFileName
        aTable.Rows(11).Item(0) = "Selected(Model1)"
        aTable.Rows(11).Item(2) = Model
        aTable.Rows(17).Item(0) = "Lambda"
        aTable.Rows(17).Item(2) = Lambda
        aTable.Rows(19).Item(0) = "St Dev of Fit"
        aTable.Rows(19).Item(2) = StDev

        aRowCnt = 0

        aTable.Rows(0).Item(7) = "w"
        aTable.Rows(0).Item(8) = "dV/dw"
        aTable.Rows(0).Item(9) = "V cum"
        aTable.Rows(0).Item(10) = "dS/dw"
        aTable.Rows(0).Item(11) = "S cum"

        For Each aResultRow In GetTab2.Rows
            aRowCnt += 1
            ' The e format gives six decimals and a three-digit exponent: 0.00123 becomes
            ' 1.230000e-003 with a dot separator, or 1,230000e-003 with a comma.
            aTable.Rows(aRowCnt).Item(7) = String.Format(aCi, "{0:e}", aResultRow.Item(0))
            aTable.Rows(aRowCnt).Item(8) = String.Format(aCi, "{0:e}", aResultRow.Item(1))
            aTable.Rows(aRowCnt).Item(9) = String.Format(aCi, "{0:e}", aResultRow.Item(2))
            aTable.Rows(aRowCnt).Item(10) = String.Format(aCi, "{0:e}", aResultRow.Item(3))
            aTable.Rows(aRowCnt).Item(11) = String.Format(aCi, "{0:e}", aResultRow.Item(4))
        Next
        aRowCnt = 0

        aTable.Rows(0).Item(14) = "P/P0"
        aTable.Rows(0).Item(15) = "Amount Adsorbed"
        aTable.Rows(0).Item(16) = "Fit"

        For Each aIsothermRow In GetTab1.Rows
            aRowCnt += 1
            aTable.Rows(aRowCnt).Item(14) = String.Format(aCi, "{0:e}", aIsothermRow.Item(0))
            aTable.Rows(aRowCnt).Item(15) = String.Format(aCi, "{0:e}", aIsothermRow.Item(1))
            aTable.Rows(aRowCnt).Item(16) = String.Format(aCi, "{0:e}", aIsothermRow.Item(2))
        Next

        Dim j As Integer

        ' Writes rows 0 to aDataRows in full, 22 fields each.
        For i As Integer = 0 To aDataRows
            For j = 0 To 21
                aText.Append(String.Format("{0}{1}", aTable.Rows(i).Item(j), aOptions.FieldSeparator))
            Next
            aText.AppendLine()
        Next
        Utils.SaveCSVFile(aFileName, aText.ToString)
    End Sub
End Class
