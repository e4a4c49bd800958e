' Stand-in for the matrix library AD_MatLib1.MatLib, which no part of the program holds. It has
' only the members the parts call: Multiply, Transpose and Inv of Double(,) arrays. Every index
' of each array counts, row and column 0 included, as the callers fill them.
Public Class MatLib

    ''' <summary>
    ''' Matrix product A·B. The result has the rows of A and the columns of B; the inner
    ''' dimension runs over the columns of A.
    ''' </summary>
    Public Shared Function Multiply(ByVal A(,) As Double, ByVal B(,) As Double) As Double(,)
        Dim n As Integer = UBound(A, 1)
        Dim m As Integer = UBound(A, 2)
        Dim p As Integer = UBound(B, 2)
        Dim C(n, p) As Double
        Dim s As Double

        For i As Integer = 0 To n
            For j As Integer = 0 To p
                s = 0
                For k As Integer = 0 To m
                    s = s + A(i, k) * B(k, j)
                Next k
                C(i, j) = s
            Next j
        Next i
        Return C
    End Function

    ''' <summary>
    ''' Transposed matrix: element (i, j) of A becomes element (j, i).
    ''' </summary>
    Public Shared Function Transpose(ByVal A(,) As Double) As Double(,)
        Dim T(UBound(A, 2), UBound(A, 1)) As Double

        For i As Integer = 0 To UBound(A, 1)
            For j As Integer = 0 To UBound(A, 2)
                T(j, i) = A(i, j)
            Next j
        Next i
        Return T
    End Function

    ''' <summary>
    ''' Inverse of the square matrix A by Gauss-Jordan elimination with partial pivoting. A
    ''' singular matrix throws an ArithmeticException.
    ''' </summary>
    Public Shared Function Inv(ByVal A(,) As Double) As Double(,)
        Dim n As Integer = UBound(A, 1)
        Dim M(n, n) As Double
        Dim R(n, n) As Double
        Dim Piv As Integer
        Dim h, f As Double

        For i As Integer = 0 To n
            For j As Integer = 0 To n
                M(i, j) = A(i, j)
            Next j
            R(i, i) = 1
        Next i

        For k As Integer = 0 To n
            Piv = k
            For i As Integer = k + 1 To n
                If Math.Abs(M(i, k)) > Math.Abs(M(Piv, k)) Then Piv = i
            Next i
            If M(Piv, k) = 0 Then Throw New ArithmeticException("Matrix ist singulär.")
            If Piv <> k Then
                For j As Integer = 0 To n
                    h = M(k, j) : M(k, j) = M(Piv, j) : M(Piv, j) = h
                    h = R(k, j) : R(k, j) = R(Piv, j) : R(Piv, j) = h
                Next j
            End If
            f = M(k, k)
            For j As Integer = 0 To n
                M(k, j) = M(k, j) / f
                R(k, j) = R(k, j) / f
            Next j
            For i As Integer = 0 To n
                If i <> k And M(i, k) <> 0 Then
                    f = M(i, k)
                    For j As Integer = 0 To n
                        M(i, j) = M(i, j) - f * M(k, j)
                        R(i, j) = R(i, j) - f * R(k, j)
                    Next j
                End If
            Next i
        Next k
        Return R
    End Function

End Class
