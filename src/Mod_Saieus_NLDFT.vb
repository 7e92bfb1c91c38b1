'@------------------------------------------------------------------------------
'@  This Module Uses: Mod_spline
'@                    Module to calculate spline interpolation
'@                    Initialization
'@
'@                   Mod_math
'@                   Mathematical algoritms (inverse, svd, LU-decomposition,
'@                   Gaussian elimination (Linear system solution))
'@
'@------------------------------------------------------------------------------

Module Mod_Saieus_NLDFT

#Region "Public Variables"

    ''' <summary>
    ''' ms, rsp and msi are set in saieus, and nsp = ms + rsp is derived from them; Integ and grad
    ''' read all four, so saieus must run its setup before either is called.
    ''' </summary>
    Public nsp, rsp, ms, ms1, msi, nwf, nns As Integer
    Public hsp, ec1, ec11, ec2, ypx, dvs_1, g2_1, peak_1, ep_max As Double
    Public pxl0, dvs_max, dvs_min As Double
    Public lp, lp1, init_flag, CountError, n_isot As Integer
    ''' <summary>
    ''' ep and ev hold the pressure and the measured value of each of the lp fitted points, with the
    ''' points of each isotherm stored one after another; vf receives the fitted values that diffe
    ''' compares with ev.
    ''' </summary>
    Public ep(700), ev(700), wg(700), hf(500), ef(500) As Double
    Public vf(700), hfc(200), hsc(200), hfs(200), hf1(500) As Double
    Public lp_(10), n_pore(2), n_pres(2) As Integer
    ''' <summary>
    ''' Filled from the strength scan in saieus only while init_flag = 1, at indices 1 to nn, with
    ''' index 1 belonging to the lowest ypx tried.
    ''' </summary>
    Public pxl(50), g2(50), dvs(50), pxl1(50), curv(50) As Double

    Private ec, xi, xlg, rr As Double
    ''' <summary>
    ''' grid holds m0 = nsp*msi+1 increasing values spaced evenly in log; ro_interp overwrites its
    ''' first three entries.
    ''' </summary>
    Private grid(500) As Double
    ''' <summary>
    ''' dens_int(point, grid node) holds the kernel value of each fitted point at each grid node,
    ''' already multiplied by unitf; the rows of isotherm ic start after the rows of all earlier
    ''' isotherms.
    ''' </summary>
    Private dens_int(700, 500) As Double
    ''' <summary>
    ''' gin(segment, power) holds moments written by Integ; grad reads segments up to ms+3, which
    ''' equals nsp.
    ''' </summary>
    Private gin(100, 3) As Double

    ''' <summary>
    ''' In every array with a last index, that index im picks the isotherm (1 or 2); xind(ip, im) is
    ''' nonzero when pore ip has a transition at pressure p_trans, with densities d1_trans below it
    ''' and d2_trans above it.
    ''' </summary>
    Public h_pore(300, 2) As Double
    Public dens_ker(300, 300, 2) As Double
    Public p_ker(300, 2) As Double
    Public xind(300, 2) As Double
    Public p_trans(700, 2) As Double
    Public d1_trans(700, 2) As Double
    Public d2_trans(700, 2) As Double

#End Region

    Dim last_call, model As Integer
    Dim nn, nn0 As Integer
    Dim unitf As Double
    ''' <summary>
    ''' A value above 1.5 doubles dcyl (or dcyl1) in saieus, which scales hfs and the running total
    ''' hsc.
    ''' </summary>
    Public cyl, cyl1 As Double
    Private Property dd As Double
    Private Property h1 As Double
    Private Property ro1 As Double
    Private Property ro2 As Double
    Private Property t1 As Double
    Private Property t2 As Double


    ''' <summary>
    ''' idata = 1 builds the fit matrices and then scans nns regularisation strengths; idata = 2
    ''' jumps straight to label11 and solves once at the current ypx. The jump relies on the Static
    ''' cfsp, dum and ms1 kept from an earlier idata = 1 call.
    ''' </summary>
    Public Sub saieus(ByRef idata As Integer, ByRef iec1 As Double, ByRef iec2 As Double, ByRef iec11 As Double)

        '------------------------------------------------
        'NLDFT_initialization
        '------------------------------------------------


        If idata = 1 Then
            nn = nns
        ElseIf idata = 2 Then
            nn = 1
            GoTo label11
        End If

        Dim nk As Integer
        Static i, j, k As Integer
        Static ic, lp_tot, m0, mode As Integer
        Static gsad, gsad0, gint, w, ss, smtg, hfmax, ch, hsh, xx, xl, yp As Double
        Static ec11_t, ypx_min, ypx_max, dcyl, dcyl1 As Double
        Static dfd1, dfd2, v_min1, v_max1, peak_2, peak_3 As Double
        Static px, xy, yy, xy2, det, fit_a, fit_b As Double

        Static a(150, 150) As Double
        Static e2(150) As Double
        Static a1(150, 150) As Double
        Static csph(100, 4) As Double
        Static yn(100, 4) As Double
        Static bg(20), yn3(20) As Double
        Static ett(700) As Double
        Static zz(775, 2) As Double
        Static b(775), js(775) As Double
        Static f(700) As Double
        Static wf(150), yd(150), d2(150) As Double
        Static dum3(150, 150), dum1(150, 150) As Double
        Static sk(700, 150) As Double
        Static al1(4, 4) As Double
        Static indx(150) As Integer
        Static cfsp(700, 150), dum(150, 150) As Double
        Static pxl_loc(50), g2_loc(50), dvs_loc(50) As Double
        Static csp3(100, 4) As Double
        Static dfdz1(50), dfdz2(50), gsad0z1(50) As Double
        Static x1(50), x2(50), p_kT(50), x1d(50), x1d2(50) As Double
        Static dfdz(500), h1kT(500) As Double

        Call constinit()

        ' Every entry of dens_int is multiplied by unitf in interp_kernel.
        unitf = 22.414

        dcyl = 1.0
        dcyl1 = 1.0

        If cyl > 1.5 Then dcyl = 2.0
        If cyl1 > 1.5 Then dcyl1 = 2.0

        ms = 70
        msi = 5
        rsp = 3
        lp1 = 200

        ' With ms = 70 and rsp = 3, nsp = 73 segments and m0 = 73*5+1 = 366 grid nodes, which fits
        ' grid(500) and the 500 columns of dens_int.
        nsp = ms + rsp
        model = 1
        ypx_min = -3
        ypx_max = 7

        ' Example: iec1 = 0.5 and iec2 = 50 span ln 100 = 4.605, so hsp = 0.0631 per segment and
        ' hsh = 0.0126 per grid step, with grid(1) = 0.5 and grid(366) = 50.
        ec1 = Math.Log(iec1)
        ec2 = Math.Log(iec2)

        hsp = (ec2 - ec1) / (nsp)

        m0 = nsp * msi + 1
        'CALCULATION THE ENERGY CONSTANTS
        hsh = (ec2 - ec1) / nsp / msi

        For i = 1 To m0
            grid(i) = Math.Exp(ec1 + hsh * (i - 1))
        Next

        'CSPLIN INITIALISATION

        ReDim dens_int(700, 500)

        ' After dens_int is cleared, grid nodes that interp_kernel leaves untouched stay zero;
        ' lp_tot is the row offset where the next isotherm's points begin.
        lp_tot = 0

        ' Only the first isotherm uses iec11 as the lower size cut-off; the others pass 0, which
        ' removes no nodes because every grid value is positive.
        For ic = 1 To n_isot
            If ic = 1 Then
                ec11_t = iec11
            Else
                ec11_t = 0.0
            End If
            Call interp_kernel(lp_tot, lp_(ic), ep, 1, m0, ic, ec11_t)
            lp_tot = lp_tot + lp_(ic)
        Next


        lp = lp_tot

        ' Row i of cfsp holds the lp-th point's kernel row projected onto each of the ms basis
        ' functions by grad.
        For i = 1 To lp
            Call grad(i, b)
            For j = 1 To ms
                cfsp(i, j) = b(j)
            Next
        Next

        Call smoog(a, al1)

        For j = 1 To ms
            For k = 1 To ms
                sk(j, k) = a(j, k)
            Next
        Next


        ' sk is a copy of a, so svd works on sk and a itself is left unchanged.
        Call svd(ms, ms, sk, dum3, b, js)


        ' dum = sk · diag(√b) · dum3ᵀ, built from the svd outputs; every b(k) must be
        ' non-negative, or Sqrt returns NaN.
        For i = 1 To ms
            For j = 1 To ms
                ss = 0.0
                For k = 1 To ms
                    ss = ss + sk(i, k) * dum3(j, k) * Math.Sqrt(b(k))
                Next k
                dum(i, j) = ss
            Next
        Next


        ms1 = ms

