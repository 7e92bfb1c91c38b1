'@------------------------------------------------------------------------------
'@  Mod_math
'@  Mathematical algorithms used by Mod_Saieus_NLDFT: singular value
'@  decomposition, non-negative least squares, matrix-vector product, fit
'@  deviation and Gauss-Legendre quadrature.
'@  Arrays are 1-based, as in the modules beside it.
'@------------------------------------------------------------------------------

Module Mod_math

    ' Gauss-Legendre abscissas and weights on [-1, 1] for 1 to GaussMaxPoints points;
    ' gaussX(n, k) and gaussW(n, k) belong to the n-point rule.
    Private Const GaussMaxPoints As Integer = 10
    Private gaussX(GaussMaxPoints, GaussMaxPoints) As Double
    Private gaussW(GaussMaxPoints, GaussMaxPoints) As Double

    '@------------------------------------------------------------------------------
    '@    Name:
    '@           constinit
    '@
    '@    Description:
    '@           Fills the Gauss-Legendre abscissas and weights used by gauss. The
    '@           roots of the Legendre polynomial P_n are found by Newton's method.
    '@
    '@------------------------------------------------------------------------------
    Public Sub constinit()
        Dim n, k, j As Integer
        Dim x, p0, p1, p2, dp, dx As Double

        For n = 1 To GaussMaxPoints
            For k = 1 To n
                x = Math.Cos(Math.PI * (k - 0.25) / (n + 0.5))
                Do
                    ' P_n(x) by the three-term recurrence, and its derivative.
                    p0 = 1.0
                    p1 = x
                    For j = 2 To n
                        p2 = ((2 * j - 1) * x * p1 - (j - 1) * p0) / j
                        p0 = p1
                        p1 = p2
                    Next
                    dp = n * (x * p1 - p0) / (x * x - 1.0)
                    dx = p1 / dp
                    x = x - dx
                Loop While Math.Abs(dx) > 0.000000000000001
                gaussX(n, k) = x
                gaussW(n, k) = 2.0 / ((1.0 - x * x) * dp * dp)
            Next
        Next
    End Sub

    '@------------------------------------------------------------------------------
    '@    Name:
    '@           gauss
    '@
    '@    Parameters:
    '@           x1, x2   in    -  integration limits
    '@           y        out   -  integral of fcal(t) from x1 to x2
    '@           nsub     in    -  number of equal sub-intervals
    '@           npt      in    -  Gauss points per sub-interval (1 to 10)
    '@           csp      in    -  spline coefficients handed on to fcal
    '@
    '@------------------------------------------------------------------------------
    Public Sub gauss(ByRef x1 As Double, ByRef x2 As Double, ByRef y As Double, ByRef nsub As Integer,
                     ByRef npt As Integer, ByRef csp(,) As Double)
        Dim i, k As Integer
        Dim h, xm, t, ft As Double

        y = 0.0
        h = (x2 - x1) / nsub
        For i = 1 To nsub
            xm = x1 + h * (i - 0.5)
            For k = 1 To npt
                t = xm + 0.5 * h * gaussX(npt, k)
                Call fcal(t, ft, csp)
                y = y + 0.5 * h * gaussW(npt, k) * ft
            Next
        Next
    End Sub

    '@------------------------------------------------------------------------------
    '@    Name:
    '@           axb1
    '@
    '@    Description:
    '@           y(i) = sum over j = 1..n of a(i, j) * x(j), for i = 1..m.
    '@
    '@------------------------------------------------------------------------------
    Public Sub axb1(ByRef a(,) As Double, ByRef x() As Double, ByRef y() As Double, ByRef m As Integer, ByRef n As Integer)
        Dim i, j As Integer
        For i = 1 To m
            y(i) = 0.0
            For j = 1 To n
                y(i) = y(i) + a(i, j) * x(j)
            Next
        Next
    End Sub

    '@------------------------------------------------------------------------------
    '@    Name:
    '@           diffe
    '@
    '@    Description:
    '@           d(i) = y(i) - yfit(i) for i = 1..m, and sd = sqrt(sum d(i)^2 / m),
    '@           the standard deviation of the fit.
    '@
    '@------------------------------------------------------------------------------
    Public Sub diffe(ByRef y() As Double, ByRef yfit() As Double, ByRef d() As Double, ByRef m As Integer, ByRef sd As Double)
        Dim i As Integer
        sd = 0.0
        For i = 1 To m
            d(i) = y(i) - yfit(i)
            sd = sd + d(i) * d(i)
        Next
        sd = Math.Sqrt(sd / m)
    End Sub

    '@------------------------------------------------------------------------------
    '@    Name:
    '@           svd
    '@
    '@    Parameters:
    '@           m, n     in    -  size of the block a(1..m, 1..n), m >= n
    '@           a        in    -  matrix; out: U
    '@           v        out   -  V, n by n
    '@           w        out   -  singular values
    '@           rv1      -     -  work space (column norms)
    '@
    '@    Description:
    '@           a = U diag(w) V^T by one-sided Jacobi rotations: pairs of columns
    '@           of a are rotated until all are orthogonal, the rotations being
    '@           gathered in v. The column norms are then the singular values and
    '@           the normalised columns form U (a zero column stays zero).
    '@
    '@------------------------------------------------------------------------------
    Public Sub svd(ByRef m As Integer, ByRef n As Integer, ByRef a(,) As Double, ByRef v(,) As Double,
                   ByRef w() As Double, ByRef rv1() As Double)
        Dim i, j, k, sweep As Integer
        Dim alpha, beta, gamma, zeta, t, c, s, ak, aj As Double
        Dim rotated As Boolean

        For j = 1 To n
            For k = 1 To n
                v(j, k) = If(j = k, 1.0, 0.0)
            Next
        Next

        For sweep = 1 To 60
            rotated = False
            For j = 1 To n - 1
                For k = j + 1 To n
                    alpha = 0.0 : beta = 0.0 : gamma = 0.0
                    For i = 1 To m
                        alpha = alpha + a(i, j) * a(i, j)
                        beta = beta + a(i, k) * a(i, k)
                        gamma = gamma + a(i, j) * a(i, k)
                    Next
                    If Math.Abs(gamma) > 0.000000000000001 * Math.Sqrt(alpha * beta) Then
                        rotated = True
                        zeta = (beta - alpha) / (2.0 * gamma)
                        t = If(zeta >= 0.0, 1.0, -1.0) / (Math.Abs(zeta) + Math.Sqrt(1.0 + zeta * zeta))
                        c = 1.0 / Math.Sqrt(1.0 + t * t)
                        s = c * t
                        For i = 1 To m
                            aj = a(i, j) : ak = a(i, k)
                            a(i, j) = c * aj - s * ak
                            a(i, k) = s * aj + c * ak
                        Next
                        For i = 1 To n
                            aj = v(i, j) : ak = v(i, k)
                            v(i, j) = c * aj - s * ak
                            v(i, k) = s * aj + c * ak
                        Next
                    End If
                Next
            Next
            If Not rotated Then Exit For
        Next

        For j = 1 To n
            rv1(j) = 0.0
            For i = 1 To m
                rv1(j) = rv1(j) + a(i, j) * a(i, j)
            Next
            w(j) = Math.Sqrt(rv1(j))
            For i = 1 To m
                If w(j) > 0.0 Then a(i, j) = a(i, j) / w(j)
            Next
        Next
    End Sub

    '@------------------------------------------------------------------------------
    '@    Name:
    '@           NNLS
    '@
    '@    Parameters:
    '@           a        in    -  matrix a(1..m, 1..n)
    '@           m, n     in    -  its size
    '@           b        in    -  right-hand side b(1..m)
    '@           x        out   -  solution x(1..n), x >= 0
    '@           rnorm    out   -  norm of the residual b - a x
    '@           w        out   -  dual vector a^T (b - a x)
    '@           zz       -     -  work space, zz(1..m, 1) holds the residual
    '@           index    -     -  work space, 1 for the columns in the passive set
    '@           mode     out   -  1 solved, 2 bad dimensions, 3 iteration limit (3n)
    '@
    '@    Description:
    '@           Lawson-Hanson active set method: minimise |a x - b| subject to
    '@           x >= 0. Columns enter the passive set by the largest dual value; the
    '@           least-squares problem on the passive columns is solved by Householder
    '@           QR, and a step that would leave a component negative is cut short
    '@           and that column returned to the active set.
    '@
    '@------------------------------------------------------------------------------
    Public Sub NNLS(ByRef a(,) As Double, ByRef m As Integer, ByRef n As Integer, ByRef b() As Double,
                    ByRef x() As Double, ByRef rnorm As Double, ByRef w() As Double, ByRef zz(,) As Double,
                    ByRef index() As Integer, ByRef mode As Integer)
        Dim i, j, t, jmin, iter As Integer
        Dim wmax, alpha, q As Double
        Dim z(n) As Double

        If m <= 0 Or n <= 0 Then
            mode = 2
            Exit Sub
        End If
        mode = 1
        iter = 0
        For j = 1 To n
            x(j) = 0.0
            index(j) = 0
        Next

        Do
            ' Dual vector w = a^T (b - a x) over the active columns.
            NnlsResidual(a, m, n, b, x, zz)
            For j = 1 To n
                w(j) = 0.0
                For i = 1 To m
                    w(j) = w(j) + a(i, j) * zz(i, 1)
                Next
            Next

            ' Takes the active column with the largest positive dual value whose
            ' least-squares value comes out positive; a column that doesn't is passed over.
            Do
                wmax = 0.0
                t = 0
                For j = 1 To n
                    If index(j) = 0 And w(j) > wmax Then
                        wmax = w(j)
                        t = j
                    End If
                Next
                If t = 0 Then Exit Do
                index(t) = 1
                NnlsSolvePassive(a, m, n, b, index, z)
                If z(t) > 0.0 Then Exit Do
                index(t) = 0
                w(t) = 0.0
            Loop
            If t = 0 Then Exit Do

            ' Inner loop: steps back towards x until every passive value is positive.
            Do
                iter = iter + 1
                If iter > 3 * n Then
                    mode = 3
                    Exit Do
                End If
                alpha = 2.0
                jmin = 0
                For j = 1 To n
                    If index(j) = 1 And z(j) <= 0.0 Then
                        q = x(j) / (x(j) - z(j))
                        If q < alpha Then
                            alpha = q
                            jmin = j
                        End If
                    End If
                Next
                If jmin = 0 Then Exit Do
                For j = 1 To n
                    If index(j) = 1 Then
                        x(j) = x(j) + alpha * (z(j) - x(j))
                        If j = jmin Or x(j) <= 0.0 Then
                            x(j) = 0.0
                            index(j) = 0
                        End If
                    End If
                Next
                NnlsSolvePassive(a, m, n, b, index, z)
            Loop
            If mode = 3 Then Exit Do

            For j = 1 To n
                x(j) = If(index(j) = 1, z(j), 0.0)
            Next
        Loop

        NnlsResidual(a, m, n, b, x, zz)
        rnorm = 0.0
        For i = 1 To m
            rnorm = rnorm + zz(i, 1) * zz(i, 1)
        Next
        rnorm = Math.Sqrt(rnorm)
    End Sub

    ''' <summary>
    ''' zz(i, 1) = b(i) - sum of a(i, j) x(j).
    ''' </summary>
    Private Sub NnlsResidual(ByRef a(,) As Double, ByVal m As Integer, ByVal n As Integer, ByRef b() As Double,
                             ByRef x() As Double, ByRef zz(,) As Double)
        Dim Fit(m) As Double
        Call axb1(a, x, Fit, m, n)
        For i As Integer = 1 To m
            zz(i, 1) = b(i) - Fit(i)
        Next
    End Sub

    ''' <summary>
    ''' z gets the least-squares solution of a z = b over the columns with index(j) = 1, and 0
    ''' elsewhere, by Householder QR of those columns.
    ''' </summary>
    Private Sub NnlsSolvePassive(ByRef a(,) As Double, ByVal m As Integer, ByVal n As Integer, ByRef b() As Double,
                                 ByRef index() As Integer, ByRef z() As Double)
        Dim cols As New List(Of Integer)
        Dim i, j, k, p As Integer
        Dim norm, s, vk, vnorm2 As Double

        For j = 1 To n
            z(j) = 0.0
            If index(j) = 1 Then cols.Add(j)
        Next
        p = cols.Count
        Dim r(m, p), y(m) As Double
        For i = 1 To m
            y(i) = b(i)
            For k = 1 To p
                r(i, k) = a(i, cols(k - 1))
            Next
        Next

        For k = 1 To Math.Min(p, m)
            norm = 0.0
            For i = k To m
                norm = norm + r(i, k) * r(i, k)
            Next
            norm = Math.Sqrt(norm)
            If norm = 0.0 Then Continue For
            If r(k, k) > 0.0 Then norm = -norm
            ' Householder vector v = r(k..m, k) - norm e_k, kept in column k.
            vk = r(k, k) - norm
            r(k, k) = vk
            vnorm2 = -vk * norm
            For j = k + 1 To p
                s = 0.0
                For i = k To m
                    s = s + r(i, k) * r(i, j)
                Next
                s = s / vnorm2
                For i = k To m
                    r(i, j) = r(i, j) - s * r(i, k)
                Next
            Next
            s = 0.0
            For i = k To m
                s = s + r(i, k) * y(i)
            Next
            s = s / vnorm2
            For i = k To m
                y(i) = y(i) - s * r(i, k)
            Next
            r(k, k) = norm
        Next

        ' Back substitution with the upper triangle of r.
        For k = Math.Min(p, m) To 1 Step -1
            s = y(k)
            For j = k + 1 To Math.Min(p, m)
                s = s - r(k, j) * z(cols(j - 1))
            Next
            z(cols(k - 1)) = If(r(k, k) = 0.0, 0.0, s / r(k, k))
        Next
    End Sub

End Module
