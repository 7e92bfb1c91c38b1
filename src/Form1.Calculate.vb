' Runs the analysis held in B_ana with the form's current settings and, when it succeeds, loads
' its result tables into two labels, nine charts and two grids, then enables the file menu's save,
' export and print items. Calculate is reached from the Calculate buttons, which validate the data
' and set init_flag to 1, and from the lambda spinner, which sets init_flag to 0. After Calculate,
' each caller reads pxl0 or ypx to move the lambda spinner and track bar. Changing the lambda
' spinner from code raises its handler again, so one button press can run Calculate twice. The
' other handlers only rescale chart axes from spinners and the log-scale check box and never
' recompute.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns at once when there is no analysis object, no user data or zero rows, so callers need
    ''' no checks of their own. If Run returns False, the labels, charts, grids and menu items keep
    ''' whatever they showed before.
    ''' </summary>
    Private Sub Calculate()
        If (B_ana Is Nothing) OrElse (B_ana.UserData Is Nothing) Then Exit Sub
        If B_ana.UserData.Rows.Count = 0 Then Exit Sub

        ' All inputs are copied from the controls before Run, so each run uses the values on
        ' screen at that moment.
        B_ana.Lambda = UpDawnLambda.Value
        ' The model is read from the button's Tag, not its text. Tag must be set, because ToString
        ' on Nothing throws, and only the button path catches that.
        B_ana.Model = ButtonStartModel1.Tag.ToString
        B_ana.EC1 = EC1.Value
        B_ana.EC2 = EC2.Value
        B_ana.EC11 = EC11.Value

        ' Every binding below depends on the Res tables that Run fills. Each DataBind takes X from
        ' column 0 and Y from column 1 or 2 by column name, so each table must have at least those
        ' columns.
        If HidingComputation.Run(B_ana) Then
            ' Peak is shown with two decimals and StDev with four, so 3.14159 appears as "3.14"
            ' and "3.1416".
            lblValPeak.Text = String.Format("{0:0.00}", B_ana.Peak)
            lblValStDev.Text = String.Format("{0:0.0000}", B_ana.StDev)
            ' Series 0 shows the user data and series 1 shows Res2 on the same axes. Chart25 below
            ' binds the same pair with a fixed X range instead.
            Chart22.Series(0).Points.DataBind(B_ana.UserData.Rows, B_ana.UserData.Columns(0).ColumnName, B_ana.UserData.Columns(1).ColumnName, "")
            Chart22.Series(1).Points.DataBind(B_ana.Res2.Rows, B_ana.Res2.Columns(0).ColumnName, B_ana.Res2.Columns(1).ColumnName, "")
            ' Chart1 shows the same isotherm and is logarithmic only when every pressure is above zero.
            Chart22.ChartAreas(0).AxisX.IsLogarithmic = Chart1.ChartAreas(0).AxisX.IsLogarithmic
            ' GetChartDesc looks up titles by control name, so renaming a chart changes which
            ' titles it gets.
            Chart22.ChartAreas(0).AxisX.Title = GetChartDesc(Chart22.Name, ChartDescProperty.AxisXTitle)
            Chart22.ChartAreas(0).AxisY.Title = GetChartDesc(Chart22.Name, ChartDescProperty.AxisYTitle)
            ' New title fonts, 9.75 point regular, are created on every successful run and on
            ' every chart below.
            Chart22.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Chart22.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))


            Chart25.Series(0).Points.DataBind(B_ana.UserData.Rows, B_ana.UserData.Columns(0).ColumnName, B_ana.UserData.Columns(1).ColumnName, "")
            Chart25.Series(1).Points.DataBind(B_ana.Res2.Rows, B_ana.Res2.Columns(0).ColumnName, B_ana.Res2.Columns(1).ColumnName, "")
            ' The X axis runs from 0 to ep_max rounded up to two decimals, so 12.341 becomes 12.35.
            Chart25.ChartAreas(0).AxisX.Maximum = Math.Ceiling(ep_max * 100) / 100
            ' The axis starts at zero whatever the smallest data value is.
            Chart25.ChartAreas(0).AxisX.Minimum = 0
            Chart25.ChartAreas(0).AxisX.Title = GetChartDesc(Chart25.Name, ChartDescProperty.AxisXTitle)
            Chart25.ChartAreas(0).AxisY.Title = GetChartDesc(Chart25.Name, ChartDescProperty.AxisYTitle)
            Chart25.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Chart25.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            ' Series 0 and series 1 both use Res1 column 0 as X, with column 1 and column 2 as
            ' their Y values.
            Chart21.Series(1).Points.DataBind(B_ana.Res1.Rows, B_ana.Res1.Columns(0).ColumnName, B_ana.Res1.Columns(2).ColumnName, "")
            Chart21.Series(0).Points.DataBind(B_ana.Res1.Rows, B_ana.Res1.Columns(0).ColumnName, B_ana.Res1.Columns(1).ColumnName, "")
            ' Both Y axes start at 0. The X range is not set here; PSDScale_Changed and
            ' cbLogScale_CheckedChanged set it.
            Chart21.ChartAreas(0).AxisY.Minimum = 0
            Chart21.ChartAreas(0).AxisY2.Minimum = 0
            Chart21.ChartAreas(0).AxisX.Title = GetChartDesc(Chart21.Name, ChartDescProperty.AxisXTitle)
            Chart21.ChartAreas(0).AxisY.Title = GetChartDesc(Chart21.Name, ChartDescProperty.AxisYTitle)
            Chart21.ChartAreas(0).AxisY2.Title = GetChartDesc(Chart21.Name, ChartDescProperty.AxisY2Title)

            Chart21.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Chart21.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Chart21.ChartAreas(0).AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            ' Compares Res3 (series 0) with Res5 (series 1) on one pair of axes.
            Chart23.Series(0).Points.DataBind(B_ana.Res3.Rows, B_ana.Res3.Columns(0).ColumnName, B_ana.Res3.Columns(1).ColumnName, "")
            Chart23.Series(1).Points.DataBind(B_ana.Res5.Rows, B_ana.Res5.Columns(0).ColumnName, B_ana.Res5.Columns(1).ColumnName, "")
            Chart23.ChartAreas(0).AxisX.Title = GetChartDesc(Chart23.Name, ChartDescProperty.AxisXTitle)
            Chart23.ChartAreas(0).AxisY.Title = GetChartDesc(Chart23.Name, ChartDescProperty.AxisYTitle)

            Chart23.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Chart23.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            ' Four tables share this chart: Res4 and Res6, plus Res4L and Res6L in series 2 and 3.
            Chart24.Series(0).Points.DataBind(B_ana.Res4.Rows, B_ana.Res4.Columns(0).ColumnName, B_ana.Res4.Columns(1).ColumnName, "")
            Chart24.Series(1).Points.DataBind(B_ana.Res6.Rows, B_ana.Res6.Columns(0).ColumnName, B_ana.Res6.Columns(1).ColumnName, "")
            Chart24.Series(2).Points.DataBind(B_ana.Res4L.Rows, B_ana.Res4L.Columns(0).ColumnName, B_ana.Res4L.Columns(1).ColumnName, "")
            Chart24.Series(3).Points.DataBind(B_ana.Res6L.Rows, B_ana.Res6L.Columns(0).ColumnName, B_ana.Res6L.Columns(1).ColumnName, "")
            ' X runs from 95% of dvs_min to dvs_max, rounded to two decimals. For dvs_min 2.0 and
            ' dvs_max 40.0 that is 1.9 to 40.
            Chart24.ChartAreas(0).AxisX.Minimum = Math.Round(dvs_min * 0.95, 2)
            Chart24.ChartAreas(0).AxisX.Maximum = Math.Round(dvs_max, 2)
            ' The secondary X axis spans the natural logs of the same bounds: ln(1.9) rounds to
            ' 0.64 and ln(40) to 3.69. dvs_min must be above zero, because Math.Log returns
            ' -Infinity for 0 and NaN for negatives.
            Chart24.ChartAreas(0).AxisX2.Minimum = Math.Round(Math.Log(dvs_min * 0.95), 2)
            Chart24.ChartAreas(0).AxisX2.Maximum = Math.Round(Math.Log(dvs_max), 2)
            Chart24.ChartAreas(0).AxisX.Title = GetChartDesc(Chart24.Name, ChartDescProperty.AxisXTitle)
            Chart24.ChartAreas(0).AxisY.Title = GetChartDesc(Chart24.Name, ChartDescProperty.AxisYTitle)
            Chart24.ChartAreas(0).AxisY2.Title = GetChartDesc(Chart24.Name, ChartDescProperty.AxisY2Title)
            Chart24.ChartAreas(0).AxisX2.Title = GetChartDesc(Chart24.Name, ChartDescProperty.AxisX2Title)

            Chart24.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Chart24.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Chart24.ChartAreas(0).AxisX2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Chart24.ChartAreas(0).AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            ' Tick labels are hidden on all four axes, so only the axis titles remain.
            Chart24.ChartAreas(0).AxisX.LabelStyle.Enabled = False
            Chart24.ChartAreas(0).AxisY.LabelStyle.Enabled = False
            Chart24.ChartAreas(0).AxisX2.LabelStyle.Enabled = False
            Chart24.ChartAreas(0).AxisY2.LabelStyle.Enabled = False


            ' Charts 31 to 34 share the PlotsXMin and PlotsXMax range. Charts 31 and 33 show Res1
            ' columns 1 and 2, and charts 32 and 34 show Res31 columns 1 and 2.
            Chart31.Series(0).Points.DataBind(B_ana.Res1.Rows, B_ana.Res1.Columns(0).ColumnName, B_ana.Res1.Columns(1).ColumnName, "")
            ' The two range handlers below keep these four charts matched when the spinners change
            ' later.
            Chart31.ChartAreas(0).AxisX.Minimum = PlotsXMin.Value
            Chart31.ChartAreas(0).AxisX.Maximum = PlotsXMax.Value
            Chart31.ChartAreas(0).AxisY.Minimum = 0
            Chart31.ChartAreas(0).AxisX.Title = GetChartDesc(Chart31.Name, ChartDescProperty.AxisXTitle)
            Chart31.ChartAreas(0).AxisY.Title = GetChartDesc(Chart31.Name, ChartDescProperty.AxisYTitle)
            Chart31.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Chart31.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            Chart32.Series(0).Points.DataBind(B_ana.Res31.Rows, B_ana.Res31.Columns(0).ColumnName, B_ana.Res31.Columns(1).ColumnName, "")
            Chart32.ChartAreas(0).AxisX.Minimum = PlotsXMin.Value
            Chart32.ChartAreas(0).AxisX.Maximum = PlotsXMax.Value
            Chart32.ChartAreas(0).AxisY.Minimum = 0
            Chart32.ChartAreas(0).AxisX.Title = GetChartDesc(Chart32.Name, ChartDescProperty.AxisXTitle)
            Chart32.ChartAreas(0).AxisY.Title = GetChartDesc(Chart32.Name, ChartDescProperty.AxisYTitle)
            Chart32.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Chart32.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            Chart33.Series(0).Points.DataBind(B_ana.Res1.Rows, B_ana.Res1.Columns(0).ColumnName, B_ana.Res1.Columns(2).ColumnName, "")
            Chart33.ChartAreas(0).AxisX.Minimum = PlotsXMin.Value
            Chart33.ChartAreas(0).AxisX.Maximum = PlotsXMax.Value
            Chart33.ChartAreas(0).AxisY.Minimum = 0
            Chart33.ChartAreas(0).AxisX.Title = GetChartDesc(Chart33.Name, ChartDescProperty.AxisXTitle)
            Chart33.ChartAreas(0).AxisY.Title = GetChartDesc(Chart33.Name, ChartDescProperty.AxisYTitle)
            Chart33.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Chart33.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            Chart34.Series(0).Points.DataBind(B_ana.Res31.Rows, B_ana.Res31.Columns(0).ColumnName, B_ana.Res31.Columns(2).ColumnName, "")
            Chart34.ChartAreas(0).AxisX.Minimum = PlotsXMin.Value
            Chart34.ChartAreas(0).AxisX.Maximum = PlotsXMax.Value
            Chart34.ChartAreas(0).AxisY.Minimum = 0
            Chart34.ChartAreas(0).AxisX.Title = GetChartDesc(Chart34.Name, ChartDescProperty.AxisXTitle)
            Chart34.ChartAreas(0).AxisY.Title = GetChartDesc(Chart34.Name, ChartDescProperty.AxisYTitle)
            Chart34.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Chart34.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            ' Binding the grids creates their columns from the tables.
            gvResultTab1.DataSource = B_ana.GetTab1
            gvResultTab2.DataSource = B_ana.GetTab2()
            ' Blanks the sixth column's header. Columns(5) throws unless GetTab2 gives at least
            ' six columns.
            gvResultTab2.Columns(5).HeaderText = ""

            ' Find looks in the File menu's items (Mono's Find doesn't search nested menus). Index 0
            ' throws if no item with that exact name exists. These items are enabled here and never
            ' disabled in this class.
            MFile.DropDownItems.Find("SaveAsToolStripMenuItem", True)(0).Enabled = True
            MFile.DropDownItems.Find("ExportCSVToolStripMenuItem", True)(0).Enabled = True
            MFile.DropDownItems.Find("PrintToolStripMenuItem", True)(0).Enabled = True


        End If

    End Sub


    ''' <summary>
    ''' Runs whenever the lambda spinner's value changes, including when btnCalculate_Click assigns
    ''' pxl0 to it. That is a second Calculate, with init_flag set to 0.
    ''' </summary>
    Private Sub Parameters_Changed(sender As Object, e As EventArgs) Handles UpDawnLambda.ValueChanged
        init_flag = 0
        Calculate()
        ' The track bar position is ypx × 4 + 12, so ypx 0 gives 12 and ypx 7 gives 40. For ypx
        ' above 7 the track bar keeps its current position.
        If ypx <= 7 Then
            TrackBarLambda.Value = ypx * 4 + 12
        End If
    End Sub

    Private Sub MMFileNew_Click(sender As Object, e As EventArgs) Handles MMFileNew.Click
        ' New file starts an import.
        ImportFile()
    End Sub

    ''' <summary>
    ''' Handles both Calculate buttons. CountError is 0 after a run with no exception and 1 after
    ''' any exception, whose message appears in an error box.
    ''' </summary>
    Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click, btn1Calculate.Click
        Try
            CountError = 0
            ' With invalid data the wizard steps back by one. With valid data it steps forward
            ' only from the first page.
            If DataIsValid() Then
                ' init_flag 1 marks this run as coming from a button, while the spinner path sets
                ' 0.
                init_flag = 1
                Calculate()
                ' If pxl0 differs from the spinner's value, this raises Parameters_Changed and
                ' Calculate runs again. A pxl0 outside the spinner's or track bar's range throws
                ' and ends in the Catch.
                UpDawnLambda.Value = pxl0
                ' Uses the same mapping as the spinner handler: pxl0 5 gives position 32.
                TrackBarLambda.Value = pxl0 * 4 + 12
                If MainWizard.SelectedIndex = 0 Then
                    StepAdd(1)
                End If
            Else
                StepAdd(-1)
            End If

        Catch ex As Exception
            CountError = 1
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub MMFileExit_Click(sender As Object, e As EventArgs) Handles MMFileExit.Click
        ' Closing the form goes through the normal form-closing events.
        Close()
    End Sub

    Private Sub About1_Click(sender As Object, e As EventArgs) Handles About1.Click
        ' Shows AboutText in a box with only an OK button.
        MsgBox(AboutText, MsgBoxStyle.OkOnly, "About SAIEUS")

    End Sub


    ''' <summary>
    ''' Either spinner resets both X bounds of Chart21.
    ''' </summary>
    Private Sub PSDScale_Changed(sender As Object, e As EventArgs) Handles PSDMax.ValueChanged, PSDMin.ValueChanged
        Chart21.ChartAreas(0).AxisX.Minimum = PSDMin.Value
        Chart21.ChartAreas(0).AxisX.Maximum = PSDMax.Value
    End Sub

    ''' <summary>
    ''' Moves the lower X bound of all four charts together.
    ''' </summary>
    Private Sub PlotsXMin_ValueChanged(sender As Object, e As EventArgs) Handles PlotsXMin.ValueChanged
        Chart31.ChartAreas(0).AxisX.Minimum = PlotsXMin.Value
        Chart32.ChartAreas(0).AxisX.Minimum = PlotsXMin.Value
        Chart33.ChartAreas(0).AxisX.Minimum = PlotsXMin.Value
        Chart34.ChartAreas(0).AxisX.Minimum = PlotsXMin.Value
    End Sub

    ''' <summary>
    ''' Moves the upper X bound of the same four charts.
    ''' </summary>
    Private Sub PlotsXMax_ValueChanged(sender As Object, e As EventArgs) Handles PlotsXMax.ValueChanged
        Chart31.ChartAreas(0).AxisX.Maximum = PlotsXMax.Value
        Chart32.ChartAreas(0).AxisX.Maximum = PlotsXMax.Value
        Chart33.ChartAreas(0).AxisX.Maximum = PlotsXMax.Value
        Chart34.ChartAreas(0).AxisX.Maximum = PlotsXMax.Value
    End Sub

    Private Sub cbLogScale_CheckedChanged(sender As Object, e As EventArgs) Handles cbLogScale.CheckedChanged
        ' Switches Chart21's X axis between linear and logarithmic scale.
        Chart21.ChartAreas(0).AxisX.IsLogarithmic = CType(sender, CheckBox).Checked
        ' A log axis cannot start at 0, since log 0 is undefined, so log mode raises the minimum
        ' to 1 and linear mode returns it to 0. If the value changes, PSDScale_Changed runs and
        ' reapplies both bounds.
        If (CType(sender, CheckBox).Checked) Then
            PSDMin.Value = 1
        Else
            PSDMin.Value = 0
        End If
        ' The maximum is reapplied here as well, which also covers the case where PSDMin already
        ' held the target value and raised no event.
        Chart21.ChartAreas(0).AxisX.Maximum = PSDMax.Value
    End Sub
End Class
