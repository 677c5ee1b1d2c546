' Stand-in for Meta.Numerics.Matrices (NuGet does not serve Meta.Numerics): the square matrix,
' the column vector and the LU decomposition with partial pivoting that Bratemex calls.
Namespace Meta.Numerics.Matrices

    ''' <summary>A column vector indexed from 0.</summary>
    Public Class ColumnVector
        Private ReadOnly _hodnoty As Double()

        Public Sub New(dimension As Integer)
            _hodnoty = New Double(dimension - 1) {}
        End Sub

        Default Public Property Item(index As Integer) As Double
            Get
                Return _hodnoty(index)
            End Get
            Set(value As Double)
                _hodnoty(index) = value
            End Set
        End Property
    End Class

    ''' <summary>An n x n matrix, indexed (row, column) from 0.</summary>
    Public Class SquareMatrix
        Private ReadOnly _hodnoty As Double(,)

        Public Sub New(dimension As Integer)
            _hodnoty = New Double(dimension - 1, dimension - 1) {}
        End Sub

        Public ReadOnly Property Dimension As Integer
            Get
                Return _hodnoty.GetLength(0)
            End Get
        End Property

        Default Public Property Item(r As Integer, c As Integer) As Double
            Get
                Return _hodnoty(r, c)
            End Get
            Set(value As Double)
                _hodnoty(r, c) = value
            End Set
        End Property

        ''' <summary>LU decomposition with partial pivoting; a singular matrix throws DivideByZeroException.</summary>
        Public Function LUDecomposition() As SquareLUDecomposition
            Return New SquareLUDecomposition(Me)
        End Function
    End Class

    ''' <summary>P·A = L·U; L (with ones on the diagonal) and U share one matrix.</summary>
    Public NotInheritable Class SquareLUDecomposition
        Private ReadOnly _lu As Double(,)
        Private ReadOnly _permutace As Integer()

        Friend Sub New(A As SquareMatrix)
            Dim n As Integer = A.Dimension
            _lu = New Double(n - 1, n - 1) {}
            _permutace = New Integer(n - 1) {}
            For r As Integer = 0 To n - 1
                _permutace(r) = r
                For c As Integer = 0 To n - 1
                    _lu(r, c) = A(r, c)
                Next
            Next
            For k As Integer = 0 To n - 1
                ' The pivot is the largest absolute value in column k.
                Dim p As Integer = k
                For r As Integer = k + 1 To n - 1
                    If Math.Abs(_lu(r, k)) > Math.Abs(_lu(p, k)) Then p = r
                Next
                If _lu(p, k) = 0 Then Throw New DivideByZeroException("The matrix is singular.")
                If p <> k Then
                    For c As Integer = 0 To n - 1
                        Dim t As Double = _lu(k, c) : _lu(k, c) = _lu(p, c) : _lu(p, c) = t
                    Next
                    Dim tp As Integer = _permutace(k) : _permutace(k) = _permutace(p) : _permutace(p) = tp
                End If
                For r As Integer = k + 1 To n - 1
                    _lu(r, k) /= _lu(k, k)
                    For c As Integer = k + 1 To n - 1
                        _lu(r, c) -= _lu(r, k) * _lu(k, c)
                    Next
                Next
            Next
        End Sub

        ''' <summary>Solves A·x = b by forward and back substitution.</summary>
        Public Function Solve(b As ColumnVector) As ColumnVector
            Dim n As Integer = _permutace.Length
            Dim x As New ColumnVector(n)
            For r As Integer = 0 To n - 1
                Dim s As Double = b(_permutace(r))
                For c As Integer = 0 To r - 1
                    s -= _lu(r, c) * x(c)
                Next
                x(r) = s
            Next
            For r As Integer = n - 1 To 0 Step -1
                Dim s As Double = x(r)
                For c As Integer = r + 1 To n - 1
                    s -= _lu(r, c) * x(c)
                Next
                x(r) = s / _lu(r, r)
            Next
            Return x
        End Function
    End Class

End Namespace
