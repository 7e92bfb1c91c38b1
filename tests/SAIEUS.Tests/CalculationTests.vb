''' <summary>
''' The numerical core, with the models that the program loaded at its start.
''' </summary>
Public Class CalculationTests

    Public Sub New()
        Gui.Start()
    End Sub

    Private Function ModelId(ByVal Name As String) As String
        Return Models.GetList().Rows.Cast(Of DataRow)().Single(Function(r) r("Name").ToString() = Name)("MethodId").ToString()
    End Function

    <Fact>
    Public Sub Run_FitsAnIsothermOfAKnownDistributionAndRefitsAtAnotherLambda()
        Dim Data As DataTable = Nothing
        Utils.LoadCSVFile(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "iso_slit_20A.txt"), Data, New ImportSettings With {.AutoDetect = True})
        Dim Ana As New Analysis With {.Model = ModelId("N2 at 77 K, slit pores"), .UserData = Data}
        ' As InputDataChange hands the isotherm on and btnCalculate_Click runs it.
        lp_(1) = Data.Rows.Count
        For i As Integer = 1 To lp_(1)
            ep(i) = CDbl(Data.Rows(i - 1)(0))
            ev(i) = CDbl(Data.Rows(i - 1)(1))
        Next
        n_isot = 1
        init_flag = 1
        Assert.True(HidingComputation.Run(Ana))

        ' The isotherm was made from the slit kernel's model with a pore size distribution peaked at 20 A.
        Assert.InRange(Ana.Peak, 18.0, 22.0)
        Assert.InRange(Ana.StDev, 0.000001, 1.0)
        Assert.InRange(pxl0, -3.0, 7.0)
        For Each Result As DataTable In {Ana.Res1, Ana.Res2, Ana.Res3, Ana.Res4, Ana.Res5, Ana.Res6, Ana.Res31, Ana.Res4L, Ana.Res6L}
            Assert.NotEmpty(Result.Rows)
        Next
        Assert.Equal(40, Ana.Res2.Rows.Count)
        ' The fit reproduces the isotherm's plateau.
        Assert.Equal(CDbl(Data.Rows(39)(1)), CDbl(Ana.Res2.Rows(39)(1)), 2.0)
        Assert.False(Ana.ParamsChanged)

        Dim StDev As Double = Ana.StDev
        init_flag = 0
        Ana.Lambda = pxl0 + 2
        Assert.True(HidingComputation.Run(Ana))
        Assert.NotEqual(StDev, Ana.StDev)

        ' A sweep over as many smoothing levels as the arrays hold.
        nns = 50
        init_flag = 1
        saieus(1, Ana.EC1, Ana.EC2, Ana.EC11)
        Assert.InRange(pxl0, -3.0, 7.0)
    End Sub

    <Fact>
    Public Sub Splines_IntegrateTheBasisAndTheSquaredSecondDerivativeOverWholeIntervals()
        ' The sizes that saieus sets: 70 cubic basis functions on 73 intervals of 5 steps each.
        ms = 70 : rsp = 3 : nsp = ms + rsp : msi = 5
        Dim Before As Double = hsp
        hsp = 0.1
        ' A density of 1 at each grid node that interp_kernel writes, 1 to nsp * msi + 1.
        Dim Density(700, 500) As Double
        For m As Integer = 1 To nsp * msi + 1
            Density(1, m) = 1
        Next
        GetType(Mod_Saieus_NLDFT).GetField("dens_int", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Density)
        Dim f(700) As Double
        grad(1, f)
        hsp = Before
        ' Each basis function integrates to one interval's width.
        For iq As Integer = 1 To ms
            Assert.Equal(0.1, f(iq), 12)
        Next

        ' One basis function: its second derivative is 1, -2 and 1 at its inner knots, and 0 at
        ' its ends, so the integral of its square is 8/3.
        Dim Weights(150) As Double, Pieces(100, 4) As Double, Roughness As Double
        Weights(5) = 1
        cev(Weights, Pieces)
        g2sp(Roughness, Pieces)
        Assert.Equal(8 / 3, Roughness, 12)
    End Sub

    <Fact>
    Public Sub Spline3_LeavesPointsOnAStraightLineAsTheyAre()
        Dim x(99), y(99), a(100, 4) As Double, Slope As Double
        For i As Integer = 1 To 5
            x(i) = i
            y(i) = 2 * i
        Next
        Assert.True(Threading.Tasks.Task.Run(Sub() spline3(5, x, y, 0.015, a)).Wait(5000), "spline3 came back")
        fsp3(2.5, 1, 5, x, a, Slope)
        Assert.Equal(2.0, Slope, 10)
    End Sub

    <Fact>
    Public Sub BothShippedModelsLoad()
        For Each Name As String In {"N2 at 77 K, slit pores", "N2 at 77 K, cylindrical pores"}
            Dim Model As Models.Model = Models.GetModel(ModelId(Name))
            Assert.Equal("1.0", Model.Version)
            Dim Kernel As Double(,) = Utils.GetMatrixFromDataTable(Model.GetData())
            Dim Pores As Integer = CInt(Kernel(0, 0)), Pressures As Integer = CInt(Kernel(1, 0))
            Assert.Equal(Pores + 1, Kernel.GetLength(1))
            Assert.Equal(Pressures + 5, Kernel.GetLength(0))
            Assert.True(Kernel(0, 1) <= Analysis.DefEC1 AndAlso Kernel(0, Pores) >= Analysis.DefEC2)
            Assert.Equal(If(Name.Contains("slit"), 1.0, 2.0), Kernel(Pressures + 4, 0))
        Next
    End Sub

    <Fact>
    Public Sub NNLS_KeepsTheSolutionNonNegative()
        ' Unconstrained least squares gives (1, -1); with x >= 0 the answer is (0.5, 0).
        Dim a(3, 2) As Double, b(3) As Double, x(2) As Double, w(2) As Double, zz(3, 2) As Double
        Dim index(2) As Integer, rnorm As Double, mode As Integer
        a(1, 1) = 1 : a(2, 2) = 1 : a(3, 1) = 1 : a(3, 2) = 1
        b(1) = 1 : b(2) = -1
        NNLS(a, 3, 2, b, x, rnorm, w, zz, index, mode)
        Assert.Equal(1, mode)
        Assert.Equal(0.5, x(1), 10)
        Assert.Equal(0.0, x(2))
        Assert.Equal(Math.Sqrt(1.5), rnorm, 10)
        Assert.True(w(2) < 0)

        NNLS(a, 0, 2, b, x, rnorm, w, zz, index, mode)
        Assert.Equal(2, mode)
    End Sub

    <Fact>
    Public Sub Svd_FactorsTheMatrixBack()
        Dim n As Integer = 5
        Dim a(n, n), u(n, n), v(n, n) As Double, w(n), rv1(n) As Double
        Dim Random As New Random(7)
        For i As Integer = 1 To n
            For j As Integer = 1 To n
                a(i, j) = Random.NextDouble() - 0.5
                u(i, j) = a(i, j)
            Next
        Next
        svd(n, n, u, v, w, rv1)
        For i As Integer = 1 To n
            For j As Integer = 1 To n
                Dim Back As Double = 0, VtV As Double = 0
                For k As Integer = 1 To n
                    Back += u(i, k) * w(k) * v(j, k)
                    VtV += v(k, i) * v(k, j)
                Next
                Assert.Equal(a(i, j), Back, 10)
                Assert.Equal(If(i = j, 1.0, 0.0), VtV, 10)
            Next
            Assert.True(w(i) >= 0)
        Next
    End Sub
End Class