' Entered from idata = 2 and once more after the strength scan, with nn = 1, so that the final
' results use the chosen ypx.
label11:
        g2_1 = 0.0

        'OUTER LOOP FOR  pxl
        For nk = nn To 1 Step -1

            ' Example: nns = 10 gives ypx = -3 + nk for nk = 10 down to 1, that is 7 down to -2,
            ' so ypx_min itself is never tried; with nn = 1, ypx keeps its value from outside or
            ' pxl0.
            If nn <> 1 Then
                ypx = ypx_min + (ypx_max - ypx_min) / nn * (nk)
            End If

            ' gsad = 10^ypx; its square root weights the penalty rows below, so raising ypx by 1
            ' makes the penalty ten times stronger relative to the data rows.
            gsad = 10 ^ (ypx)

            ' Top block of the stacked system: lp data rows cfsp with right-hand side ev.
            For i = 1 To lp

                For j = 1 To ms1
                    sk(i, j) = cfsp(i, j)
                Next

                b(i) = ev(i)
            Next

            ' Bottom block: ms1 penalty rows built from dum with a zero right-hand side; NNLS then
            ' solves all lp+ms1 rows, which must fit the 775 rows of sk, zz and b.
            For i = 1 To ms1
                For j = 1 To ms1
                    sk(lp + i, j) = dum(i, j) * Math.Sqrt(gsad)
                Next
                b(lp + i) = 0.0
            Next


            'smoothing

            Call NNLS(sk, lp + ms1, ms1, b, wf, w, f, zz, indx, mode)

            Call axb1(cfsp, wf, vf, lp, ms1)
            Call diffe(ev, vf, ett, lp, dvs_1)

            For j = 1 To ms
                yd(j) = wf(j)
                d2(j) = wf(ms + j)
            Next

            Call cev(yd, csph)

            Call g2sp(g2_1, csph)


            'Distribution function

            ss = 0.0
            ' The distribution is sampled at lp1 = 200 points spaced evenly in log from ec1 up to
            ' but not including ec2.
            smtg = 0.0
            ch = (ec2 - ec1) / lp1

            For i = 1 To lp1
                xx = ec1 + ch * (i - 1)
                Call fsp(xx, yp, csph)

                Call fspint(ec1, xx, ss, gsad0, csph)

                hfc(i) = ss

                xl = Math.Exp(xx)

                ef(i) = xl
                hf(i) = yp / xl

                ' Negative values are set to zero before scaling and before the peak search below.
                If hf(i) < 0.0 Then hf(i) = 0.0

                ' hfs = dcyl·20000·yp/xl², the same scaling fcal applies.
                hfs(i) = dcyl * 20000.0 * hf(i) / xl
                Call gauss(ef(i - 1), ef(i), gint, 2, 3, csph)
                smtg = smtg + gint * dcyl
                hsc(i) = smtg

            Next

            'end of the distribution function

            'Linear DFT calculation of the densisity variation function

            smtg = 0.0
            ' A coarse peak taken from the 200-point table, refined next on a finer log grid
            ' spanning peak_1 ± 2.
            hfmax = 0.0

            For i = 1 To lp1
                If hf(i) > hfmax Then
                    hfmax = hf(i)
                    peak_1 = ef(i)
                End If
            Next

            dfd1 = 0.0
            v_min1 = peak_1 - 2.0
            v_max1 = peak_1 + 2.0
            ' Log(v_min1) is finite only when peak_1 > 2.
            ch = (Math.Log(v_max1) - Math.Log(v_min1)) / lp1
            For i = 1 To lp1

                xx = Math.Log(v_min1) + ch * (i - 1)

                Call fsp(xx, yp, csph)
                xl = Math.Exp(xx)

                dfdz(i) = yp / xl         'dfdz square brackets in the Eq. 
                h1kT(i) = xl

                If dfdz(i) > dfd1 Then
                    dfd1 = dfdz(i)
                    peak_1 = h1kT(i)
                End If

            Next


            If init_flag = 1 Then
                dvs_loc(nk) = dvs_1
                g2_loc(nk) = g2_1
                pxl_loc(nk) = ypx
            End If

        Next                                                   'Pxl loop

        ' After the scan, the chosen strength pxl0 is the mean of two ypx values where the g2
        ' versus dvs curve bends most, each found by a separate method.
        If init_flag = 1 Then

            dvs_min = dvs_loc(1)
            dvs_max = dvs_loc(nn)

            nn0 = 1
            ' 1071 find the dimension of the array to find the second derivative
            For i = 1 To nn
                pxl(i) = pxl_loc(i)
                g2(i) = g2_loc(i)
                dvs(i) = dvs_loc(i)
                ' nn0 becomes 0 if any two neighbouring dvs values are equal, and both curvature
                ' searches are skipped, because they use dvs as the x variable.
                If i < nn AndAlso dvs_loc(i) = dvs_loc(i + 1) Then nn0 = 0
            Next


            If nn0 = 1 Then


                dfd2 = -1000.0
                px = 0.0
                xy = 0.0
                yy = 0.0
                xy2 = 0.0


                ' Least-squares line of dvs·g2 against g2, giving dvs·g2 = fit_a + fit_b·g2, i.e.
                ' g2 = fit_a/(dvs − fit_b); det is zero when all g2 are equal.
                For i = 1 To nn
                    px = px + g2(i)
                    xy = xy + dvs(i) * g2(i)
                    yy = yy + g2(i) ^ 2.0
                    xy2 = xy2 + dvs(i) * g2(i) ^ 2.0
                Next

                det = nn * yy - px ^ 2.0
                fit_a = (yy * xy - px * xy2) / det
                fit_b = (nn * xy2 - px * xy) / det

                For i = 1 To nn
                    ' Curvature g''/(1+g'²)^1.5 of g2 = fit_a/(dvs − fit_b), using g' =
                    ' −fit_a/(dvs−fit_b)² and g'' = 2·fit_a/(dvs−fit_b)³.
                    p_kT(i) = 2.0 * fit_a / (dvs(i) - fit_b) ^ 3.0 / (1.0 + fit_a ^ 2.0 / (dvs(i) - fit_b) ^ 4.0) ^ 1.5
                    If p_kT(i) > dfd2 Then
                        dfd2 = p_kT(i)
                        peak_2 = pxl_loc(i)
                    End If
                Next

                ' A shift of 1.5 in ypx is a factor of 10^1.5 ≈ 31.6 in gsad.
                peak_2 = peak_2 + 1.5

            Else

                ' On this branch peak_2 keeps its Static value from an earlier call, or 0 on the
                ' first call.
                ReDim p_kT(50)
            End If


            If nn0 = 1 Then

                'Recalculating the distribution function

                dfd2 = -1000.0

                ' Both logs need g2 and dvs to be positive.
                For i = 1 To nn
                    x1(i) = Math.Log(g2_loc(i))
                    x2(i) = Math.Log(dvs(i))
                Next

                xy = 0.015
                Call spline3(nn, x2, x1, xy, csp3)
                For i = 1 To nn
                    Call fsp3(x2(i), 1, nn, x2, csp3, x1d(i))
                    Call fsp3(x2(i), 2, nn, x2, csp3, x1d2(i))
                    ' Curvature of ln g2 as a function of ln dvs at each scan point, using the
                    ' spline's first and second derivatives.
                    p_kT(i) = x1d2(i) / (1.0 + x1d(i) ^ 2.0) ^ 1.5   ' Note: This calc is with pressure atm
                Next

                For i = 1 To nn
                    If p_kT(i) > dfd2 Then
                        dfd2 = p_kT(i)
                        peak_3 = pxl_loc(i)
                    End If
                Next

            Else
                ReDim p_kT(50)
            End If


            ' Example: peak_2 = 2.5 (already shifted) and peak_3 = 1.5 give pxl0 = 2.0, i.e. gsad
            ' = 100.
            pxl0 = (peak_2 + peak_3) / 2.0

            nn = 1
            ypx = pxl0
            init_flag = 0

            ' init_flag = 0 makes the second pass skip this block, so the jump runs the strength
            ' loop only once more.
            GoTo label11

        End If


    End Sub

    '@------------------------------------------------------------------------------
    '@    Name:
    '@           Grad
    '@
    '@    Parameters:
    '@           i     in    -  .
    '@           f     in    -  .
    '@
    '@    Description:
    '@           Calculates Gradiet
    '@
    '@------------------------------------------------------------------------------
    Public Sub grad(ByRef i As Integer, ByRef f() As Double)
        'calculates derivatives of the density functions
        Dim sh As Double
        ' Uses the uniform cubic B-spline pieces x³, 1+3x+3x²−3x³, 4−6x²+3x³ and (1−x)³, each over
        ' 6, so f(iq) is the integral of row i's density against basis function iq over segments
        ' iq to iq+3.
        Dim iq As Integer
        ' Integ must refill gin for row i first, because gin is shared and holds only one row at a
        ' time.
        Call Integ(i)
        For iq = 1 To ms
            sh = 0.0
            sh = sh + gin(iq, 3)
            sh = sh + (gin(iq + 1, 0) + 3.0 * gin(iq + 1, 1) + 3.0 * gin(iq + 1, 2) - 3.0 * gin(iq + 1, 3))
            sh = sh + (4.0 * gin(iq + 2, 0) - 6.0 * gin(iq + 2, 2) + 3.0 * gin(iq + 2, 3))
            sh = sh + (gin(iq + 3, 0) - 3.0 * gin(iq + 3, 1) + 3.0 * gin(iq + 3, 2) - gin(iq + 3, 3))
            f(iq) = sh / 6.0
        Next
    End Sub


    '@------------------------------------------------------------------------------
    '@    Name:
    '@           Integ
    '@
    '@    Parameters:
    '@           i     in    -  .
    '@
    '@------------------------------------------------------------------------------
    Public Sub Integ(ByRef i As Integer)
        Dim hd, h1, dens0, dens1, xc1, xc2 As Double
        Dim iq, j, m1 As Integer
        For iq = 1 To nsp
            For j = 0 To rsp
                gin(iq, j) = 0.0
            Next
        Next

        ' Each segment is split into msi trapezoid steps; hd is the step in the segment's local
        ' 0..1 coordinate and h1 is the same step on the log axis.
        hd = 1.0 / msi
        h1 = hd * hsp
        For iq = 1 To nsp
            ' Example with msi = 5: segment 2 uses nodes 6 to 11 with local positions 0, 0.2, ...,
            ' 1; the last segment reads node nsp*msi+1 = m0.
            For m1 = (iq - 1) * msi + 1 To iq * msi
                dens0 = dens_int(i, m1)
                dens1 = dens_int(i, m1 + 1)
                xc1 = (m1 - (iq - 1) * msi - 1) * hd
                xc2 = xc1 + hd
                gin(iq, 0) = gin(iq, 0) + (dens0 + dens1) / 2.0 * h1
                For j = 1 To rsp
                    ' gin(iq, j) ≈ ∫ density·x^j over the segment, with x local in [0, 1] and the
                    ' width scaled by hsp.
                    gin(iq, j) = gin(iq, j) + (dens0 * xc1 ^ j + dens1 * xc2 ^ j) / 2.0 * h1
                Next
            Next
        Next
    End Sub

    '@------------------------------------------------------------------------------
    '@    Name:
    '@           Fcal
    '@
    '@    Parameters:
    '@           t     in    -  .
    '@           y     in    -  .
    '@           csp   in    -  .
    '@
    '@------------------------------------------------------------------------------
    Public Sub fcal(ByRef t As Double, ByRef y As Double, ByRef csp(,) As Double)
        Dim f As Double
        Dim c As Double
        Dim yv As Double
        ' Since c = t, y = 20000·yv/t².
        c = t

        f = Math.Log(c)
        Call fsp(f, yv, csp)
        y = 20000.0 * yv / c / t
    End Sub


    '@------------------------------------------------------------------------------
    '@    Name:
    '@           Interp_kernel
    '@
    '@    Parameters:
    '@           i0        in    -  .
    '@           lp        in    -  .
    '@           pres      in    -  .
    '@           nw1       in    -  .
    '@           nw2       in    -  .
    '@           im        in    -  .
    '@           h1_min    in    -  .
    '@
    '@------------------------------------------------------------------------------
    Public Sub interp_kernel(ByRef i0 As Integer, ByRef lp As Integer, ByRef pres() As Double,
                             ByRef nw1 As Integer, ByRef nw2 As Integer, ByRef im As Integer, ByRef h1_min As Double)
        Dim d_int(700), d_int1(700) As Double
        Dim dd_loc As Double
        Dim mp(700), ks As Integer
        Dim h1, h1_0, p_kp, p_kp1, p_kl, p_knt As Double
        Dim p_kr(700) As Double
        Dim dens_new As Double
        Dim h_1 As Double
        Dim dd_loc1, h1_pext As Double
        Dim p_ext, ro1_d, ro2_d, ro1_u, ro2_u As Double
        Dim ip, ip1, ip2, ie, [is] As Integer

        ' Each pore interval [h_pore(ip−1), h_pore(ip)) gets the densities of both end pores at
        ' every fitted pressure, and the grid nodes inside it are filled by interpolating in size
        ' between them.
        For ks = 1 To lp
            p_kr(ks) = pres(i0 + ks)
        Next

        ' Extra pressure slot: p_kl becomes pore 1's density at p_trans(2), i.e. the lower pore's
        ' density at the upper pore's transition.
        p_kr(lp + 1) = p_trans(2, im)

        Call interp_p(p_kr, lp + 1, 1, d_int, im)

        p_kl = d_int(lp + 1)

        For ip = 2 To n_pore(im)

            ip1 = ip - 1

            h1 = h_pore(ip, im)
            h1_0 = h_pore(ip1, im)
            dd_loc = h1 - h1_0

            ' Two extra slots: p_kp is pore ip's density at p_trans(ip−1), and p_kp1 is its
            ' density at p_trans(ip+1), which becomes the next interval's p_kl; p_kr needs room
            ' for lp+2 entries.
            p_kr(lp + 1) = p_trans(ip1, im)
            p_kr(lp + 2) = p_trans(ip + 1, im)


            Call interp_p(p_kr, lp + 2, ip, d_int1, im)


            p_kp = d_int1(lp + 1)
            p_kp1 = d_int1(lp + 2)

            dd_loc1 = 0.0

            ' Only when both end pores have transitions is dd_loc1 nonzero; otherwise the mixed
            ' branch below cannot be taken.
            If Not (xind(ip1, im) = 0.0) And Not (xind(ip, im) = 0.0) Then
                p_ext = p_trans(ip1, im)                    ' here we connect the main interpolation with two areas where we dont use a kernel
                dd_loc1 = p_trans(ip, im) - p_ext
                ro1_d = d1_trans(ip, im)
                ro2_d = d2_trans(ip1, im)
                ro1_u = d1_trans(ip1, im)
                ro2_u = d2_trans(ip, im)
            End If

            ks = 0

            ' Collects the nodes with h1_0 ≤ h < h1; the early exit relies on grid increasing, and
            ' nodes below h_pore(1) are never written.
            For ip2 = nw1 To nw2
                h_1 = grid(ip2)
                If (h_1 >= h1_0) And (h_1 < h1) Then
                    ks = ks + 1
                    mp(ks) = ip2
                End If
                If (h_1 > h1) Then
                    Exit For
                End If
            Next

            For ie = 1 To lp
                p_knt = p_kr(ie)

                For [is] = 1 To ks

                    h_1 = grid(mp([is]))

                    ' Nodes below h1_min stay zero, which applies only to the first isotherm's
                    ' cut-off.
                    If h_1 < h1_min Then
                        dens_new = 0.0

                    ElseIf ((dd_loc1 <> 0.0) And ((p_knt >= p_ext) And (p_knt < p_ext + dd_loc1))) Then

                        ' Between the two transition pressures, density is linear in both pressure
                        ' and size on one branch; if that exceeds the line h1_pext drawn between
                        ' the d1 densities, the other branch through p_kl and the d2 densities is
                        ' used instead.
                        dens_new = ro1_u + (ro1_d - p_kp) * (p_knt - p_ext) / dd_loc1 + (p_kp - ro1_u) * (h_1 - h1_0) / dd_loc
                        h1_pext = ro1_u + (ro1_d - ro1_u) * (p_knt - p_ext) / dd_loc1

                        If dens_new > h1_pext Then
                            dens_new = ro2_d + (p_kl - ro2_d) * (p_knt - p_ext) / dd_loc1 + (ro2_u - p_kl) * (h_1 - h1_0) / dd_loc
                        End If

                    Else

                        ' Linear in size: with h1_0 = 2, h1 = 3 and a node at 2.5, the value is
                        ' halfway between d_int and d_int1.
                        dens_new = d_int(ie) + (d_int1(ie) - d_int(ie)) / dd_loc * (h_1 - h1_0)

                    End If

                    dens_int(i0 + ie, mp([is])) = dens_new * unitf

                Next [is]

            Next ie

            ' The upper pore of this interval is the lower pore of the next, so its densities are
            ' carried over instead of being recomputed.
            p_kl = p_kp1

            For ie = 1 To lp
                d_int(ie) = d_int1(ie)
            Next

        Next


        ' After the loop, h1 is the largest pore size h_pore(n_pore); nodes at or above it get
        ' that pore's densities scaled by h1/h, with no h1_min cut-off.
        For ip = nw1 To nw2


            h_1 = grid(ip)

            If h_1 >= h1 Then

                For ip1 = 1 To lp
                    dens_new = d_int1(ip1) * h1 / h_1

                    dens_int(i0 + ip1, ip) = dens_new * unitf

                Next

            End If

        Next

    End Sub

    '@------------------------------------------------------------------------------
    '@    Name:
    '@           Interp_p
    '@
    '@    Parameters:
    '@           p_exp      in    -  .
    '@           lp         in    -  .
    '@           ip         in    -  .
    '@           d_int      in    -  .
    '@           im         in    -  .
    '@
    '@------------------------------------------------------------------------------
    Public Sub interp_p(ByRef p_exp() As Double, ByRef lp As Integer, ByRef ip As Integer,
                        ByRef d_int() As Double, ByRef im As Integer)
        ' spline1 and fsp1 form a piecewise-linear interpolant that holds the end values constant
        ' outside the kernel pressure range.
        Dim p_k(300), dens_k(300), a(300, 4) As Double
        Dim i, kup, ke, kf As Integer

        ' A pore without a transition is interpolated through all its kernel points at once.
        If (xind(ip, im) = 0.0) Then

            For i = 1 To n_pres(im)
                p_k(i) = p_ker(i, im)
                dens_k(i) = dens_ker(i, ip, im)
            Next

            ke = n_pres(im)
            Call spline1(ke, p_k, dens_k, a)

            For i = 1 To lp
                Call fsp1(p_exp(i), ke, p_k, a, d_int(i))
            Next

        Else

            ' A pore with a transition is split into a lower branch ending at (p_trans, d1_trans)
            ' and an upper branch starting at (p_trans, d2_trans).
            For i = 1 To n_pres(im)
                If p_ker(i, im) > p_trans(ip, im) Then GoTo label14
                p_k(i) = p_ker(i, im)
                dens_k(i) = dens_ker(i, ip, im)

            Next

