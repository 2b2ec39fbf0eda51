' Fits a polynomial of degree nji to sample points by least squares. It builds the normal
' equations and solves them by Gaussian elimination with row pivoting, then by back substitution.
' The coefficients are returned highest power first, and the Boolean result is False when a pivot
' falls below EPS.
Option Strict On
Option Explicit On


Module modGauss

    '   最小二乗法
    '   dResults() は、配列変数の先頭アドレスを渡す
    '   samples   は、サンプル数
    '   nji       は、求める最高次数
    '   xdata   　は、X軸データの配列変数先頭アドレスを渡す
    '   ydata   　は、Y軸データの配列変数先頭アドレスを渡す

    Public Function Gauss(ByRef dResults() As Single, ByVal samples As Integer, ByVal nji As Integer, ByVal xdata() As Double, ByVal ydata() As Double) As Boolean

        Dim i As Integer, j As Integer, k As Integer, n As Integer, m As Integer
        Dim ip As Integer
        Dim MAT(8, 8) As Double
        Dim A(8) As Double
        Dim B(8) As Double
        Dim X(30) As Double
        Dim Y(30) As Double
        Dim NN As Double
        Dim EPS As Double
        Dim W As Double
        Dim sum As Double
        Dim chk As Integer
        Dim tmp As Double
        Dim ifn As Boolean

        ifn = True

        '------------------------------------------------
        '       初期値指定
        '------------------------------------------------

        For i = 1 To samples
            ' Points are read from index 1 to samples, so element 0 of xdata and ydata is never
            ' used. The fixed arrays allow at most 30 samples and at most degree 7.
            X(i) = xdata(i)
            Y(i) = ydata(i)
        Next i

        M = samples
        N = nji

        '初期化
        For i = 1 To N + 1

            For j = 1 To N + 1
                If (i = 1 And j = 1) Then
                    ' Entry (i, j) sums x to the power i+j-2. At (1, 1) every term is x^0 = 1, so
                    ' the sum is just the sample count.
                    sum = M
                Else
                    sum = 0.0
                    For k = 1 To M
                        sum = sum + X(k) ^ (i + j - 2) 'i+j-2
                    Next k
                End If
                MAT(i, j) = sum
            Next j

            sum = 0.0
            ' B(i) sums x to the power i-1 times y.
            If (i = 1) Then
                For k = 1 To M
                    sum = sum + Y(k)
                Next k
            Else
                For k = 1 To M
                    sum = sum + X(k) ^ (i - 1) * Y(k) 'i-1
                Next k
            End If
            B(i) = sum

        Next i

        '前進消去
        chk = 1

        EPS = 0.0000001

        Dim pp As Double

        ' Example: degree 1 with points (1,2), (2,4) and (3,6) gives MAT rows 3,6 / 6,14 and B =
        ' 12,28. Row 2 holds the largest value in column 1, so rows 1 and 2 swap. W is then 0.5,
        ' which leaves MAT(2,2) = -1 and B(2) = -2. Back substitution gives 2 and 0.
        For k = 1 To N

            If (chk = 1) Then

                pp = Math.Abs(MAT(k, k))
                ip = k

                For i = k + 1 To N + 1
                    If (pp < Math.Abs(MAT(i, k))) Then
                        pp = Math.Abs(MAT(i, k))
                        ip = i
                    End If
                Next i

                ' A near-zero largest pivot means the points cannot determine the coefficients,
                ' for example when there are fewer distinct x values than nji+1. chk = 0 then
                ' stops all later elimination and the solve.
                If (pp < EPS) Then
                    chk = 0
                ElseIf (ip <> k) Then
                    For j = k To N + 1
                        tmp = MAT(k, j)
                        MAT(k, j) = MAT(ip, j)
                        MAT(ip, j) = tmp
                    Next

                    sum = B(k)
                    B(k) = B(ip)
                    B(ip) = sum

                End If

                ' The pivot is read again after the swap, with its sign, because W must divide by
                ' the signed value.
                pp = MAT(k, k)

                ' This is checked again because the pivot test above may have cleared chk.
                If (chk = 1) Then
                    For i = k + 1 To N + 1
                        W = MAT(i, k) / pp

                        For j = k + 1 To N + 1
                            MAT(i, j) = MAT(i, j) - W * MAT(k, j)
                        Next j
                        B(i) = B(i) - W * B(k)
                    Next i
                End If
            End If

        Next k

        ' The last pivot is checked like the others.
        If (Math.Abs(MAT(N + 1, N + 1)) < EPS) Then chk = 0

        '後退代入
        If (chk = 1) Then

            A(N + 1) = B(N + 1) / MAT(N + 1, N + 1)

            For i = N To 1 Step -1

                NN = 0
                For j = i + 1 To N + 1
                    NN = NN + MAT(i, j) * A(j)
                Next j
                A(i) = (B(i) - NN) / MAT(i, i)

            Next i

            For i = 1 To N + 1
                ' The results are stored in reverse order: A(1), the constant term, goes to
                ' dResults(nji). dResults needs nji+1 elements. In the example, dResults(0) = 2
                ' and dResults(1) = 0.
                dResults(nji - i + 1) = CSng(A(i))
            Next i

        Else
            ifn = False
        End If

        Gauss = ifn

    End Function

End Module
