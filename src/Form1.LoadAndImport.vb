' Sets up the main form when it loads and brings isotherm data in from a file. Form1_Load
' registers the model click handler and creates the analysis, settings and tooltip objects. It
' also fills the chart descriptions, binds the separator lists, loads settings and applies default
' control values, then makes sure the working folders exist and points the file dialogs at them.
' ImportFile parses a chosen file into a fresh table and hands it to InputDataChange.
' InputDataChange copies the rows into B_ana, fills the 1-based ep/ev arrays and binds both
' isotherm charts. Calculation is enabled only while DataIsValid holds, and StepAdd moves the
' wizard only under that same check.
Imports System.Windows.Forms.DataVisualization.Charting
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.IO
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' The fixed increment for NumericBoxes, incr, is set where Form1.vb declares it.

    Private WithEvents Chart32 As System.Windows.Forms.DataVisualization.Charting.Chart
    Private WithEvents Chart31 As System.Windows.Forms.DataVisualization.Charting.Chart
    Private WithEvents Chart21 As System.Windows.Forms.DataVisualization.Charting.Chart
    Private WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Private WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Private WithEvents Chart22 As System.Windows.Forms.DataVisualization.Charting.Chart

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Models.Init(AddressOf ModelItemClick)
        ' ReDim without Preserve gives three empty slots, indexed 0 to 2, and drops anything held
        ' before.
        ReDim Overlays(2)
        B_ana = New Analysis
        ' Created before the separator lists are bound below, whose handlers already write to it.
        sett = New Settings
        ChartTooltip = New ToolTip
        AboutText = String.Format("{0} {1}{2}{3}{2}{4}", My.Application.Info.Title, My.Application.Info.Version, vbCrLf,
                               My.Application.Info.Description, My.Application.Info.Copyright)
        ' PDFsharp looks fonts up through gdi32, which only Windows has; elsewhere DejaVu Sans serves.
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then
            PdfSharp.Fonts.GlobalFontSettings.FontResolver = New DejaVuFontResolver
        End If

        ' Each array is read by ChartDescProperty position: title, X axis title, Y axis title,
        ' then a repeat of the title. Chart21 and Chart24 carry extra trailing entries.
        ChartDesc("Chart1") = New String() {"Adsorption Isotherm Data", "Relative pressure", "V, cc(STP)/g", "Adsorption Isotherm Data"}
        ChartDesc("Chart2") = New String() {"Adsorption Isotherm Data, logarithmic scale", "Relative pressure", "V, cc(STP)/g", "Adsorption Isotherm Data, logarithmic scale"}
        ChartDesc("Chart21") = New String() {"PSD", "Pore width, Å", "Volume, cc/g", "PSD", "PSD, cc/g/Å"}
        ChartDesc("Chart22") = New String() {"Isotherms", "Relative pressure", "V, cc(STP)/g", "Isotherms"}
        ChartDesc("Chart23") = New String() {"Fitting Error", "Lambda", "St Dev", "Fitting Error"}
        ChartDesc("Chart24") = New String() {"L-Curve", "St Dev", "Roughness", "L-Curve", "Log(Roughness)", "Log(St Dev)"}
        ChartDesc("Chart25") = New String() {"Isotherms", "Relative pressure", "V, cc(STP)/g", "Isotherms"}
        ChartDesc("Chart31") = New String() {"PSD", "Pore width, Å", "PSD, cc/g/Å", "PSD"}
        ChartDesc("Chart32") = New String() {"PSD Surface Area", "Pore width, Å", "PSD, m^2/Å/g", "PSD Surface Area"}
        ChartDesc("Chart33") = New String() {"Cumulative PSD", "Pore width, Å", "Volume, cc/g", "Cumulative PSD"}
        ChartDesc("Chart34") = New String() {"Cumulative Surface Area", "Pore width, Å", "S Area, m^2/g", "Cumulative Surface Area"}

        ' A failure in binding or in sett.Load shows its message and skips every later step, so
        ' the defaults and folders are then left unset.
        Try
            ' ValueMember and DisplayMember are set before DataSource, so the binding already uses
            ' Name and Desc when the list is attached.
            FormSettings.cbxDecSep.ValueMember = "Name"
            FormSettings.cbxDecSep.DisplayMember = "Desc"
            FormSettings.cbxDecSep.DataSource = Settings.GetDecimalSeparatorList

            FormSettings.cbxFldSep.ValueMember = "Name"
            FormSettings.cbxFldSep.DisplayMember = "Desc"
            FormSettings.cbxFldSep.DataSource = Settings.GetFieldSeparatorList

            ' A Nothing Tag marks the button as having no model yet; DataIsValid checks
            ' ButtonStartModel1 through IsModelSelected.
            ButtonStartModel1.Text = "Select model"
            ButtonStartModel1.Tag = Nothing
            ButtonSolutionModel1.Text = "Select model"
            ButtonSolutionModel1.Tag = Nothing

            sett.Load()

            FormSetDefaultValues()

            Try
                ' This runs after sett.Load, so the folders created are the paths in effect once
                ' settings are loaded.
                If Not (Directory.Exists(Settings.PathImport)) Then
                    Directory.CreateDirectory(Settings.PathImport)
                End If
                If Not (Directory.Exists(Settings.PathSave)) Then
                    Directory.CreateDirectory(Settings.PathSave)
                End If
                If Not (Directory.Exists(Settings.PathExport)) Then
                    Directory.CreateDirectory(Settings.PathExport)
                End If
                If Not (Directory.Exists(Settings.PathPDF)) Then
                    Directory.CreateDirectory(Settings.PathPDF)
                End If
                If Not (Directory.Exists(Settings.PathModels)) Then
                    Directory.CreateDirectory(Settings.PathModels)
                End If
                ' The dialogs get their start folders only if every directory check and creation
                ' above succeeded; otherwise the inner Catch reports the error and they keep their
                ' prior folders.
                OpenImportData.InitialDirectory = Settings.PathImport
                ExportAnalysis.InitialDirectory = Settings.PathSave
                ExportCSV.InitialDirectory = Settings.PathExport
                SFD_PDF.InitialDirectory = Settings.PathPDF
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Init Directory")
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub FormSetDefaultValues()
        UpDawnLambda.Value = Analysis.DefLambda
        UpDawnLambda.Increment = 0.25D
        EC1.Value = Analysis.DefEC1
        EC1.Increment = 0.5D
        EC11.Value = Analysis.DefEC11
        EC11.Increment = 0.5D
        EC2.Value = Analysis.DefEC2
        EC2.Increment = 10D

        PSDMin.Value = 0
        PSDMax.Value = 100
        ' The minimum steps ten times finer than the maximum; if incr were 5, PSDMin would move by
        ' 0.5 and PSDMax by 5.
        PSDMin.Increment = incr / 10
        PSDMax.Increment = incr

        PlotsXMin.Value = 0
        PlotsXMax.Value = 100
        PlotsXMin.Increment = incr / 10
        PlotsXMax.Increment = incr

        Label20.Visible = False
        Label21.Visible = False
    End Sub

    Private Sub btnLoad_Click(sender As System.Object, e As System.EventArgs)
        If OpenAnalysisFile.ShowDialog = Windows.Forms.DialogResult.OK Then

            Utils.ShowMsgNotImplemented()
        End If
    End Sub

    ''' <summary>
    ''' A negative stepAdd moves back. Both directions are blocked while the data is invalid.
    ''' </summary>
    Private Sub StepAdd(stepAdd As Integer)
        If DataIsValid() Then
            MainWizard.SelectedIndex = MainWizard.SelectedIndex + stepAdd
        End If
    End Sub

    Private Sub StepStart()
        MainWizard.SelectedIndex = 0
    End Sub


    Public Sub CanCalculate(ByVal Value As Boolean)
        btnCalculate.Enabled = Value
        btn1Calculate.Enabled = Value
    End Sub

    ''' <summary>
    ''' A missing table returns early; otherwise both the model selection and at least one data row
    ''' are required.
    ''' </summary>
    Public Function DataIsValid() As Boolean
        If UserDataTable Is Nothing Then Return False


        Return IsModelSelected(ButtonStartModel1) _
                And UserDataTable.Rows.Count > 0
    End Function

    ''' <summary>
    ''' UserDataTable must not be Nothing here, because Rows.Count is read first; ImportFile assigns
    ''' it before calling.
    ''' </summary>
    Private Sub InputDataChange()
        Dim Mat As Double(,)
        If UserDataTable.Rows.Count > 0 Then
            ' Clone copies only the schema, and ImportRow then adds each row, so B_ana.UserData is
            ' a separate copy of the grid's table.
            B_ana.UserData = UserDataTable.Clone()

            For Each row As DataRow In UserDataTable.Select()
                B_ana.UserData.ImportRow(row)
            Next

            ' Column 0 of the matrix is read as relative pressure and column 1 as adsorbed volume.
            Mat = Utils.GetMatrixFromDataTable(B_ana.UserData)
            Dim I As Integer

            'Fill data in Fortran structure 

            lp_(1) = Mat.GetLength(0) 'tadsdata%len 
            ' Starting at 0, ep_max stays 0 when no pressure is positive.
            ep_max = 0
            For I = 1 To lp_(1)                           ' Prepare data in Fortran style '|: ep[1:lp_(1)], ev[1:lp_(1)]   in c_pur_t
                ep(I) = Mat(I - 1, 0)
                If ep(I) > ep_max Then ep_max = ep(I)
                ev(I) = Mat(I - 1, 1)
            Next

            n_isot = 1      ' Set current isotherm for the parameters     '|:n_isot

            Chart1.Series(0).Points.DataBind(B_ana.UserData.Rows, B_ana.UserData.Columns(0).ColumnName, B_ana.UserData.Columns(1).ColumnName, "")

            ' Skip(1) drops the unused slot 0, and Take limits the check to the current points.
            ' The axis turns logarithmic only if every pressure is above zero, so a first point of
            ' 0 keeps it linear.
            Chart1.ChartAreas(0).AxisX.IsLogarithmic = ep.Skip(1).Take(lp_(1)).Min() > 0

            Chart1.ChartAreas(0).AxisX.Title = GetChartDesc(Chart1.Name, ChartDescProperty.AxisXTitle)
            Chart1.ChartAreas(0).AxisY.Title = GetChartDesc(Chart1.Name, ChartDescProperty.AxisYTitle)

            Chart2.Series(0).Points.DataBind(B_ana.UserData.Rows, B_ana.UserData.Columns(0).ColumnName, B_ana.UserData.Columns(1).ColumnName, "")
            ' The axis maximum is rounded up to two decimals, so an ep_max of 0.9831 becomes
            ' 0.99.
            Chart2.ChartAreas(0).AxisX.Maximum = Math.Ceiling(ep_max * 100) / 100
            ' Chart2 is pinned to a 0-based linear range up to the rounded ep_max.
            Chart2.ChartAreas(0).AxisX.Minimum = 0
            Chart2.ChartAreas(0).AxisX.Title = GetChartDesc(Chart2.Name, ChartDescProperty.AxisXTitle)
            Chart2.ChartAreas(0).AxisY.Title = GetChartDesc(Chart2.Name, ChartDescProperty.AxisYTitle)
            ' Rows exist on this branch, so whether calculation is enabled depends on the model
            ' selection.
            CanCalculate(DataIsValid())
        Else 'No data, clear data
            ' The replacement table has two Double columns, so the grid still shows a two-column
            ' layout and later Rows.Count calls find a table.
            Dim emptyDT As New DataTable
            emptyDT.Columns.Add("col1", GetType(Double))
            emptyDT.Columns.Add("col2", GetType(Double))

            UserDataTable = emptyDT
            dgvUserData.DataSource = emptyDT


            Chart1.ResetAutoValues()
            Chart2.ResetAutoValues()
            CanCalculate(False)
        End If
    End Sub

    Private Sub ImportFile()
        If OpenImportData.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Calculation stays disabled if the import fails or is rejected, until InputDataChange
            ' enables it again.
            CanCalculate(False)
            Dim ImportOptions As New ImportSettings
            ImportOptions.AutoDetect = True

            Try
                ' Each file is parsed into a table of its own, so the grid's table stays as it was.
                Dim fileTable As DataTable = Nothing
                Utils.LoadCSVFile(OpenImportData.FileName, fileTable, ImportOptions)
                ' Exactly two columns are needed because InputDataChange reads columns 0 and 1.
                ' Leaving here keeps UserDataTable and the grid as they were.
                If fileTable.Columns.Count <> 2 Then
                    MessageBox.Show("Invalid column count")
                    Exit Sub
                End If
                UserDataTable = fileTable

                ' The folder and extension are removed, and this bare name labels the current
                ' isotherm across the wizard pages.
                B_ana.UserFileName = Path.GetFileNameWithoutExtension(OpenImportData.FileName)

                lblIsoterm1.Text = B_ana.UserFileName
                lblIsoterm2.Text = String.Empty
                Label12.Text = String.Empty
                Label11.Text = B_ana.UserFileName
                lblCurrIso1.Text = B_ana.UserFileName
                lblCurrIso2.Text = String.Empty

                ' The grid is rebound before InputDataChange, which copies the table into B_ana
                ' and redraws the charts.
                dgvUserData.DataSource = UserDataTable
                InputDataChange()

            Catch ex As Exception
                MessageBox.Show("Invalid data format file. ", ex.Message)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Going back one page also requires valid data, through StepAdd.
    ''' </summary>
    Private Sub btnWizardS1Prev_Click(sender As System.Object, e As System.EventArgs)
        StepAdd(-1)
    End Sub
End Class
