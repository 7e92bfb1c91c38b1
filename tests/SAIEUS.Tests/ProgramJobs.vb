Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' The user's jobs, run in one session of the program in name order, as a user would go through
''' them: open data, choose a model, calculate, then save, export and print.
''' </summary>
<TestCaseOrderer("SAIEUS.Tests.ByName", "SAIEUS.Tests")>
Public Class ProgramJobs
    ''' <summary>
    ''' The isotherm file that the later tests open; they expect it to give 40 grid rows, 40 chart
    ''' points and the name iso_slit_20A.
    ''' </summary>
    Private ReadOnly Isotherm As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "iso_slit_20A.txt")

    ''' <summary>
    ''' xUnit builds a new instance for each test, but Gui.Start returns at once after its first
    ''' call, so every test here acts on the same form, folder and analysis; that is why the class
    ''' runs in name order and each test starts from the state the one before it left.
    ''' </summary>
    Public Sub New()
        Gui.Start()
    End Sub

    ''' <summary>
    ''' Read through Gui.Run on the form's thread; the Analysis returned is then read from the test
    ''' thread.
    ''' </summary>
    Private ReadOnly Property B_ana As Analysis
        Get
            Return Run(Function() Main.B_ana)
        End Get
    End Property

    ''' <summary>
    ''' Counts one series' points through the stub's Friend List field, which Gui.Field reaches by
    ''' reflection since no property has that name; the whole read runs on the form's thread.
    ''' </summary>
    Private Function Points(ByVal Chart As Chart, ByVal SeriesIndex As Integer) As Integer
        Return Run(Function() Field(Of List(Of DataPoint))(Chart.Series(SeriesIndex).Points, "List").Count)
    End Function

    ''' <summary>
    ''' File > Open Isotherm 1 with aFile; the message boxes that follow are closed and returned.
    ''' </summary>
    Private Function OpenIsotherm(ByVal aFile As String, ByVal ParamArray Messages() As Action(Of Form)) As List(Of String)
        ' The first answer types aFile into the OpenImportData dialog and presses its open button;
        ' each of Messages then closes one following message box, in order. With no Messages, any
        ' message box makes Gui.Run throw, so an empty result means the file opened without one.
        Return Run(Sub() Main.MMFileNew.PerformClick(), {ChooseFile(Main.OpenImportData, aFile)}.Concat(Messages).ToArray())
    End Function

    <Fact>
    Public Sub A1_StartShowsStartTabWithCalculateDisabledAndMakesFolders()
        ' Index 0 is the Start tab; Calculate stays disabled until a model is chosen in C1.
        Assert.Equal(0, Run(Function() Main.MainWizard.SelectedIndex))
        Assert.False(Run(Function() Main.btnCalculate.Enabled))
        Assert.Equal("Select model", Run(Function() Main.ButtonStartModel1.Text))
        ' Gui.Start copies only Models and the logo, so these folders and settings.xml come from
        ' the program's own start.
        For Each Name As String In {"Import", "Save", "CSV", "PDF", "Models"}
            Assert.True(Directory.Exists(Path.Combine(Folder, Name)), Name)
        Next
        Assert.True(File.Exists(Path.Combine(Folder, "settings.xml")))

        ' The splash screen that My.Application shows first: its texts, none over another.
        Dim Labels As Label() = Run(Function() New SplashScreen2().Controls.OfType(Of Label)().ToArray())
        Assert.Contains(Labels, Function(l) l.Text = "SAIEUS")
        ' ToString(3) gives major.minor.build, so a label must show at least that much of the
        ' assembly version.
        Assert.Contains(Labels, Function(l) l.Text.Contains(GetType(Form1).Assembly.GetName().Version.ToString(3)))
        ' Each label is checked against every other; a single pair of overlapping bounds fails the
        ' assert.
        Assert.DoesNotContain(Labels, Function(l) Labels.Any(Function(o) o IsNot l AndAlso o.Bounds.IntersectsWith(l.Bounds)))
    End Sub

    <Fact>
    Public Sub B1_OpenIsothermRejectsThreeColumnsTextAndOversizedFiles()
        Dim Bad As String = Path.Combine(Folder, "bad.txt")
        Dim Three As String = Path.Combine(Folder, "three.txt")
        ' Two rows of three tab-separated numbers each.
        File.WriteAllText(Three, "0.1" & vbTab & "1" & vbTab & "2" & Environment.NewLine & "0.2" & vbTab & "3" & vbTab & "4" & Environment.NewLine)
        ' Index 0 is the first message box's text; CloseIt closes it so the open command can
        ' return.
        Assert.Contains("Invalid column count", OpenIsotherm(Three, CloseIt)(0))
        ' A rejected file leaves no trace: the next valid file opens, and a rejected file after it
        ' leaves its grid and labels.
        Assert.Empty(OpenIsotherm(Isotherm))
        Assert.Equal(40, Run(Function() Main.dgvUserData.Rows.Count))
        ' The same rejected file is tried again with data loaded, so the checks at the end can
        ' show that a rejection keeps the grid and label.
        Assert.Contains("Invalid column count", OpenIsotherm(Three, CloseIt)(0))
        ' Two columns, but the second row's value is not a number.
        File.WriteAllText(Bad, "0.1" & vbTab & "1" & Environment.NewLine & "0.2" & vbTab & "abc" & Environment.NewLine)
        Assert.Contains("Invalid data format file", OpenIsotherm(Bad, CloseIt)(0))
        ' 10 * 1024 * 1024 + 1 = 10,485,761 bytes of '1' on one line, one byte over the 10,485,760
        ' that the expected message is formatted with; the test expects the size message, not a
        ' format one.
        File.WriteAllText(Bad, New String("1"c, 10 * 1024 * 1024 + 1))
        Assert.Contains(String.Format(Global.SAIEUS.My.Resources.ResourceManager.GetString("ERRCSVSIZELIMIT"), 10 * 1024 * 1024), OpenIsotherm(Bad, CloseIt)(0))
        ' After three rejected files the grid and label still hold iso_slit_20A's 40 rows.
        Assert.Equal(40, Run(Function() Main.dgvUserData.Rows.Count))
        Assert.Equal("iso_slit_20A", Run(Function() Main.lblIsoterm1.Text))
    End Sub

    ''' <summary>
    ''' Selects a row of the isotherm grid and presses Delete. Mono's grid doesn't raise
    ''' UserDeletedRow after it, as the framework's does, so this raises it.
    ''' </summary>
    Private Sub DeleteRow(ByVal Index As Integer)
        Run(Sub()
                Main.dgvUserData.ClearSelection()
                Main.dgvUserData.Rows(Index).Selected = True
                ' The row is taken before the delete key removes it from the grid, so the event
                ' below can still be given it.
                Dim Row As DataGridViewRow = Main.dgvUserData.Rows(Index)
                ' Gui.Raise finds the protected method by the argument's type, here Keys, and
                ' calls it as a key press would.
                Raise(Main.dgvUserData, "ProcessDeleteKey", Keys.Delete)
                Raise(Main.dgvUserData, "OnUserDeletedRow", New DataGridViewRowEventArgs(Row))
            End Sub)
    End Sub

    <Fact>
    Public Sub B2_GridMenuPastesCopiesSelectsAndDeletes()
        ' Only the chart object is taken by reflection here; its points are counted on the form's
        ' thread.
        Dim Chart1 As Chart = Field(Of Chart)(Main, "Chart1")
        ' Set on the form's thread, which Gui.Start makes STA, as the clipboard needs. The test
        ' expects the label to become SampleX from the second line and the grid to get the three
        ' tab-separated rows.
        Run(Sub() Clipboard.SetText("Isotherm 1" & vbCrLf & "SampleX: N2 77K" & vbCrLf & "0.001" & vbTab & "10" & vbCrLf & "0.01" & vbTab & "20" & vbCrLf & "0.1" & vbTab & "30"))
        Run(Sub() Main.DataCMPaste.PerformClick())
        Assert.Equal("SampleX", Run(Function() Main.lblIsoterm1.Text))
        Assert.Equal(3, Run(Function() Main.dgvUserData.Rows.Count))
        Assert.Equal(3, Points(Chart1, 0))

        ' Ctrl+V of lines with no heading asks for the name. A pressure of 0 has no place on a
        ' logarithmic axis.
        Run(Sub() Clipboard.SetText("0" & vbTab & "11" & vbCrLf & "0.02" & vbTab & "21"))
        ' The name dialog that this paste opens is answered by typing into its first text box and
        ' pressing OK.
        Run(Sub() Raise(Main.dgvUserData, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V)),
            Sub(f)
                f.Controls.OfType(Of TextBox)().First().Text = "Typed"
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End Sub)
        Assert.Equal("Typed", Run(Function() Main.lblIsoterm1.Text))
        Assert.Equal(2, Run(Function() Main.dgvUserData.Rows.Count))
        ' The 0 pressure is in the data, so the isotherm chart's X axis stays linear here.
        Assert.False(Run(Function() Chart1.ChartAreas(0).AxisX.IsLogarithmic))

        ' Only the second row, 0.02 and 21, is selected, so the copy holds 21 and not 11.
        Run(Sub()
                Main.dgvUserData.ClearSelection()
                Main.dgvUserData.Rows(1).Selected = True
                Main.DataCMCopySelected.PerformClick()
            End Sub)
        Assert.Contains("21", Run(Function() Clipboard.GetText()))
        Assert.DoesNotContain("11", Run(Function() Clipboard.GetText()))
        ' Copy All takes every row, the unselected 11 included.
        Run(Sub() Main.DataCMCopyAll.PerformClick())
        Assert.Contains("11", Run(Function() Clipboard.GetText()))
        Run(Sub() Main.SelectAllToolStripMenuItem.PerformClick())
        Assert.Equal(2, Run(Function() Main.dgvUserData.SelectedRows.Count))

        ' Row 0 holds the 0 pressure; once it is gone one point is left and the X axis turns
        ' logarithmic again.
        DeleteRow(0)
        Assert.Equal(1, Run(Function() Main.dgvUserData.Rows.Count))
        Assert.Equal(1, Points(Chart1, 0))
        Assert.True(Run(Function() Chart1.ChartAreas(0).AxisX.IsLogarithmic))
    End Sub

    <Fact>
    Public Sub B3_OpenIsothermFillsGridChartsAndNames()
        ' Loads the file again over the row that B2 left, so later tests work on the 40-point
        ' isotherm.
        Assert.Empty(OpenIsotherm(Isotherm))
        Assert.Equal(40, Run(Function() Main.dgvUserData.Rows.Count))
        Assert.Equal(40, Points(Field(Of Chart)(Main, "Chart1"), 0))
        Assert.Equal(40, Points(Field(Of Chart)(Main, "Chart2"), 0))
        Assert.Equal("iso_slit_20A", Run(Function() Main.lblIsoterm1.Text))
        ' Label11 must carry the same name as lblIsoterm1.
        Assert.Equal("iso_slit_20A", Run(Function() Main.Label11.Text))
    End Sub
    ''' <summary>
    ''' The first item with exactly this text; LINQ's First throws InvalidOperationException when
    ''' none has it.
    ''' </summary>
    Private Function MenuItem(ByVal Menu As Menu, ByVal Text As String) As MenuItem
        Return Menu.MenuItems.Cast(Of MenuItem)().First(Function(m) m.Text = Text)
    End Function

    ''' <summary>
    ''' Clicks a model button and, in the model menu that it holds open, the item at the end of Texts.
    ''' </summary>
    Private Sub ChooseModel(ByVal ModelButton As Button, ByVal ParamArray Texts() As String)
        ' RunWhileHeld starts the click, waits 300 ms for the model menu to open and hold the
        ' form's thread in its loop, then runs the block below through Invoke, which that loop
        ' still serves. Each text goes one menu level down: ("All models", "N2 at 77 K, slit
        ' pores") opens All models and takes the slit model in it.
        RunWhileHeld(Sub() ModelButton.PerformClick(),
                     Sub()
                         Dim Item As Menu = Models.Menu
                         For Each Text As String In Texts
                             Item = MenuItem(Item, Text)
                         Next
                         ' Texts must name at least one item; with none, Item is still the menu
                         ' itself and this cast fails.
                         CType(Item, MenuItem).PerformClick()
                         ' Hide is non-public and called by reflection; it ends the menu's loop so
                         ' the click that opened it can return and EndInvoke completes.
                         GetType(ContextMenu).GetMethod("Hide", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Models.Menu, Nothing)
                     End Sub)
    End Sub

    <Fact>
    Public Sub C1_SelectModelShowsTheModelMenuAndSetsBothButtons()
        ' Three top-level items, the first of which resets the choice; All models holds both
        ' shipped models.
        Dim Texts As String() = Run(Function() Models.Menu.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text).ToArray())
        Assert.Equal({"Select model", "All models", "N2 at 77 K"}, Texts)
        Assert.Equal(2, Run(Function() MenuItem(Models.Menu, "All models").MenuItems.Count))
        ' The choice made on the Start tab must also show on the Solution tab's button.
        ChooseModel(Main.ButtonStartModel1, "N2 at 77 K", "N2 at 77 K, slit pores")
        Assert.Equal("N2 at 77 K, slit pores", Run(Function() Main.ButtonStartModel1.Text))
        Assert.Equal("N2 at 77 K, slit pores", Run(Function() Main.ButtonSolutionModel1.Text))
        Assert.True(Run(Function() Main.btnCalculate.Enabled))

        ' Select model clears both buttons and disables Calculate; the slit model is then chosen
        ' again for the tests after.
        ChooseModel(Main.ButtonStartModel1, "Select model")
        Assert.Equal("Select model", Run(Function() Main.ButtonSolutionModel1.Text))
        Assert.False(Run(Function() Main.btnCalculate.Enabled))
        ChooseModel(Main.ButtonStartModel1, "All models", "N2 at 77 K, slit pores")
        Assert.True(Run(Function() Main.btnCalculate.Enabled))
    End Sub

    <Fact>
    Public Sub D1_CalculateFillsResultsChartsAndGridsAndMovesToSolution()
        ' Gui.Run returns only once the click handler has, so the whole calculation is done before
        ' the asserts.
        Run(Sub() Main.btnCalculate.PerformClick())
        Assert.InRange(Double.Parse(Run(Function() Main.lblValPeak.Text)), 18.0, 22.0)
        Assert.InRange(Double.Parse(Run(Function() Main.lblValStDev.Text)), 0.0001, 2.0)
        Assert.Equal(1, Run(Function() Main.MainWizard.SelectedIndex))
        ' pxl0 is the module value the calculation leaves. The track bar holds pxl0 * 4 + 12, so a
        ' lambda of 3 gives 24 and one of -1 gives 8, as E1 checks both ways.
        Assert.Equal(CDec(pxl0), Run(Function() Main.UpDawnLambda.Value))
        Assert.Equal(CInt(pxl0 * 4 + 12), Run(Function() Main.TrackBarLambda.Value))
        ' Series on the pore-width grid have 200 points and those on the isotherm's pressures 40,
        ' matching the rows of gvResultTab2 and gvResultTab1 below.
        Assert.Equal(200, Points(Field(Of Chart)(Main, "Chart21"), 0))
        Assert.Equal(40, Points(Field(Of Chart)(Main, "Chart22"), 1))
        Assert.Equal(40, Points(Field(Of Chart)(Main, "Chart23"), 0))
        Assert.Equal(40, Points(Field(Of Chart)(Main, "Chart24"), 2))
        Assert.Equal(40, Points(Field(Of Chart)(Main, "Chart25"), 1))
        For Each Name As String In {"Chart31", "Chart32", "Chart33", "Chart34"}
            Assert.Equal(200, Points(Field(Of Chart)(Main, Name), 0))
        Next
        Assert.Equal(40, Run(Function() Main.gvResultTab1.Rows.Count))
        Assert.Equal(200, Run(Function() Main.gvResultTab2.Rows.Count))
        ' Save As, Export CSV and Print must all be enabled after the calculation, for H1, J1 and
        ' K1.
        Assert.True(Run(Function() Main.SaveAsToolStripMenuItem.Enabled AndAlso Main.ExportCSVToolStripMenuItem.Enabled AndAlso Main.PrintToolStripMenuItem.Enabled))
    End Sub

    <Fact>
    Public Sub E1_LambdaAndPoreRangeRecalculate()
        ' Setting the up-down's value recalculates at once, so the StDev label changes.
        Dim StDev As String = Run(Function() Main.lblValStDev.Text)
        Run(Sub() Main.UpDawnLambda.Value = 3)
        Assert.NotEqual(StDev, Run(Function() Main.lblValStDev.Text))
        ' 3 * 4 + 12 = 24.
        Assert.Equal(24, Run(Function() Main.TrackBarLambda.Value))
        Run(Sub()
                ' Setting Value does not raise Scroll, so OnScroll is raised by reflection; 8 maps
                ' back to (8 - 12) / 4 = -1, which both the up-down and the analysis must take.
                Main.TrackBarLambda.Value = 8
                Raise(Main.TrackBarLambda, "OnScroll", EventArgs.Empty)
            End Sub)
        Assert.Equal(-1D, Run(Function() Main.UpDawnLambda.Value))
        Assert.Equal(-1.0, B_ana.Lambda)

        Dim Chart21 As Chart = Field(Of Chart)(Main, "Chart21")
        ' The lower pore bound moves Chart21's first point to 5, checked to 6 decimal places.
        Run(Sub() Main.EC1.Value = 5)
        Assert.Equal(5.0, Run(Function() Field(Of List(Of DataPoint))(Chart21.Series(0).Points, "List")(0).XValue), 6)
        ' The upper bound and EC11 go into the analysis as they are set.
        Run(Sub() Main.EC2.Value = 250)
        Assert.Equal(250.0, B_ana.EC2)
        Run(Sub() Main.EC11.Value = 4)
        Assert.Equal(4.0, B_ana.EC11)
    End Sub
    <Fact>
    Public Sub E2_ScalesFollowTheirControlsAndTabsNeedValidData()
        Dim Chart21 As Chart = Field(Of Chart)(Main, "Chart21")
        Run(Sub() Main.PSDMax.Value = 50)
        Run(Sub() Main.PSDMin.Value = 2)
        ' The up arrows step the maximum by 1 and the minimum by 0.1.
        Run(Sub()
                Main.PSDMax.UpButton()
                Main.PSDMin.UpButton()
            End Sub)
        ' 2 + 0.1 and 50 + 1 become the axis limits: {2.1, 51}.
        Assert.Equal({2.1, 51.0}, Run(Function() {Chart21.ChartAreas(0).AxisX.Minimum, Chart21.ChartAreas(0).AxisX.Maximum}))
        ' With a logarithmic axis the test expects the minimum to become 1, not the 2.1 set above.
        Run(Sub() Main.cbLogScale.Checked = True)
        Assert.True(Run(Function() Chart21.ChartAreas(0).AxisX.IsLogarithmic))
        Assert.Equal(1.0, Run(Function() Chart21.ChartAreas(0).AxisX.Minimum))
        ' PlotsXMax and cbLog_1 set the scale of all four Chart3x charts together: from 1 to 80,
        ' logarithmic.
        Run(Sub() Main.PlotsXMax.Value = 80)
        Run(Sub() Main.cbLog_1.Checked = True)
        For Each Name As String In {"Chart31", "Chart32", "Chart33", "Chart34"}
            Dim Axis As Axis = Run(Function() Field(Of Chart)(Main, Name).ChartAreas(0).AxisX)
            Assert.Equal({1.0, 80.0}, {Axis.Minimum, Axis.Maximum})
            Assert.True(Axis.IsLogarithmic)
        Next

        ' Leaving the Start tab after the data changed recalculates.
        Run(Sub() Main.MainWizard.SelectedIndex = 0)
        ' Deletes the isotherm's last row, index 39, while the Start tab is shown.
        DeleteRow(39)
        ' Leaving the Start tab with changed data recalculates, so Chart22's series 1 follows with
        ' 39 points instead of 40.
        Run(Sub() Main.MainWizard.SelectedIndex = 2)
        Assert.Equal(39, Points(Field(Of Chart)(Main, "Chart22"), 1))

        ' Without a model no other tab opens.
        Run(Sub() Main.MainWizard.SelectedIndex = 1)
        ' Clearing the model on the Solution tab must clear the Start tab's button too.
        ChooseModel(Main.ButtonSolutionModel1, "Select model")
        Assert.Equal("Select model", Run(Function() Main.ButtonStartModel1.Text))
        ' With no model the change to tab 2 is undone and tab 1 stays selected.
        Run(Sub() Main.MainWizard.SelectedIndex = 2)
        Assert.Equal(1, Run(Function() Main.MainWizard.SelectedIndex))
        Run(Sub() Main.MainWizard.SelectedIndex = 0)
        ' The slit model is chosen and calculated again so the later tests have results; the
        ' Solution tab is then shown, as in D1.
        ChooseModel(Main.ButtonStartModel1, "All models", "N2 at 77 K, slit pores")
        Run(Sub() Main.btnCalculate.PerformClick())
        Assert.Equal(1, Run(Function() Main.MainWizard.SelectedIndex))
    End Sub

    ''' <summary>
    ''' Opens the charts' context menu over Chart as a right click does, which tells it its source.
    ''' </summary>
    Private Sub OpenChartMenu(ByVal Chart As Chart)
        GetType(ContextMenuStrip).GetMethod("SetSourceControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.ChartContextMenu, {Chart})
        Main.ChartContextMenu.Show(Chart, New Point(5, 5))
    End Sub

    <Fact>
    Public Sub F1_ChartsZoomShowFullScreenAndTellTheirPoints()
        Dim Chart21 As Chart = Field(Of Chart)(Main, "Chart21")
        Dim Chart22 As Chart = Field(Of Chart)(Main, "Chart22")
        ' The chart sits in a GroupBox whose parent is this table, whose column widths the zoom
        ' changes.
        Dim Layout As TableLayoutPanel = Run(Function() CType(Chart21.Parent.Parent, TableLayoutPanel))
        Dim Click As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        ' A first left click gives Chart21's column 100 and column 2 zero; a second click puts
        ' column 2 back to 25 and leaves Tag Nothing.
        Run(Sub() Raise(Chart21, "OnMouseDown", Click))
        Assert.Equal(100.0F, Run(Function() Layout.ColumnStyles(0).Width))
        Assert.Equal(0.0F, Run(Function() Layout.ColumnStyles(2).Width))
        Run(Sub() Raise(Chart21, "OnMouseDown", Click))
        Assert.Equal(25.0F, Run(Function() Layout.ColumnStyles(2).Width))
        Assert.Null(Run(Function() Layout.Tag))

        ' Zoom acts on the chart the menu was opened over: Chart22's column, index 2, takes 100,
        ' and a second Zoom restores the layout.
        Run(Sub() OpenChartMenu(Chart22))
        Run(Sub() Main.ChartCMZoom.PerformClick())
        Assert.Equal(100.0F, Run(Function() Layout.ColumnStyles(2).Width))
        Run(Sub() OpenChartMenu(Chart22))
        Run(Sub() Main.ChartCMZoom.PerformClick())
        Assert.Null(Run(Function() Layout.Tag))

        Dim Inked As Integer
        ' Full Screen opens FormZoom modally; the answer counts pure blue pixels on a 4-pixel grid
        ' of its picture, then clicks the picture, which must close the form for Gui.Run to go on.
        Run(Sub() OpenChartMenu(Chart22))
        Run(Sub() Main.ChartCMFullScreen.PerformClick(),
            Sub(f)
                Dim Picture As Bitmap = CType(CType(f, FormZoom).ZoomImg.Image, Bitmap)
                For x As Integer = 0 To Picture.Width - 1 Step 4
                    For y As Integer = 0 To Picture.Height - 1 Step 4
                        If Picture.GetPixel(x, y).ToArgb() = Color.Blue.ToArgb() Then Inked += 1
                    Next
                Next
                Raise(CType(f, FormZoom).ZoomImg, "OnClick", EventArgs.Empty)
            End Sub)
        Assert.True(Inked > 10, "the isotherm's blue line is in the picture")
        ' After the full-screen view closes, Chart22 is back in its GroupBox.
        Assert.IsType(Of GroupBox)(Run(Function() Chart22.Parent))

        ' The tooltip shows the point under the mouse, and hides elsewhere.
        Dim Tip As Control = Field(Of Control)(Field(Of ToolTip)(Main, "ChartTooltip"), "tooltip_window")
        ' Refresh paints the chart first so that LastPane, the ZedGraph pane it drew with, holds
        ' the current scales; GeneralTransform turns row 20's pressure and amount from axis units
        ' into pixel coordinates.
        Dim At As PointF = Run(Function()
                                   Chart22.Refresh()
                                   Dim Pane As ZedGraph.GraphPane = Field(Of ZedGraph.GraphPane)(Chart22, "LastPane")
                                   Dim Row As DataRow = Main.B_ana.UserData.Rows(20)
                                   Return Pane.GeneralTransform(CDbl(Row(0)), CDbl(Row(1)), ZedGraph.CoordType.AxisXYScale)
                               End Function)
        Run(Sub() Raise(Chart22, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, CInt(At.X), CInt(At.Y), 0)))
        Assert.True(Run(Function() Tip.Visible))
        Assert.StartsWith("X = ", Run(Function() Tip.Text))
        ' Pixel (1, 1) lies off the data, so the tooltip must hide.
        Run(Sub() Raise(Chart22, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0)))
        Assert.False(Run(Function() Tip.Visible))
    End Sub

    <Fact>
    Public Sub G1_SettingsOkSavesTheSeparatorsAndCancelLeavesTheFile()
        ' OK with COMMA and SEMICOLON must write settings.xml; a fresh Settings loaded from it, as
        ' at the next start, reads both back.
        Run(Sub() Main.SettingsToolStripMenuItem.PerformClick(),
            Sub(f)
                CType(f, FormSettings).cbxDecSep.SelectedValue = "COMMA"
                CType(f, FormSettings).cbxFldSep.SelectedValue = "SEMICOLON"
                CType(f, FormSettings).btnOK.PerformClick()
            End Sub)
        Dim Saved As String = File.ReadAllText(Path.Combine(Folder, "settings.xml"))
        Dim NextStart As New Settings
        NextStart.Load()
        Assert.Equal(SepDec.COMMA, NextStart.GetDecimalSeparator())
        Assert.Equal(SepFld.SEMICOLON, NextStart.GetFieldSeparator())

        ' Cancel after choosing TAB must leave the file byte for byte as OK wrote it.
        Run(Sub() Main.SettingsToolStripMenuItem.PerformClick(),
            Sub(f)
                CType(f, FormSettings).cbxFldSep.SelectedValue = "TAB"
                CType(f, FormSettings).btnCancel.PerformClick()
            End Sub)
        Assert.Equal(Saved, File.ReadAllText(Path.Combine(Folder, "settings.xml")))
    End Sub

    ''' <summary>
    ''' Shared, since xUnit makes a new instance per test: H1 keeps the saved Res1 here and I1
    ''' compares the loaded overlay with it.
    ''' </summary>
    Private Shared SavedRes1 As DataTable

    Private Sub SaveAs(ByVal Name As String)
        ' Answers the ExportAnalysis dialog with Name.sav in the save folder.
        Run(Sub() Main.SaveAsToolStripMenuItem.PerformClick(), ChooseFile(Main.ExportAnalysis, Path.Combine(Settings.PathSave, Name & ".sav")))
    End Sub

    <Fact>
    Public Sub H1_SaveResultsWritesTheAnalysisWithTheChosenSeparators()
        ' Overwritten inside the answer, while the dialog is open, with the file name the program
        ' offers; the pattern wants the isotherm's name, a date and a six-digit time.
        Dim Offered As String = Run(Function() Main.ExportAnalysis.FileName)
        Run(Sub() Main.SaveAsToolStripMenuItem.PerformClick(),
            Sub(f)
                Offered = Main.ExportAnalysis.FileName
                ChooseFile(Main.ExportAnalysis, Path.Combine(Settings.PathSave, "first.sav"))(f)
            End Sub)
        Assert.Matches("^iso_slit_20A_\d{4}-\d\d-\d\d_\d{6}$", Offered)
        SavedRes1 = B_ana.Res1.Copy()
        Dim Saved As String = Path.Combine(Settings.PathSave, "first")
        ' The .sav names the separators it was written with, and its tables go to text files in a
        ' folder of the same name beside it.
        Assert.Contains("decimalseparator=""COMMA"" fieldseparator=""TAB""", File.ReadAllText(Saved & ".sav"))
        For Each Name As String In {"UserData1", "Result1", "Result2", "Result3", "Result4", "Result5", "Result6", "Result7"}
            Assert.True(File.Exists(Path.Combine(Saved, Name & ".txt")), Name)
        Next
        ' The first line of UserData1 is two numbers in scientific form with a comma decimal, six
        ' decimals and a three-digit exponent, split by a tab, such as 1,000000e-003 and
        ' 2,500000e+002.
        Assert.Matches("^\d,\d{6}e-\d{3}" & vbTab & "\d,\d{6}e\+\d{3}\r?$", File.ReadAllLines(Path.Combine(Saved, "UserData1.txt"))(0))
        ' Lambda 0 recalculates, as in E1, before the second save, which I1 deletes.
        Run(Sub() Main.UpDawnLambda.Value = 0)
        SaveAs("second")
        Assert.True(File.Exists(Path.Combine(Settings.PathSave, "second.sav")))
    End Sub

    ''' <summary>
    ''' Lets the answers below use FormOverlays' members without a cast each time.
    ''' </summary>
    Private Function OverlayAnswer(ByVal Answer As Action(Of FormOverlays)) As Action(Of Form)
        Return Sub(f) Answer(CType(f, FormOverlays))
    End Function

    <Fact>
    Public Sub I1_OverlaysListLoadClearAndDeleteSavedAnalyses()
        Dim Chart31 As Chart = Field(Of Chart)(Main, "Chart31")
        ' Saved with COMMA and TAB; they load back whatever the settings are now.
        Run(Sub()
                ' DOT and SPACE differ from the COMMA and TAB of the saved files, so a load that
                ' read them with the current settings would misread them.
                Main.sett.SetDecimalSeparator(SepDec.DOT)
                Main.sett.SetFieldSeparator(SepFld.SPACE)
            End Sub)
        Run(Sub() Main.MainWizard.SelectedIndex = 2)
        Assert.Equal(2, Run(Function() Main.MainWizard.SelectedIndex))
        Dim Listed As String() = Nothing
        ' The overlay dialog lists the saved analyses by name; first is chosen and OK loads it as
        ' overlay 1.
        Run(Sub() Main.btnOverlay1.PerformClick(),
            OverlayAnswer(Sub(o)
                              Listed = o.lbOverlays.Items.Cast(Of Object)().Select(Function(x) x.ToString()).ToArray()
                              o.lbOverlays.SelectedItem = "first"
                              o.btnOK.PerformClick()
                          End Sub))
        ' Sorted, so the list's own order is not relied on.
        Assert.Equal({"first", "second"}, Listed.OrderBy(Function(x) x))
        Assert.Equal("first", Run(Function() Main.lblOverlay1.Text))
        Assert.Equal(200, Points(Chart31, 1))
        Dim Loaded As DataTable = Run(Function() Main.Overlays(0).Res1)
        ' Rows 0, 100 and 199 in three columns are compared within 1e-5 * (1 + |value|): the text
        ' keeps six decimals of mantissa, so 250 round-trips within 0.00005, well inside its
        ' tolerance of 0.00251.
        For Each i As Integer In {0, 100, 199}
            For c As Integer = 0 To 2
                Assert.Equal(CDbl(SavedRes1.Rows(i)(c)), CDbl(Loaded.Rows(i)(c)), 1.0E-5 * (1 + Math.Abs(CDbl(SavedRes1.Rows(i)(c)))))
            Next
        Next

        ' The dialog opens with first still selected; with no selection, OK removes the overlay,
        ' so the label goes back and Chart31's series 1 is empty.
        Run(Sub() Main.btnOverlay1.PerformClick(), OverlayAnswer(Sub(o)
                                                                    Assert.Equal("first", o.lbOverlays.SelectedItem)
                                                                    o.lbOverlays.SelectedIndex = -1
                                                                    o.btnOK.PerformClick()
                                                                End Sub))
        Assert.Equal("Add Overlay", Run(Function() Main.lblOverlay1.Text))
        Assert.Equal(0, Points(Chart31, 1))

        Dim Left As Integer
        ' Delete removes second from the list and from disk, .sav and folder both, and Cancel then
        ' closes the dialog.
        Run(Sub() Main.btnOverlay2.PerformClick(), OverlayAnswer(Sub(o)
                                                                    o.lbOverlays.SelectedItem = "second"
                                                                    o.btnDelete.PerformClick()
                                                                    Left = o.lbOverlays.Items.Count
                                                                    o.btnCancel.PerformClick()
                                                                End Sub))
        Assert.Equal(1, Left)
        Assert.False(File.Exists(Path.Combine(Settings.PathSave, "second.sav")))
        Assert.False(Directory.Exists(Path.Combine(Settings.PathSave, "second")))
    End Sub

    <Fact>
    Public Sub J1_ExportCsvWritesTheSheet()
        ' The export is made from the Solution tab.
        Run(Sub() Main.MainWizard.SelectedIndex = 1)
        ' sheet.txt is typed, and the test expects the file as sheet.CSV.
        Run(Sub() Main.ExportCSVToolStripMenuItem.PerformClick(), ChooseFile(Main.ExportCSV, Path.Combine(Settings.PathExport, "sheet.txt")))
        Dim Lines As String() = File.ReadAllLines(Path.Combine(Settings.PathExport, "sheet.CSV"))
        Dim Separator As String = New ExportSettings().FieldSeparator
        ' A heading line and 200 more, one per pore width, each with 22 separators; columns 7 to
        ' 11 of the heading name the pore-size results.
        Assert.Equal(201, Lines.Length)
        Assert.Equal(22, Lines.Select(Function(l) l.Split({Separator}, StringSplitOptions.None).Length - 1).Distinct().Single())
        Assert.Equal({"w", "dV/dw", "V cum", "dS/dw", "S cum"}, Lines(0).Split({Separator}, StringSplitOptions.None).Skip(7).Take(5))
        Assert.StartsWith("SAIEUS NLDFT ANALYSIS", Lines(1))
        ' Lambda is followed by an empty field and a value that starts with 0.
        Assert.StartsWith("Lambda" & Separator & Separator & "0", Lines(17))
    End Sub

    <Fact>
    Public Sub K1_PrintPdfWritesTheFourPageReport()
        Dim Report As String = Path.Combine(Settings.PathPDF, "report.pdf")
        ' Without a PDF viewer to open it with, the program says so and leaves the file.
        Dim Messages As List(Of String) = Run(Sub() Main.PrintToolStripMenuItem.PerformClick(), ChooseFile(Main.SFD_PDF, Report), CloseIt)
        Assert.All(Messages, Sub(m) Assert.StartsWith("Problem save a file.", m))
        ' Opened in Import mode so the pages' content can be read back.
        Dim Doc As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(Report, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
        Assert.Equal(4, Doc.PageCount)
        ' The scale of each transform on a page: the page's own (1), the logo (75 pt wide) and the
        ' charts, 1200 px at 150 dpi being 576 pt.
        Dim Widths As String() = Doc.Pages.Cast(Of PdfSharp.Pdf.PdfPage)().Select(
            Function(Page) String.Join(" ", PdfSharp.Pdf.Content.ContentReader.ReadContent(Page).OfType(Of PdfSharp.Pdf.Content.Objects.COperator)().
                Where(Function(o) o.OpCode.Name = "cm").Select(Function(o) Math.Round(Double.Parse(o.Operands(0).ToString(), Globalization.CultureInfo.InvariantCulture))))).ToArray()
        ' The first three pages show two 576 pt scales after the logo; the fourth shows two of 288
        ' pt, half of 576, and one of 576.
        Assert.Equal({"1 75 576 576", "1 75 576 576", "1 75 576 576", "1 75 288 288 576"}, Widths)
        ' After printing, Chart33's X axis title must still be the pore width with the Ångström
        ' sign.
        Assert.Equal("Pore width, Å", Run(Function() Field(Of Chart)(Main, "Chart33").ChartAreas(0).AxisX.Title))
    End Sub

    <Fact>
    Public Sub L1_AboutShowsTheProgramsTitleAndVersion()
        ' The About box is a message box closed by CloseIt; its text starts with AboutText and
        ' holds the full four-part version.
        Dim Messages As List(Of String) = Run(Sub() Main.About1.PerformClick(), CloseIt)
        Assert.StartsWith(Run(Function() Main.AboutText), Messages.Single())
        Assert.Contains(GetType(Form1).Assembly.GetName().Version.ToString(), Messages.Single())
        ' Both panes of the INFO tab tell about the program.
        Assert.Contains("Steps", Run(Function() Main.RichTextBox1.Text))
        Assert.Contains("settings.xml", Run(Function() Main.RichTextBox2.Text))
    End Sub

    <Fact>
    Public Sub Z1_ExitClosesTheProgram()
        ' Z sorts last, so Exit runs after every other test; the form is then either disposed or
        ' hidden.
        Run(Sub() Main.MMFileExit.PerformClick())
        Assert.True(Main.IsDisposed OrElse Not Main.Visible)
    End Sub
End Class
