''' <summary>
''' Each ax(i) adds to the four rows i..i+3, so csp must have rows up to ms + 3 and columns 0..3.
''' </summary>
Module Mod_spline
    Public Sub cev(ByRef ax() As Double, ByRef csp(,) As Double)
        'compute concave part
        Dim i, j As Integer
        Dim dum As Double

        ' The loop below only accumulates, so values from an earlier call must be cleared or they
        ' would be added in.
        For i = 1 To nsp
            For j = 0 To rsp
                csp(i, j) = 0.0
            Next j
        Next i

        For i = 1 To ms
            ' With ax(i) = 6, dum = 1, and row i+2 gains 4, 0, -6 and 3 in columns 0..3.
            dum = ax(i) / 6.0
            csp(i, 3) = csp(i, 3) + dum
            csp(i + 1, 0) = csp(i + 1, 0) + dum
            csp(i + 1, 1) = csp(i + 1, 1) + 3.0 * dum
            csp(i + 1, 2) = csp(i + 1, 2) + 3.0 * dum
            csp(i + 1, 3) = csp(i + 1, 3) - 3.0 * dum
            csp(i + 2, 0) = csp(i + 2, 0) + 4.0 * dum
            csp(i + 2, 2) = csp(i + 2, 2) - 6.0 * dum
            csp(i + 2, 3) = csp(i + 2, 3) + 3.0 * dum
            csp(i + 3, 0) = csp(i + 3, 0) + dum
            csp(i + 3, 1) = csp(i + 3, 1) - 3.0 * dum
            csp(i + 3, 2) = csp(i + 3, 2) + 3.0 * dum
            csp(i + 3, 3) = csp(i + 3, 3) - dum
        Next i
    End Sub

    Public Sub fsp(ByRef x As Double, ByRef y As Double, ByRef csp(,) As Double)
        'evaluate concave part at x
        Dim j As Integer
        Dim h, xp As Double

        y = 0.0
        ' Points at or beyond either end, including ec1 and ec2 themselves, give 0.
        If x <= ec1 Or x >= ec2 Then Exit Sub
        ' With ec1 = 0, hsp = 0.5 and x = 1.2, h = 2.4, so row 3 is used with xp = 0.4.
        h = (x - ec1) / hsp
        j = CInt(Int(h))
        xp = h - j
        j = j + 1
        Dim fact = 1.0
        y = csp(j, 0)
        ' fact carries xp^i, so y is the sum of csp(j,i) * xp^i for i = 0..rsp.
        For i = 1 To rsp
            fact = fact * xp
            y = y + csp(j, i) * fact
        Next
    End Sub
    ''' <summary>
    ''' y gets the integral of the piecewise polynomial over [x1, x2] clipped to [ec1, ec2], and y1
    ''' gets the integral of t times it. Only columns 0..3 of csp are used.
    ''' </summary>
    Public Sub fspint(ByRef x1 As Double, ByRef x2 As Double, ByRef y As Double, ByRef y1 As Double, ByRef csp(,) As Double)
        Dim i, j, k1, k2 As Integer
        Dim c1, c2, x, xa, xb As Double

        If x1 <= ec1 Then
            xa = ec1 : k1 = 1
        Else
            xa = x1 : k1 = 1 + CInt(Int((x1 - ec1) / hsp))
        End If

        If x2 >= ec2 Then
            xb = ec2 : k2 = nsp
        Else
            xb = x2 : k2 = 1 + CInt(Int((x2 - ec1) / hsp))
        End If

        y = 0.0 : y1 = 0.0
        For i = k1 To k2
            x = ec1 + hsp * (i - 1)
            ' Only the first and last segments use the clipped limits; inner segments span their
            ' full width hsp.
            If i = k1 Then c1 = xa Else c1 = ec1 + hsp * (i - 1)
            If i = k2 Then c2 = xb Else c2 = ec1 + hsp * i

            For j = 1 To 4
                y = y + ((c2 - x) ^ j - (c1 - x) ^ j) / j / hsp ^ (j - 1) * csp(i, j - 1)
                y1 = y1 + ((c2 * (c2 - x) ^ j - c1 * (c1 - x) ^ j) / j - ((c2 - x) ^ (j + 1) - (c1 - x) ^ (j + 1)) / j / (j + 1)) / hsp ^ (j - 1) * csp(i, j - 1)
            Next
        Next
    End Sub

    Public Sub g2sp(ByRef y As Double, ByRef csp(,) As Double)
        'compute the conv. part
        Dim i As Integer
        Dim s3, s4 As Double
        y = 0.0
        For i = 1 To nsp
            s3 = csp(i, 2) : s4 = csp(i, 3)

            ' The integral over the interval of the squared second derivative, 2*s3 + 6*s4*t, for
            ' t from 0 to 1; a row with both equal to 1 adds 28.
            y = y + 4 * s3 * s3 + 12 * s3 * s4 + 12 * s4 * s4
        Next
    End Sub

    Public Sub smoog(ByRef a(,) As Double, ByRef c(,) As Double)
        '************************************************************************
        'Smoothing kernels.
        'Evaluate the element of the banded matrix a= sum ( ci*cj/(i+j-1) )
        'The limits are:
        '               i-1..rsp+1         j-1..rsp+1
        '               l-1..rsp+1         l-1..rsp+1
        ' 
        'In this way one gets matrix for increment of the concave SP:
        ' 
        '               i-1..rsp+1         j-1..rsp+1
        '                rsp=3
        ' 
        '  [  -4   9  -9   4  ]           [  6   -3  -3   1  ]
        '  [  -3   7  -7   3  ]     1     [ -3   19/4 -3  -1  ]
        '  [  -2   5  -5   2  ]   ----    [ -3   -3  19/4 -1  ]
        '  [  -1   3  -3   1  ]     27    [  1   -1  -1  19/4]
        '
        '*************************************************************************

        Dim i, k, kp, l, ld, lp As Integer
        Dim sum As Double

        ' a is only added to below, so the ms by ms block is cleared first.
        For l = 1 To ms
            For i = 1 To ms
                a(l, i) = 0.0
            Next
        Next
        '
        '
        c(1, 0) = +1 : c(2, 0) = -2 : c(3, 0) = +1 : c(4, 0) = 0
        c(1, 1) = -1 : c(2, 1) = +3 : c(3, 1) = -3 : c(4, 1) = +1

        k = 1
        kp = 1
        ld = 0
        '
        For l = 1 To nsp
            '
            If l > rsp + 1 Then kp = kp + 1
            If l <= ms Then ld = ld + 1
            '
            lp = -l + rsp + 1
            For i = kp To ld
                For j = kp To ld
                    sum = 0.0
                    For k1 = 0 To k
                        For k2 = 0 To k
                            ' 1/(k1+k2+1) is the integral of t^k1 * t^k2 over [0, 1], so sum
                            ' integrates the product of two linear pieces built from columns of c.
                            sum = sum + c(lp + i, k1) * c(lp + j, k2) / (k1 + k2 + 1)
                        Next
                    Next
                    a(i, j) = a(i, j) + sum
                Next
            Next
        Next

    End Sub
    Public Sub spline3(ByRef n As Integer, ByRef x() As Double, ByRef y() As Double, ByRef sy As Double, ByRef a(,) As Double)
        ' Solves interpolating C2-spline. On first call sy must be > 0.
        ' On subsequent calls (y-values changed),  sy must equal the
        ' value given in the previous call.
        '
        ' On return the coefficients of the interpolation polynomials
        ' (three per subinterval) are given in the nx by 4 array a().
        '   a(i,1) = y(i)
        '   a(i,2) = linear coefficient
        '   a(i,3) = 2 * quadratic coefficient
        '   a(i,4) = 6 * cubic coefficient
        ' The value of the spline at arbitrary point t can be evaluated
        ' by calling fsp3(t,l,..) with l=0.
        '
        Dim h, pold, r, r1, r2, t As Double
        ' The work arrays hold indices up to 100 and are read at i + 2 for i up to n - 1, so n
        ' must not exceed 99.
        Dim d(2, 100), f, bb(100), rb(100), z(100), w(100) As Double
        Dim i, j As Integer
        t = 0.0
        ' x must be strictly increasing; equal neighbours make h zero and the slopes infinite.
        h = x(2) - x(1)
        f = (y(2) - y(1)) / h
        ' Set up tridiagonal system (b = diagonal, d = offdiagonal,
        ' c = right hand side, E & d from U full matrix decomposition)
        '
        pold = sy ^ 2 * n
        For i = 2 To n - 1
            r = h
            h = x(i + 1) - x(i) : r1 = f : f = (y(i + 1) - y(i)) / h
            a(i, 1) = f - r1
            bb(i) = 2 * (r + h) / 3 : rb(i) = h / 3
            d(2, i) = 1 / r : d(0, i) = 1 / h
            d(1, i) = -1 / r - 1 / h
        Next i

        For i = 2 To n - 1
            a(i, 2) = d(0, i) ^ 2 + d(1, i) ^ 2 + d(2, i) ^ 2
            a(i, 3) = d(0, i) * d(1, i + 1) + d(1, i) * d(2, i + 1)
            a(i, 4) = d(0, i) * d(2, i + 2)
        Next
        ' r2 starts at -pold so that, with sy > 0, the first pass (t = 0, r2 = 0) cannot meet the
        ' tests on r2.
        ' When sy = 0, pold is 0 and the loop ends after that pass with t = 0, which leaves the
        ' interpolating spline.
        r2 = -pold

        Do
            j = j + 1
            For i = 2 To n - 1
                d(1, i - 1) = f * d(0, i - 1)
                d(2, i - 2) = r * d(0, i - 2)
                d(0, i) = 1 / (t * a(i, 2) + bb(i) - f * d(1, i - 1) - r * d(2, i - 2))
                z(i) = a(i, 1) - d(1, i - 1) * z(i - 1) - d(2, i - 2) * z(i - 2)
                f = t * a(i, 3) + rb(i) - h * d(1, i - 1)
                r = h
                h = t * a(i, 4)
            Next i
            For i = n - 1 To 2 Step -1
                z(i) = d(0, i) * z(i) - d(1, i) * z(i + 1) - d(2, i) * z(i + 2)
            Next i
            ' Evaluate r2 = t^2 * integral( (sp)" ^2 )
            r1 = 0.0 : h = 0.0
            For i = 1 To n - 1
                r = h
                h = (z(i + 1) - z(i)) / (x(i + 1) - x(i))
                w(i) = h - r
                r1 = r1 + w(i) * (h - r)
            Next i
            r = -h : w(n) = r
            r1 = r1 - r * h
            'Solve for difference change w.r.t. smoothing parameter
            'correction and revise smoothing parameter.
            r = r2 : r2 = r1 * t ^ 2
            ' The loop stops once r2 reaches pold or fails to grow over the previous pass, or at
            ' once when r1 is 0: data on a straight line, which no smoothing changes.
            If r2 >= pold Or r2 <= r Or r1 = 0 Then Exit Do
            f = 0.0 : h = (w(2) - w(1)) / (x(2) - x(1))
            For i = 2 To n - 1
                r = h
                h = (w(i + 1) - w(i)) / (x(i + 1) - x(i))
                r = h - r - d(1, i - 1) * d(0, i - 1) - d(2, i - 2) * d(0, i - 2)
                f = f + r ^ 2 * d(0, i)
                d(0, i) = r
            Next i

            h = r1 - t * f
            ' t moves by a step scaled by the remaining gap pold - r2, so the step shrinks as r2
            ' nears the target.
            t = t + (pold - r2) / ((Math.Sqrt(pold / r1) + t) * h)
        Loop
        '
        ' Re-compute the smoothed spline using the corrected t parameter,
        ' and store the coefficients on return
        '
        For i = 1 To n
            ' At t = 0 the stored values equal y, so the fit passes through the data.
            a(i, 1) = y(i) - t * w(i)
            a(i, 3) = z(i)
        Next

        ' Only rows 1..n-1 get columns 2 and 4; row n carries just columns 1 and 3.
        For i = 1 To n - 1
            h = x(i + 1) - x(i)
            ' With h = 1, a(i,3) = 0 and a(i+1,3) = 3, this gives a(i,4) = 1.
            a(i, 4) = (a(i + 1, 3) - a(i, 3)) / (3 * h)
            a(i, 2) = (a(i + 1, 1) - a(i, 1)) / h - (h * a(i, 4) + a(i, 3)) * h
        Next
    End Sub
    Public Sub fsp3(ByRef t As Double, ByRef l As Integer, ByRef n As Integer, ByRef x() As Double, ByRef a(,) As Double, ByRef y As Double)
        '
        ' Given the spline3 return parameters,
        ' the subroutine  fsp3 tabulates the l-th derivative of the spline
        ' at given point t. The known values of f
        ' must be given in x(i),y(i), ..,n, and a(i,j) must have been
        ' computed by spline3
        '
        ' fsp3 can compute points to the left or right of the interval of
        ' given points. These points are extrapolates of the interpolating
        ' spline coefficients. Caution is advised, however, because large
        ' error can arise in extrapolating.
        '
        ' On return y contains the value f^(l)(t).
        '
        Dim i, j As Integer
        Dim dt As Double

        y = 0.0

        ' Points left of x(1) use the first interval and points right of x(n) the last, so
        ' extrapolation continues the end cubics.
        If t <= x(1) Then
            i = 1
        Else
            If t > x(n) Then
                i = n - 1
            Else
                For i = j To n - 1
                    If t >= x(i) And t <= x(i + 1) Then GoTo Lab2
                Next i
                For i = 1 To j
                    If t >= x(i) And t <= x(i + 1) Then Exit For
                Next i
            End If
        End If
Lab2:
        j = i
        dt = t - x(i)
        y = a(i, l + 1)

        ' l must be 0, 1 or 2. y already holds a(i, l+1), and each branch adds the higher terms.
        Select Case l
            Case 0
                GoTo Lab3
            Case 1
                GoTo Lab4
            Case 2
                GoTo L5
        End Select

Lab3:
        For i = 2 To 4
            y = y + a(j, i) * dt ^ (i - 1)
        Next i
        Exit Sub

Lab4:
        For i = 3 To 4
            y = y + (i - 1) * a(j, i) * dt ^ (i - 2)
        Next i
        Exit Sub

L5:
        ' Second derivative is 2*a(j,3) + 6*a(j,4)*dt.
        y = y * 2.0 + 6.0 * a(j, 4) * dt
    End Sub
End Module
