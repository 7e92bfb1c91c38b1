''' <summary>
''' Produces an analysis's result tables by running saieus on kernel arrays held in shared module
''' state. The kernel is loaded from the model's data only while init_flag is set, so later calls
''' reuse the arrays an earlier call loaded. The 1-based arrays saieus fills are then copied into
''' 0-based matrices and stored on the analysis as data tables.
''' </summary>
Module HidingComputation
    Public Function Run(ByRef analysis As Analysis) As Boolean
        Dim k As Integer
        If (init_flag) Then
            nns = 40
            Dim dt As DataTable = Models.GetModel(analysis.Model).GetData
            Dim ker_dat_in As Double(,) = GetMatrixFromDataTable(dt)
            ' Row 0 and row 1 of column 0 hold the pore and pressure counts, and rows 0 to 4 of
            ' columns 1 to n_pore hold the per-pore values.
            n_pore(1) = CInt(ker_dat_in(0, 0))
            n_pres(1) = CInt(ker_dat_in(1, 0))
            For k = 1 To n_pore(1)
                h_pore(k, 1) = ker_dat_in(0, k)
            Next
            For k = 1 To n_pore(1)
                xind(k, 1) = ker_dat_in(1, k)
            Next
            For k = 1 To n_pore(1)
                p_trans(k, 1) = ker_dat_in(2, k)
            Next
            For k = 1 To n_pore(1)
                d1_trans(k, 1) = ker_dat_in(3, k)
            Next
            For k = 1 To n_pore(1)
                d2_trans(k, 1) = ker_dat_in(4, k)
            Next
            ' Pressures fill column 0 from row 2, so with n_pres = 3 they are rows 2 to 4, and cyl
            ' comes from row 7.
            For k = 1 To n_pres(1)
                p_ker(k, 1) = ker_dat_in(k + 1, 0)
            Next
            cyl = ker_dat_in(n_pres(1) + 4, 0)
            For i = 1 To n_pore(1)
                For j = 1 To n_pres(1)
                    ' Density rows start at row 5, below the per-pore rows.
                    dens_ker(j, i, 1) = ker_dat_in(j + 4, i)
                Next
            Next
            n_isot = 1
        End If

        ypx = analysis.Lambda
        Dim iter As Int32 = 1
        ' iter is 1 on a call that loads the kernel and 2 otherwise.
        If init_flag = 0 Then
            iter = 2
        End If

        saieus(iter, analysis.EC1, analysis.EC2, analysis.EC11)
        Dim ansr As Double(,)
        ' Entry k of each 1-based array lands in row k-1.
        ReDim ansr(lp1 - 1, 2)
        For k = 1 To lp1
            ansr(k - 1, 0) = ef(k)
            ansr(k - 1, 1) = hf(k)
            ansr(k - 1, 2) = hfc(k)
        Next
        analysis.Res1 = GetDataTableFromMatrix(ansr)
        ReDim ansr(lp_(1) - 1, 1)
        For k = 1 To lp_(1)
            ansr(k - 1, 0) = ep(k)
            ansr(k - 1, 1) = vf(k)
        Next
        analysis.Res2 = GetDataTableFromMatrix(ansr)
        ReDim ansr(nns - 1, 2)
        For k = 1 To nns
            ansr(k - 1, 0) = pxl(k)
            ansr(k - 1, 1) = dvs(k)
            ansr(k - 1, 2) = curv(k)
        Next
        analysis.Res3 = GetDataTableFromMatrix(ansr)
        Dim rp As Double(,)
        ' Res5 repeats the point (ypx, dvs_1) on three rows.
        ReDim rp(2, 1)
        rp(0, 0) = ypx
        rp(0, 1) = dvs_1
        rp(1, 0) = ypx
        rp(1, 1) = dvs_1
        rp(2, 0) = ypx
        rp(2, 1) = dvs_1
        analysis.Res5 = GetDataTableFromMatrix(rp)


        ReDim ansr(nns - 1, 1)
        For k = 1 To nns
            ansr(k - 1, 0) = dvs(k)
            ansr(k - 1, 1) = g2(k)
        Next
        analysis.Res4 = GetDataTableFromMatrix(ansr)
        ReDim rp(0, 1)
        rp(0, 0) = dvs_1
        rp(0, 1) = g2_1
        analysis.Res6 = GetDataTableFromMatrix(rp)

        ReDim ansr(nns - 1, 1)
        For k = 1 To nns
            ' Math.Log gives a finite value only for positive dvs and g2 entries.
            ansr(k - 1, 0) = Math.Log(dvs(k))
            ansr(k - 1, 1) = Math.Log(g2(k))
        Next
        analysis.Res4L = GetDataTableFromMatrix(ansr)
        ReDim rp(0, 1)
        rp(0, 0) = Math.Log(dvs_1)
        rp(0, 1) = Math.Log(g2_1)
        analysis.Res6L = GetDataTableFromMatrix(rp)

        ReDim ansr(lp1 - 1, 2)
        For k = 1 To lp1
            ansr(k - 1, 0) = ef(k)
            ansr(k - 1, 1) = hfs(k)
            ansr(k - 1, 2) = hsc(k)
        Next
        analysis.Res31 = GetDataTableFromMatrix(ansr)
        analysis.Peak = peak_1
        analysis.StDev = dvs_1
        analysis.ParamsChanged = False
        Return True
    End Function
End Module
