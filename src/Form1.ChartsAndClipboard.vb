' Event handlers of the main form for the chart pages, the wizard tabs, file export and the data
' grid's clipboard actions. Left clicks and the zoom menu both go to ChartZoom. ChartZoom makes
' one chart fill its TableLayoutPanel and keeps the old column and row sizes in the panel's Tag
' until the next toggle. ChartFullScreen instead renders a chart to a bitmap shown in FormZoom.
' Overlay buttons load an analysis through FormOverlays and bind its result tables to series 1 to
' 3 of the four comparison charts. Pasting builds a new two-column table from tab-separated
' clipboard text and, when any row parses, binds it to the grid and calls InputDataChange.
Imports System.IO.Path
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the X axis of the four comparison charts between linear and logarithmic together,
    ''' so they always share one scale type.
    ''' </summary>
    Private Sub cbLog_1_CheckedChanged(sender As Object, e As EventArgs) Handles cbLog_1.CheckedChanged

        Dim cbChecked As Boolean
        cbChecked = CType(sender, CheckBox).Checked

        Chart31.ChartAreas(0).AxisX.IsLogarithmic = cbChecked
        Chart32.ChartAreas(0).AxisX.IsLogarithmic = cbChecked
        Chart33.ChartAreas(0).AxisX.IsLogarithmic = cbChecked
        Chart34.ChartAreas(0).AxisX.IsLogarithmic = cbChecked

        ' A logarithmic axis cannot show zero, so the lower-limit spinner moves to 1 when log is
        ' on and back to 0 when it is off.
        If cbChecked Then
            PlotsXMin.Value = 1
        Else
            PlotsXMin.Value = 0
        End If

        ' The maximum is reapplied from PlotsXMax after the scale change so all four charts keep
        ' the same upper X limit.
        Chart31.ChartAreas(0).AxisX.Maximum = PlotsXMax.Value
        Chart32.ChartAreas(0).AxisX.Maximum = PlotsXMax.Value
        Chart33.ChartAreas(0).AxisX.Maximum = PlotsXMax.Value
        Chart34.ChartAreas(0).AxisX.Maximum = PlotsXMax.Value
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim NowStr As String
        ' Gives a suffix in the form _yyyy-MM-dd_HHmmss with 24-hour time, so repeated saves of
        ' one data set get distinct default names.
        NowStr = "_" & Date.Now.ToString("yyyy-MM-dd_HHmmss")
        ExportAnalysis.FileName = B_ana.UserFileName & NowStr

        If ExportAnalysis.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only the folder and the base name are passed, so any extension typed in the dialog
            ' is dropped and ExportToFile decides the file names. sett is the same object whose
            ' separators the settings dialog preselects.
            B_ana.ExportToFile(IO.Path.GetDirectoryName(ExportAnalysis.FileName), IO.Path.GetFileNameWithoutExtension(ExportAnalysis.FileName), sett)
        End If
    End Sub

    Private Sub MainWizard_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MainWizard.SelectedIndexChanged
        ' Saving and CSV export are offered only while the second tab is shown and CountError is
        ' zero; every other case disables both. Find searches nested menus, and index 0 throws if
        ' the item is not found.
        If MainWizard.SelectedIndex = 1 And CountError = 0 Then
            MFile.DropDownItems.Find("SaveAsToolStripMenuItem", True)(0).Enabled = True
            MFile.DropDownItems.Find("ExportCSVToolStripMenuItem", True)(0).Enabled = True
        Else
            MFile.DropDownItems.Find("SaveAsToolStripMenuItem", True)(0).Enabled = False
            MFile.DropDownItems.Find("ExportCSVToolStripMenuItem", True)(0).Enabled = False
        End If
    End Sub

    Private Sub TrackBarLambda_Scroll(sender As Object, e As EventArgs) Handles TrackBarLambda.Scroll
        ' Maps the integer track position to the spinner in steps of 0.25 starting at -3: position
        ' 0 gives -3, 12 gives 0 and 20 gives 2.
        UpDawnLambda.Value = CDec(TrackBarLambda.Value / 4 - 3)
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        ' Preselects the entries that start with the current separators; FindString returns -1
        ' when none match, which leaves the box with no selection.
        FormSettings.cbxDecSep.SelectedIndex = FormSettings.cbxDecSep.FindString(sett.GetDecimalSeparator.ToString)
        FormSettings.cbxFldSep.SelectedIndex = FormSettings.cbxFldSep.FindString(sett.GetFieldSeparator.ToString)
        FormSettings.ShowDialog()
    End Sub

    Private Sub SelectOverlay(sender As Object, e As EventArgs) Handles btnOverlay1.Click, btnOverlay2.Click, btnOverlay3.Click
        ' Each overlay button's Tag holds its 1-based slot number, so buttons 1 to 3 map to
        ' Overlays indices 0 to 2.
        Dim OverlayID As Integer = Convert.ToInt32(CType(sender, Button).Tag) - 1
        ' The list is rebuilt before each dialog. The slot's current overlay is then preselected
        ' by name, or the selection is cleared for an empty slot.
        FormOverlays.CreateList()
        If Not Overlays(OverlayID) Is Nothing Then
            FormOverlays.lbOverlays.SelectedIndex = FormOverlays.lbOverlays.FindString(Overlays(OverlayID).Name)
        Else
            FormOverlays.lbOverlays.SelectedIndex = -1
        End If

        If FormOverlays.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' An OK with no analysis loaded resets the slot's label text and clears its points on
            ' all four charts.
            If FormOverlays.LoadedAnalysis Is Nothing Then
                Select Case OverlayID
                    Case 0
                        lblOverlay1.Text = "Add Overlay"
                    Case 1
                        lblOverlay2.Text = "Add Overlay"
                    Case 2
                        lblOverlay3.Text = "Add Overlay"
                End Select
                ' Overlay slots use series 1 to 3, one above the slot index; series 0 is not
                ' touched here.
                Chart31.Series(OverlayID + 1).Points.Clear()
                Chart32.Series(OverlayID + 1).Points.Clear()
                Chart33.Series(OverlayID + 1).Points.Clear()
                Chart34.Series(OverlayID + 1).Points.Clear()
            Else
                ' The analysis is stored before plotting so the next dialog preselects it. Binding
                ' takes X from column 0 of each table. Res1 feeds Chart31 with Y from column 1 and
                ' Chart33 with Y from column 2, and Res31 feeds Chart32 and Chart34 the same way.
                Overlays(OverlayID) = FormOverlays.LoadedAnalysis
                Select Case OverlayID
                    Case 0
                        lblOverlay1.Text = Overlays(OverlayID).Name
                    Case 1
                        lblOverlay2.Text = Overlays(OverlayID).Name
                    Case 2
                        lblOverlay3.Text = Overlays(OverlayID).Name
                End Select
                'plot overlays
                Chart31.Series((OverlayID + 1)).Points.DataBind(Overlays(OverlayID).Res1.Rows, Overlays(OverlayID).Res1.Columns(0).ColumnName, Overlays(OverlayID).Res1.Columns(1).ColumnName, "")
                'DownDL
                Chart32.Series((OverlayID + 1)).Points.DataBind(Overlays(OverlayID).Res31.Rows, Overlays(OverlayID).Res31.Columns(0).ColumnName, Overlays(OverlayID).Res31.Columns(1).ColumnName, "")
                'Q(lambda)
                Chart33.Series((OverlayID + 1)).Points.DataBind(Overlays(OverlayID).Res1.Rows, Overlays(OverlayID).Res1.Columns(0).ColumnName, Overlays(OverlayID).Res1.Columns(2).ColumnName, "")
                'DownDL
                Chart34.Series((OverlayID + 1)).Points.DataBind(Overlays(OverlayID).Res31.Rows, Overlays(OverlayID).Res31.Columns(0).ColumnName, Overlays(OverlayID).Res31.Columns(2).ColumnName, "")
            End If
        End If
    End Sub

    Public Shared Function GetChartDesc(ChartName As String, DescType As ChartDescProperty) As String
        ' Looks the chart up by its control name; a chart with no entry in ChartDesc gets an empty
        ' string, so its axis title is blanked rather than failing.
        If ChartDesc.ContainsKey(ChartName) Then
            GetChartDesc = ChartDesc.Item(ChartName).GetValue(DescType).ToString
        Else
            GetChartDesc = String.Empty
        End If
    End Function

    Private Sub MainWizard_Deselecting(sender As Object, e As TabControlCancelEventArgs) Handles MainWizard.Deselecting
        ' Leaving the first tab with changed parameters runs the Calculate button's handler before
        ' the new tab appears.
        If e.TabPageIndex = 0 And B_ana.ParamsChanged Then
            btnCalculate_Click(sender, e)
        End If

    End Sub

    Private Sub ChartZoom(sender As Object, e As EventArgs) Handles ChartCMZoom.Click
        Dim ThisChart As Chart
        Dim ThisGroupBox As GroupBox
        Dim ChartLayout As TableLayoutPanel
        Dim KeepRowHeight As Single()
        Dim KeepColumnWidth As Single()
        Dim i, j As Integer
        Dim ZoomColumn As Integer
        Dim ZoomRow As Integer

        'Incluir aqui todos los controles que tienen menu ChartZoom, 
        'en vez de controlar que la funcíon es llamada desde el elemento de menú
        'lo controlamos que la funcion es llamada desde un control chart

        If sender.GetType Is GetType(ToolStripMenuItem) Then
            ' From the context menu, the chart is the control the menu was opened on; from
            ' Chart_MouseDown, the sender is the chart itself.
            ThisChart = CType(CType(sender, ToolStripMenuItem).GetCurrentParent, ContextMenuStrip).SourceControl
        Else
            ThisChart = sender
        End If

        ' Assumes each chart sits in a GroupBox placed in a cell of a TableLayoutPanel. The
        ' panel's Tag is the zoom state, and Nothing means not zoomed.
        ThisGroupBox = ThisChart.Parent
        ChartLayout = ThisGroupBox.Parent

        If ChartLayout.Tag Is Nothing Then 'make zoomed if not!

            'alsoo scales axis sizes
            ThisChart.ChartAreas(0).AxisX.Title = GetChartDesc(ThisChart.Name, ChartDescProperty.AxisXTitle)
            ' The zoomed view gets its axis titles from ChartDesc; Chart21 also gets its secondary
            ' Y title.
            ThisChart.ChartAreas(0).AxisY.Title = GetChartDesc(ThisChart.Name, ChartDescProperty.AxisYTitle)
            If ThisChart.Name = "Chart21" Then ThisChart.ChartAreas(0).AxisY2.Title = GetChartDesc(ThisChart.Name, ChartDescProperty.AxisY2Title)

            ' Chart24 shows its four sets of axis labels only while enlarged; the restore branch
            ' and ChartFullScreen turn them off again.
            If ThisChart.Name = "Chart24" Then
                ThisChart.ChartAreas(0).AxisY2.Title = GetChartDesc(ThisChart.Name, ChartDescProperty.AxisY2Title)
                ThisChart.ChartAreas(0).AxisX2.Title = GetChartDesc(ThisChart.Name, ChartDescProperty.AxisX2Title)
                ThisChart.ChartAreas(0).AxisX.LabelStyle.Enabled = True
                ThisChart.ChartAreas(0).AxisY.LabelStyle.Enabled = True
                ThisChart.ChartAreas(0).AxisX2.LabelStyle.Enabled = True
                ThisChart.ChartAreas(0).AxisY2.LabelStyle.Enabled = True
            End If

            ' Axis title fonts are set to 9.75 point for the enlarged view; the restore branch
            ' does not undo the titles or fonts.
            ThisChart.ChartAreas(0).AxisX.TitleFont = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ThisChart.ChartAreas(0).AxisY.TitleFont = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ThisChart.ChartAreas(0).AxisX2.TitleFont = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ThisChart.ChartAreas(0).AxisY2.TitleFont = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            ' The GroupBox's cell decides which column and row keep a size.
            ZoomColumn = ChartLayout.GetColumn(ThisGroupBox)
            ZoomRow = ChartLayout.GetRow(ThisGroupBox)

            ReDim KeepColumnWidth(ChartLayout.ColumnCount - 1)
            ReDim KeepRowHeight(ChartLayout.RowCount - 1)

            ' The zoomed column gets 100 and every other column gets 0, after its old width is
            ' saved. For example, widths 50 and 50 with the chart in column 1 become 0 and 100.
            For i = 0 To ChartLayout.ColumnCount - 1
                KeepColumnWidth(i) = ChartLayout.ColumnStyles(i).Width
                If i = ZoomColumn Then
                    ChartLayout.ColumnStyles(i).Width = 100
                Else
                    ChartLayout.ColumnStyles(i).Width = 0
                End If
            Next

            For i = 0 To ChartLayout.RowCount - 1
                KeepRowHeight(i) = ChartLayout.RowStyles(i).Height
                If i = ZoomRow Then
                    ChartLayout.RowStyles(i).Height = 100
                Else
                    ChartLayout.RowStyles(i).Height = 0
                End If
            Next

            ' Both saved arrays go into the Tag as an Object array, with widths at index 0 and
            ' heights at index 1. The next toggle from any chart in this panel restores them, not
            ' only a toggle from the zoomed chart.
            ChartLayout.Tag = {KeepColumnWidth, KeepRowHeight}

        Else 'return sizes to original values

            'global correction for chart24
            If ThisChart.Name = "Chart24" Then
                ' Chart24's axis labels are hidden again for its small view.
                ThisChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
                ThisChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
                ThisChart.ChartAreas(0).AxisX2.LabelStyle.Enabled = False
                ThisChart.ChartAreas(0).AxisY2.LabelStyle.Enabled = False
            End If

            ' Widths and heights are copied back from the Tag by position, so the panel must still
            ' have the column and row counts it had when zoomed.
            For j = 0 To ChartLayout.ColumnCount - 1
                ChartLayout.ColumnStyles(j).Width = CType(CType(ChartLayout.Tag, Object())(0), Single())(j)
            Next

            For i = 0 To ChartLayout.RowCount - 1
                ChartLayout.RowStyles(i).Height = CType(CType(ChartLayout.Tag, Object())(1), Single())(i)
            Next

            ' Clearing the Tag marks the panel as not zoomed, so the next call zooms again.
            ChartLayout.Tag = Nothing

        End If

    End Sub

    Private Sub ChartFullScreen(sender As Object, e As EventArgs) Handles ChartCMFullScreen.Click
        Dim bmp As Bitmap
        Dim OriginalChartParent As Object
        Dim ThisChart As Chart


        'Incluir aqui todos los controles que tienen menu ChartZoom, 
        'en vez de controlar que la funcíon es llamada desde el elemento de menú
        'lo controlamos que la funcion es llamada desde un control chart

        If sender.GetType Is GetType(ToolStripMenuItem) Then
            ' Finds the chart the same way ChartZoom does.
            ThisChart = CType(CType(sender, ToolStripMenuItem).GetCurrentParent, ContextMenuStrip).SourceControl
        Else
            ThisChart = sender
        End If

        'puts chart on the biggest available screan area
        If FormZoom.WindowState <> FormWindowState.Maximized Then
            ' The zoom form is sized to the primary screen's working area and maximized before the
            ' bitmap size is read from ZoomImg.
            Dim ScreenBounds As Rectangle = Screen.PrimaryScreen.WorkingArea
            FormZoom.Width = ScreenBounds.Width
            FormZoom.Height = ScreenBounds.Height
            FormZoom.WindowState = FormWindowState.Maximized
        End If

        ' Kept as Object and cast back to GroupBox when the chart is returned.
        OriginalChartParent = ThisChart.Parent

        'also scales axis sizes
        ThisChart.ChartAreas(0).AxisX.Title = GetChartDesc(ThisChart.Name, ChartDescProperty.AxisXTitle)
        ' Titles and fonts are set as in ChartZoom so the picture carries full labels; they stay
        ' set after the chart goes back.
        ThisChart.ChartAreas(0).AxisY.Title = GetChartDesc(ThisChart.Name, ChartDescProperty.AxisYTitle)
        If ThisChart.Name = "Chart21" Then ThisChart.ChartAreas(0).AxisY2.Title = GetChartDesc(ThisChart.Name, ChartDescProperty.AxisY2Title)

        If ThisChart.Name = "Chart24" Then
            ThisChart.ChartAreas(0).AxisY2.Title = GetChartDesc(ThisChart.Name, ChartDescProperty.AxisY2Title)
            ThisChart.ChartAreas(0).AxisX2.Title = GetChartDesc(ThisChart.Name, ChartDescProperty.AxisX2Title)
            ThisChart.ChartAreas(0).AxisX.LabelStyle.Enabled = True
            ThisChart.ChartAreas(0).AxisY.LabelStyle.Enabled = True
            ThisChart.ChartAreas(0).AxisX2.LabelStyle.Enabled = True
            ThisChart.ChartAreas(0).AxisY2.LabelStyle.Enabled = True
        End If

        ThisChart.ChartAreas(0).AxisX.TitleFont = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ThisChart.ChartAreas(0).AxisY.TitleFont = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ThisChart.ChartAreas(0).AxisX2.TitleFont = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ThisChart.ChartAreas(0).AxisY2.TitleFont = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        'when you use this function in another screen, and return the chart to its original
        'container, then the group is empty. keep the parent in a variable and use it to return the chart

        FormZoom.Controls.Add(ThisChart)

        ' Creates a 32-bit ARGB bitmap the size of the picture box, and the chart is drawn into
        ' its whole rectangle.
        bmp = New Bitmap(FormZoom.ZoomImg.Width, FormZoom.ZoomImg.Height, Imaging.PixelFormat.Format32bppArgb)

        ThisChart.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Size.Width, bmp.Size.Height))

        'resets axis sizes
        'global correction for chart24
        If ThisChart.Name = "Chart24" Then
            ' Once the image exists, Chart24's labels are turned off again because the chart goes
            ' back to its small slot.
            ThisChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
            ThisChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
            ThisChart.ChartAreas(0).AxisX2.LabelStyle.Enabled = False
            ThisChart.ChartAreas(0).AxisY2.LabelStyle.Enabled = False
        End If

        ' The previous picture is disposed before it is replaced, so repeated full-screen views
        ' don't keep old bitmaps alive.
        If FormZoom.ZoomImg.Image IsNot Nothing Then FormZoom.ZoomImg.Image.Dispose()
        FormZoom.ZoomImg.Image = bmp

        ' The chart returns to its GroupBox before the dialog opens; the dialog shows only the
        ' captured image, not the live chart.
        CType(OriginalChartParent, GroupBox).Controls.Add(ThisChart)
        FormZoom.ShowDialog()

    End Sub

    Private Sub Chart_MouseDown(sender As Object, e As MouseEventArgs) Handles Chart1.MouseDown, Chart2.MouseDown, Chart21.MouseDown, Chart22.MouseDown, Chart23.MouseDown, Chart24.MouseDown, Chart31.MouseDown, Chart32.MouseDown, Chart33.MouseDown, Chart34.MouseDown, Chart25.MouseDown
        ' A left click anywhere on a chart toggles the same zoom as the context menu.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ChartZoom(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Shows the X and Y of the data point under the mouse in ChartTooltip, and hides it elsewhere.
    ''' TipPoint keeps the last position, so a MouseMove that didn't move does nothing.
    ''' </summary>
    Private Sub Chart_MouseMove(sender As Object, e As MouseEventArgs) Handles Chart1.MouseMove, Chart2.MouseMove, Chart21.MouseMove, Chart22.MouseMove, Chart23.MouseMove, Chart24.MouseMove, Chart25.MouseMove, Chart31.MouseMove, Chart32.MouseMove, Chart33.MouseMove, Chart34.MouseMove
        If e.Location = TipPoint Then Exit Sub
        TipPoint = e.Location
        Dim ThisChart As Chart = CType(sender, Chart)
        Dim Hit As HitTestResult = ThisChart.HitTest(e.X, e.Y)
        If Hit.ChartElementType = ChartElementType.DataPoint Then
            Dim HitPoint As DataPoint = CType(Hit.Object, DataPoint)
            ' G4 keeps four significant digits, so an X of 0.123456 shows as 0.1235. Only the
            ' first Y value is shown, and the tip sits 15 pixels above the cursor.
            ChartTooltip.Show(String.Format("X = {0:G4}, Y = {1:G4}", HitPoint.XValue, HitPoint.YValues(0)), ThisChart, e.X, e.Y - 15)
        Else
            ChartTooltip.Hide(ThisChart)
        End If
    End Sub

    Private Sub dgvUserData_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles dgvUserData.UserDeletedRow
        'when del row ask to recompute
        If dgvUserData.SelectedRows.Count < 2 Then
            InputDataChange()
        End If
    End Sub

    Private Sub MainWizard_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles MainWizard.Selecting
        'prevent selecting any tab if data no valid and error capture active
        If e.TabPageIndex = 4 Or (DataIsValid Or e.TabPageIndex = 0) And CountError = 0 Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs)
    End Sub

    Private Sub ExportCSVToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportCSVToolStripMenuItem.Click
        ' The dialog's default is the file name alone, without the timestamp used by Save As.
        ExportCSV.FileName = B_ana.UserFileName
        If ExportCSV.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' A new default ExportSettings is used here instead of sett, and the extension is
                ' forced to .CSV whatever the dialog returned.
                Dim MyExportSettings As New ExportSettings
                B_ana.ExportToCSV(IO.Path.Combine(IO.Path.GetDirectoryName(ExportCSV.FileName), _
                                                  IO.Path.GetFileNameWithoutExtension(ExportCSV.FileName) & ".CSV"), MyExportSettings)
            Catch ex As Exception
                ' Any failure in the export is reported in a message box instead of leaving the
                ' handler as an exception.
                MessageBox.Show("Export error:" & ex.Message, "Export error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If
    End Sub

    Private Sub DataCMCopyAll_Click(sender As Object, e As EventArgs) Handles DataCMCopyAll.Click
        If dgvUserData.RowCount > 0 Then
            ' Selecting all first lets the copy handler take the whole grid.
            dgvUserData.SelectAll()
            DataCMCopySelected_Click(sender, e)
        End If
    End Sub

    Private Sub DataCMCopySelected_Click(sender As Object, e As EventArgs) Handles DataCMCopySelected.Click
        If dgvUserData.RowCount > 0 Then
            Dim CopiedData As DataObject
            CopiedData = dgvUserData.GetClipboardContent
            ' Passing True keeps the data on the clipboard after the application exits.
            Clipboard.SetDataObject(CopiedData, True)
        End If
    End Sub

    Private Sub DataCMPaste_Click(sender As Object, e As EventArgs) Handles DataCMPaste.Click

        Dim LCI As Globalization.CultureInfo
        Dim separator As String
        Dim PastedText As String
        Dim ClipboardLines As String()
        Dim Fields As String()
        Dim NewUserDataTable As DataTable
        Dim fnIdx As Integer

        ' Pasted numbers are read with the current culture, so its decimal separator is the target
        ' for every line.
        LCI = New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name)
        separator = LCI.NumberFormat.NumberDecimalSeparator

        ' Cleared first, so a name comes only from an Isotherm heading or, failing that, from the
        ' prompt further down.
        B_ana.UserFileName = ""

        Try
            PastedText = Clipboard.GetText 'UNICODE text Only
            NewUserDataTable = New DataTable

            NewUserDataTable.Columns.Add("col1", GetType(Double))
            NewUserDataTable.Columns.Add("col2", GetType(Double))

            ' Splits on CRLF or a bare LF and drops blank lines, so ClipboardLines(1) is the
            ' second non-empty line.
            ClipboardLines = PastedText.Split({ControlChars.NewLine, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' protection
            If PastedText.Length >= 8 AndAlso PastedText.Substring(0, 8) = "Isotherm" Then
                ' NxD dataGridView data heading
                'Isotherm 3.578727e-05: Ar87 77.3K Src:Data1.ISO
                Try
                    ' The name is the second line up to its first colon, or the whole line if it
                    ' has none. When there is no second line, the exception is swallowed and the
                    ' labels keep their text.
                    fnIdx = ClipboardLines(1).IndexOf(":")  ' IndexOf indexoutofbounds
                    If fnIdx < 0 Then
                        fnIdx = ClipboardLines(1).Length
                    End If
                    B_ana.UserFileName = ClipboardLines(1).Substring(0, fnIdx)
                    lblIsoterm1.Text = B_ana.UserFileName
                    Label11.Text = B_ana.UserFileName
                    lblCurrIso1.Text = B_ana.UserFileName
                Catch ex As Exception
                End Try
            End If

            For Each nlTxt As String In ClipboardLines
                ' Either decimal mark becomes the local one: in a comma culture 1.5 becomes 1,5,
                ' and otherwise 2,25 becomes 2.25.
                If separator = "," Then
                    PastedText = nlTxt.Replace(".", separator)
                Else
                    PastedText = nlTxt.Replace(",", separator)
                End If

                ' Fields are tab-separated, and empty entries are dropped, so consecutive tabs
                ' don't produce blank fields.
                Fields = PastedText.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)

                ' Only lines with exactly as many fields as the grid has columns become rows.
                If Fields.Length = dgvUserData.ColumnCount Then
                    If Not (String.IsNullOrEmpty(Fields(0)) Or String.IsNullOrEmpty(Fields(1))) Then
                        Try
                            ' The two Double columns convert the text. A failed line is skipped
                            ' while the table is still empty, which passes over heading lines.
                            ' Once rows exist, the first bad line ends the read.
                            NewUserDataTable.Rows.Add(Fields(0), Fields(1))
                        Catch ex As Exception
                            If NewUserDataTable.Rows.Count > 0 Then
                                Exit For
                            End If
                        End Try
                    End If

                End If
            Next

            ' The grid and UserDataTable change only when at least one row parsed; otherwise the
            ' old data stays in the grid.
            If NewUserDataTable.Rows.Count > 0 Then
                If String.IsNullOrEmpty(B_ana.UserFileName) Then
                    ' Asks for a name with Data1 as the default; InputBox returns an empty string
                    ' when cancelled.
                    B_ana.UserFileName = InputBox("File name", "", "Data1")
                    lblIsoterm1.Text = B_ana.UserFileName
                    Label11.Text = B_ana.UserFileName
                End If
                UserDataTable = NewUserDataTable
                dgvUserData.DataSource = UserDataTable ' static variable at form level
                ' Called after the new table is bound, as after a row deletion.
                InputDataChange()
            End If

        Catch ex As Exception
            ' Any exception not handled above ends with this message.
            MessageBox.Show("Invalid data on Clipboard")
        End Try
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllToolStripMenuItem.Click
        ' An empty grid gets no selection.
        If dgvUserData.RowCount > 0 Then
            dgvUserData.SelectAll()
        End If
    End Sub

    Private Sub dgvUserData_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvUserData.KeyDown
        ' Ctrl+V in the grid runs the same paste as the context menu.
        If e.Control And e.KeyCode = Keys.V Then
            DataCMPaste_Click(sender, e)
        End If
    End Sub

End Class
