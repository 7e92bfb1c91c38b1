Imports SAIEUS

Public Class CalculationTests

    <Fact>
    Public Sub Run_FitsIsothermOfKnownDistribution()
        Dim Sw = Stopwatch.StartNew()
        Settings.MainPath = AppDomain.CurrentDomain.BaseDirectory
        Dim h As EventHandler = Sub(s, e) Return
        Models.Init(h)
        Dim ana As New Analysis
        For Each r As DataRow In Models.GetList().Rows
            If r("Name").ToString().Contains("slit") Then ana.Model = r("MethodId").ToString()
        Next
        Dim dt As DataTable = Nothing
        Dim opts As New ImportSettings With {.AutoDetect = True}
        Utils.LoadCSVFile(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "iso_slit_20A.txt"), dt, opts)
        ana.UserData = dt
        lp_(1) = dt.Rows.Count
        For i = 1 To lp_(1)
            ep(i) = CDbl(dt.Rows(i - 1)(0))
            ev(i) = CDbl(dt.Rows(i - 1)(1))
        Next
        n_isot = 1
        init_flag = 1
        Assert.True(HidingComputation.Run(ana))
        Console.WriteLine("Peak {0} StDev {1} pxl0 {2} time {3}", ana.Peak, ana.StDev, pxl0, Sw.Elapsed)
        For k = 1 To nns
            Console.WriteLine("{0} {1} {2}", pxl(k), dvs(k), g2(k))
        Next
        Assert.InRange(ana.Peak, 18.0, 22.0)
    End Sub
End Class