label14:

            ' kup counts the kernel pressures at or below p_trans; if the loop finishes without
            ' jumping, i = n_pres+1 and kup = n_pres.
            kup = i - 1

            ' The endpoint is added only when the last kernel pressure differs from p_trans, so no
            ' two x values are equal.
            If (p_ker(kup, im) = p_trans(ip, im)) Then
                ke = kup
            Else
                ke = kup + 1
                p_k(ke) = p_trans(ip, im)
                dens_k(ke) = d1_trans(ip, im)
            End If

            Call spline1(ke, p_k, dens_k, a)

            For i = 1 To lp
                ' A pressure exactly at p_trans takes the upper branch value d2_trans.
                If p_exp(i) < p_trans(ip, im) Then
                    Call fsp1(p_exp(i), ke, p_k, a, d_int(i))
                End If
            Next

            p_k(1) = p_trans(ip, im)
            dens_k(1) = d2_trans(ip, im)
            ' kf counts the kernel points above p_trans; together with the leading transition
            ' point, the upper branch has kf+1 points.
            kf = n_pres(im) - kup
            ke = kf + 1

            For i = 1 To kf
                p_k(1 + i) = p_ker(kup + i, im)
                dens_k(1 + i) = dens_ker(kup + i, ip, im)

            Next

            Call spline1(ke, p_k, dens_k, a)

            For i = 1 To lp
                If p_exp(i) >= p_trans(ip, im) Then
                    Call fsp1(p_exp(i), ke, p_k, a, d_int(i))
                End If
            Next

        End If

    End Sub

    '@------------------------------------------------------------------------------
    '@    Name:
    '@           Ro_interp
    '@
    '@    Parameters:
    '@           ip1        in    -  .
    '@           ip2        in    -  .
    '@           lp         in    -  .
    '@           p_exp      in    -  .
    '@           d_int1     in    -  .
    '@           d_int2     in    -  .
    '@           ya         in    -  .
    '@           ya1        in    -  .
    '@           im         in    -  .
    '@
    '@------------------------------------------------------------------------------
    Public Sub ro_interp(ByRef ip1 As Integer, ByRef ip2 As Integer, ByRef lp As Integer,
                         ByRef p_exp() As Double, ByRef d_int1() As Double, ByRef d_int2() As Double,
                         ByRef ya As Double, ByRef ya1 As Double, ByRef im As Integer)
        Dim ke As Integer
        Dim ta, dd_loc, db_loc As Double
        Dim h_1 As Double
        Dim h1, dd_loc1, p_ext, ro1_u, ro2_u, ro1_d, ro2_d, pr, h1_pext As Double
        Dim ir, ip As Integer


        ' Slot lp+1 of the caller's p_exp is overwritten: ya1 is pore ip1's density at
        ' p_trans(ip2), and ya is pore ip2's at p_trans(ip1).
        p_exp(lp + 1) = p_trans(ip2, im)
        Call interp_p(p_exp, lp + 1, ip1, d_int1, im)
        ya1 = d_int1(lp + 1)
        p_exp(lp + 1) = p_trans(ip1, im)
        Call interp_p(p_exp, lp + 1, ip2, d_int2, im)
        ya = d_int2(lp + 1)

        ke = 3

        dd_loc = h_pore(ip2, im) - h_pore(ip1, im)
        grid(1) = h_pore(ip1, im) + 0.1 * dd_loc
        grid(2) = h_pore(ip1, im) + 0.5 * dd_loc
        grid(3) = h_pore(ip1, im) + 0.9 * dd_loc

        db_loc = h_pore(ip2, im) - h_pore(ip1, im)

        ' Writes grid(1..3) and dens_int(1..lp, 1..3), both shared with saieus, placing nodes at
        ' 0.1 %, 99.9 % and 50 % of the pore interval.
        grid(1) = h_pore(ip1, im) + 0.001 * db_loc
        grid(2) = h_pore(ip1, im) + 0.999 * db_loc
        grid(3) = h_pore(ip1, im) + 0.5 * db_loc

        h1 = h_pore(ip1, im)
        dd_loc = h_pore(ip2, im) - h1
        dd_loc1 = 0.0

        If Not (xind(ip1, im) = 0.0) And Not (xind(ip2, im) = 0.0) Then
            p_ext = p_trans(ip1, im)              ' here we connect the main interpolation with two areas where we dont use a kernel
            dd_loc1 = p_trans(ip2, im) - p_ext
            ro1_u = d1_trans(ip2, im)
            ro2_u = d2_trans(ip1, im)
            ro1_d = d1_trans(ip1, im)
            ro2_d = d2_trans(ip2, im)
        End If

        For ir = 1 To lp
            pr = p_exp(ir)
            For ip = 1 To ke

                h_1 = grid(ip)


                ' Without transitions on both pores, p_ext and dd_loc1 stay 0, so the test becomes
                ' pr ≥ 0 and pr < 0, which is false, and the linear size interpolation is used.
                If ((pr >= p_ext) And (pr < p_ext + dd_loc1)) Then
                    ta = ro1_d + (ro1_u - ya) * (pr - p_ext) / dd_loc1 + (ya - ro1_d) * (h_1 - h1) / dd_loc
                    h1_pext = ro1_d + (ro1_u - ro1_d) * (pr - p_ext) / dd_loc1

                    If ta > h1_pext Then
                        ta = ro2_u + (ya1 - ro2_u) * (pr - p_ext) / dd_loc1 + (ro2_d - ya1) * (h_1 - h1) / dd_loc

                    End If

                Else
                    ta = d_int1(ir) + (d_int2(ir) - d_int1(ir)) / dd_loc * (h_1 - h1)

                End If

                ' Unlike in interp_kernel, the values are not multiplied by unitf.
                dens_int(ir, ip) = ta

            Next ip
        Next ir

    End Sub

    '@------------------------------------------------------------------------------
    '@    Name:
    '@           spline1
    '@
    '@    Parameters:
    '@           n      in    -  .
    '@           x      in    -  .
    '@           y      in    -  .
    '@           a      in    -  .
    '@
    '@------------------------------------------------------------------------------
    Public Sub spline1(ByRef n As Integer, ByRef x() As Double, ByRef y() As Double, ByRef a(,) As Double)
        Dim i As Integer
        ' Despite the name, this stores a linear piece per interval: the value and slope. Example:
        ' x = (1, 2), y = (10, 14) gives a(1,1) = 10 and a(1,2) = 4; equal neighbouring x values
        ' would divide by zero.
        For i = 1 To n - 1
            a(i, 1) = y(i)
            a(i, 2) = (y(i + 1) - y(i)) / (x(i + 1) - x(i))
        Next i
        a(n, 1) = y(n)
    End Sub

    '@------------------------------------------------------------------------------
    '@    Name:
    '@           fsp1
    '@
    '@    Parameters:
    '@           t        in    -  .
    '@           n        in    -  .
    '@           x        in    -  .
    '@           a        in    -  .
    '@           y        in    -  .
    '@
    '@------------------------------------------------------------------------------
    Public Sub fsp1(ByRef t As Double, ByRef n As Integer, ByRef x() As Double, ByRef a(,) As Double, ByRef y As Double)
        Dim h As Double
        Dim i As Integer
        ' Outside [x(1), x(n)] the end value is returned unchanged; x must be ascending.
        If t <= x(1) Then
            y = a(1, 1)
            Return
        End If
        If t >= x(n) Then
            y = a(n, 1)
            Return
        End If

        ' Finds i with x(i) < t ≤ x(i+1).
        For i = 1 To n - 1
            If t > x(i) And t <= x(i + 1) Then Exit For
        Next
        ' Continuing the spline1 example, t = 1.5 gives 10 + 4·0.5 = 12.
        h = t - x(i)
        y = a(i, 1)
        y = y + a(i, 2) * h
    End Sub


End Module
