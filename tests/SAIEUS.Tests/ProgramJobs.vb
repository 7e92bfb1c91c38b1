Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' The user's jobs, run in one session of the program in name order, as a user would go through
''' them: open data, choose a model, calculate, then save, export and print.
''' </summary>
<TestCaseOrderer("SAIEUS.Tests.ByName", "SAIEUS.Tests")>
Public Class ProgramJobs
    Private ReadOnly Isotherm As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "iso_slit_20A.txt")

    Public Sub New()
        Gui.Start()
    End Sub

    Private ReadOnly Property B_ana As Analysis
        Get
            Return Run(Function() Main.B_ana)
        End Get
    End Property

    Private Function Points(ByVal Chart As Chart, ByVal SeriesIndex As Integer) As Integer
        Return Run(Function() Field(Of List(Of DataPoint))(Chart.Series(SeriesIndex).Points, "List").Count)
    End Function

    ''' <summary>
    ''' File > Open Isotherm 1 with aFile; the message boxes that follow are closed and returned.
    ''' </summary>
    Private Function OpenIsotherm(ByVal aFile As String, ByVal ParamArray Messages() As Action(Of Form)) As List(Of String)
        Return Run(Sub() Main.MMFileNew.PerformClick(), {ChooseFile(Main.OpenImportData, aFile)}.Concat(Messages).ToArray())
    End Function

    <Fact>
    Public Sub A1_StartShowsStartTabWithCalculateDisabledAndMakesFolders()
        Assert.Equal(0, Run(Function() Main.MainWizard.SelectedIndex))
        Assert.False(Run(Function() Main.btnCalculate.Enabled))
        Assert.Equal("Select model", Run(Function() Main.ButtonStartModel1.Text))
        For Each Name As String In {"Import", "Save", "CSV", "PDF", "Models"}
            Assert.True(Directory.Exists(Path.Combine(Folder, Name)), Name)
        Next
        Assert.True(File.Exists(Path.Combine(Folder, "settings.xml")))
    End Sub

    <Fact>
    Public Sub B1_OpenIsothermRejectsThreeColumnsTextAndOversizedFiles()
        Dim Bad As String = Path.Combine(Folder, "bad.txt")
        File.WriteAllText(Bad, "0.1" & vbTab & "1" & vbTab & "2" & Environment.NewLine & "0.2" & vbTab & "3" & vbTab & "4" & Environment.NewLine)
        Assert.Contains("Invalid column count", OpenIsotherm(Bad, CloseIt)(0))
        File.WriteAllText(Bad, "0.1" & vbTab & "1" & Environment.NewLine & "0.2" & vbTab & "abc" & Environment.NewLine)
        Assert.Contains("Invalid data format file", OpenIsotherm(Bad, CloseIt)(0))
        File.WriteAllText(Bad, New String("1"c, 10 * 1024 * 1024 + 1))
        Assert.Contains(String.Format(Global.SAIEUS.My.Resources.ResourceManager.GetString("ERRCSVSIZELIMIT"), 10 * 1024 * 1024), OpenIsotherm(Bad, CloseIt)(0))
    End Sub

    <Fact>
    Public Sub B2_GridMenuPastesCopiesSelectsAndDeletes()
        Dim Chart1 As Chart = Field(Of Chart)(Main, "Chart1")
        Run(Sub() Clipboard.SetText("Isotherm 1" & vbCrLf & "SampleX: N2 77K" & vbCrLf & "0.001" & vbTab & "10" & vbCrLf & "0.01" & vbTab & "20" & vbCrLf & "0.1" & vbTab & "30"))
        Run(Sub() Main.DataCMPaste.PerformClick())
        Assert.Equal("SampleX", Run(Function() Main.lblIsoterm1.Text))
        Assert.Equal(3, Run(Function() Main.dgvUserData.Rows.Count))
        Assert.Equal(3, Points(Chart1, 0))

        ' Ctrl+V of lines with no heading asks for the name.
        Run(Sub() Clipboard.SetText("0.002" & vbTab & "11" & vbCrLf & "0.02" & vbTab & "21"))
        Run(Sub() Raise(Main.dgvUserData, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V)),
            Sub(f)
                f.Controls.OfType(Of TextBox)().First().Text = "Typed"
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End Sub)
        Assert.Equal("Typed", Run(Function() Main.lblIsoterm1.Text))
        Assert.Equal(2, Run(Function() Main.dgvUserData.Rows.Count))

        Run(Sub()
                Main.dgvUserData.ClearSelection()
                Main.dgvUserData.Rows(1).Selected = True
                Main.DataCMCopySelected.PerformClick()
            End Sub)
        Assert.Contains("21", Run(Function() Clipboard.GetText()))
        Assert.DoesNotContain("11", Run(Function() Clipboard.GetText()))
        Run(Sub() Main.DataCMCopyAll.PerformClick())
        Assert.Contains("11", Run(Function() Clipboard.GetText()))
        Run(Sub() Main.SelectAllToolStripMenuItem.PerformClick())
        Assert.Equal(2, Run(Function() Main.dgvUserData.SelectedRows.Count))

        ' The Delete key removes the selected row; Mono's grid doesn't raise UserDeletedRow after it,
        ' as the framework's does, so the test raises it.
        Run(Sub()
                Main.dgvUserData.ClearSelection()
                Main.dgvUserData.Rows(0).Selected = True
                Dim Row As DataGridViewRow = Main.dgvUserData.Rows(0)
                Raise(Main.dgvUserData, "ProcessDeleteKey", Keys.Delete)
                Raise(Main.dgvUserData, "OnUserDeletedRow", New DataGridViewRowEventArgs(Row))
            End Sub)
        Assert.Equal(1, Run(Function() Main.dgvUserData.Rows.Count))
        Assert.Equal(1, Points(Chart1, 0))
    End Sub

    <Fact>
    Public Sub B3_OpenIsothermFillsGridChartsAndNames()
        Assert.Empty(OpenIsotherm(Isotherm))
        Assert.Equal(40, Run(Function() Main.dgvUserData.Rows.Count))
        Assert.Equal(40, Points(Field(Of Chart)(Main, "Chart1"), 0))
        Assert.Equal(40, Points(Field(Of Chart)(Main, "Chart2"), 0))
        Assert.Equal("iso_slit_20A", Run(Function() Main.lblIsoterm1.Text))
        Assert.Equal("iso_slit_20A", Run(Function() Main.Label11.Text))
    End Sub
    Private Function MenuItem(ByVal Menu As Menu, ByVal Text As String) As MenuItem
        Return Menu.MenuItems.Cast(Of MenuItem)().First(Function(m) m.Text = Text)
    End Function

    ''' <summary>
    ''' Clicks a model button and, in the model menu that it holds open, the item at the end of Texts.
    ''' </summary>
    Private Sub ChooseModel(ByVal ModelButton As Button, ByVal ParamArray Texts() As String)
        RunWhileHeld(Sub() ModelButton.PerformClick(),
                     Sub()
                         Dim Item As Menu = Models.Menu
                         For Each Text As String In Texts
                             Item = MenuItem(Item, Text)
                         Next
                         CType(Item, MenuItem).PerformClick()
                         GetType(ContextMenu).GetMethod("Hide", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Models.Menu, Nothing)
                     End Sub)
    End Sub

    <Fact>
    Public Sub C1_SelectModelShowsTheModelMenuAndSetsBothButtons()
        Dim Texts As String() = Run(Function() Models.Menu.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text).ToArray())
        Assert.Equal({"Select model", "All models", "N2 at 77 K"}, Texts)
        Assert.Equal(2, Run(Function() MenuItem(Models.Menu, "All models").MenuItems.Count))
        ChooseModel(Main.ButtonStartModel1, "N2 at 77 K", "N2 at 77 K, slit pores")
        Assert.Equal("N2 at 77 K, slit pores", Run(Function() Main.ButtonStartModel1.Text))
        Assert.Equal("N2 at 77 K, slit pores", Run(Function() Main.ButtonSolutionModel1.Text))
        Assert.True(Run(Function() Main.btnCalculate.Enabled))

        ChooseModel(Main.ButtonSolutionModel1, "Select model")
        Assert.Equal("Select model", Run(Function() Main.ButtonStartModel1.Text))
        Assert.False(Run(Function() Main.btnCalculate.Enabled))
        ChooseModel(Main.ButtonStartModel1, "All models", "N2 at 77 K, slit pores")
        Assert.True(Run(Function() Main.btnCalculate.Enabled))
    End Sub

    <Fact>
    Public Sub D1_CalculateFillsResultsChartsAndGridsAndMovesToSolution()
        Run(Sub() Main.btnCalculate.PerformClick())
        Assert.InRange(Double.Parse(Run(Function() Main.lblValPeak.Text)), 18.0, 22.0)
        Assert.InRange(Double.Parse(Run(Function() Main.lblValStDev.Text)), 0.0001, 2.0)
        Assert.Equal(1, Run(Function() Main.MainWizard.SelectedIndex))
        Assert.Equal(CDec(pxl0), Run(Function() Main.UpDawnLambda.Value))
        Assert.Equal(CInt(pxl0 * 4 + 12), Run(Function() Main.TrackBarLambda.Value))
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
        Assert.True(Run(Function() Main.SaveAsToolStripMenuItem.Enabled AndAlso Main.ExportCSVToolStripMenuItem.Enabled AndAlso Main.PrintToolStripMenuItem.Enabled))
    End Sub

    <Fact>
    Public Sub E1_LambdaAndPoreRangeRecalculate()
        Dim StDev As String = Run(Function() Main.lblValStDev.Text)
        Run(Sub() Main.UpDawnLambda.Value = 3)
        Assert.NotEqual(StDev, Run(Function() Main.lblValStDev.Text))
        Assert.Equal(24, Run(Function() Main.TrackBarLambda.Value))
        Run(Sub()
                Main.TrackBarLambda.Value = 8
                Raise(Main.TrackBarLambda, "OnScroll", EventArgs.Empty)
            End Sub)
        Assert.Equal(-1D, Run(Function() Main.UpDawnLambda.Value))
        Assert.Equal(-1.0, B_ana.Lambda)

        Dim Chart21 As Chart = Field(Of Chart)(Main, "Chart21")
        Run(Sub() Main.EC1.Value = 5)
        Assert.Equal(5.0, Run(Function() Field(Of List(Of DataPoint))(Chart21.Series(0).Points, "List")(0).XValue), 6)
        Run(Sub() Main.EC2.Value = 250)
        Assert.Equal(250.0, B_ana.EC2)
        Run(Sub() Main.EC11.Value = 4)
        Assert.Equal(4.0, B_ana.EC11)
    End Sub
End Class
