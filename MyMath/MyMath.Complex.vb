' Represents a double-precision complex number as real and imaginary parts fixed at construction,
' with a modulus, an angle property and arithmetic operators. Complex division goes through the
' real-by-complex reciprocal operator and complex multiplication. Real scalars enter through
' separate overloads or the narrowing conversion. Only the angle property writes to the structure,
' caching its result in the public field it returns.
Partial Public Module MyMath


    Public Structure Complex
        Private _Re As Double
        Private _Im As Double
        ''' <summary>
        ''' Set only by PsiRad, and only when the modulus is nonzero; otherwise it keeps its default
        ''' of 0.
        ''' </summary>
        Public _PsiRad As Double

        Sub New(Re As Double, Im As Double)
            _Re = Re : _Im = Im
        End Sub

        Public ReadOnly Property Im As Double
            Get
                Return _Im
            End Get
        End Property

        Public ReadOnly Property Re As Double
            Get
                Return _Re
            End Get
        End Property

        Public ReadOnly Property Modul As Double
            Get
                Return Math.Sqrt(_Re * _Re + _Im * _Im)
            End Get
        End Property

        ''' <summary>
        ''' Gives the usual argument moved into (-2π, 0]: for positive Im, 2π is subtracted.
        ''' Example: 1+1i gives -2π + π/4 = -7π/4, -1+1i gives -5π/4, -1-1i gives -3π/4 and 1-1i
        ''' gives -π/4.
        ''' </summary>
        Public ReadOnly Property PsiRad As Double
            Get
                If Me.Modul > 0 Then
                    If _Im > 0 AndAlso _Re > 0 Then
                        _PsiRad = -Math.PI * 2 + Math.Asin(_Im / Me.Modul)
                    ElseIf _Im > 0 AndAlso _Re <= 0 Then
                        _PsiRad = -Math.PI - Math.Asin(_Im / Me.Modul)
                    ElseIf _Im <= 0 AndAlso _Re <= 0 Then
                        _PsiRad = -Math.PI - Math.Asin(_Im / Me.Modul)
                    ElseIf _Im <= 0 AndAlso _Re > 0 Then
                        _PsiRad = Math.Asin(_Im / Me.Modul)
                    Else
                        Beep()
                    End If

                Else
                    Return 0
                End If
                Return _PsiRad
            End Get
        End Property

        Public Shared Operator *(a As Complex, b As Complex) As Complex
            Dim Re As Double = a.Re * b.Re - a.Im * b.Im
            Dim Im As Double = a.Re * b.Im + a.Im * b.Re

            Return New Complex(Re, Im)
        End Operator

        Public Shared Operator /(a As Complex, b As Double) As Complex
            Dim Re As Double = a.Re / b
            Dim Im As Double = a.Im / b

            Return New Complex(Re, Im)
        End Operator

        ''' <summary>
        ''' Computes a·conj(b)/|b|², e.g. 2/(1+1i) = (2·1/2, -2·1/2) = 1 - 1i; a divisor of 0 + 0i
        ''' yields NaN parts.
        ''' </summary>
        Public Shared Operator /(a As Double, b As Complex) As Complex
            Dim Re As Double = (a * (b.Re)) / (b.Re * b.Re + b.Im * b.Im)
            Dim Im As Double = (-a * (b.Im)) / (b.Re * b.Re + b.Im * b.Im)

            Return New Complex(Re, Im)
        End Operator

        Public Shared Operator /(a As Complex, b As Complex) As Complex
            Dim inverse_b As Complex = 1.0 / b
            Return a * inverse_b
        End Operator

        Public Shared Operator *(a As Complex, b As Double) As Complex
            Dim Re As Double = a.Re * b
            Dim Im As Double = a.Im * b
            Return New Complex(Re, Im)
        End Operator

        Public Shared Operator *(a As Double, b As Complex) As Complex
            Dim Re As Double = a * b.Re
            Dim Im As Double = a * b.Im
            Return New Complex(Re, Im)
        End Operator

        Public Shared Narrowing Operator CType(b As Double) As Complex

            Return New Complex(b, 0.0)
        End Operator

        Public Shared Operator +(a As Complex, b As Complex) As Complex
            Dim Re = a.Re + b.Re
            Dim Im = a.Im + b.Im
            Return New Complex(Re, Im)
        End Operator

        Public Shared Operator -(a As Complex, b As Complex) As Complex
            Dim Re As Double = a.Re - b.Re
            Dim Im As Double = a.Im - b.Im


            Return New Complex(Re, Im)
        End Operator

        ''' <summary>
        ''' Declared Overloads, not Overrides, so a call through an Object reference does not reach
        ''' it. Example: (3, -2.5) prints "3 - 2.5 i"; numbers take the current culture's decimal
        ''' separator.
        ''' </summary>
        Public Overloads Function ToString() As String
            Dim txt As String = Math.Round(_Re, 5)

            If Math.Sign(_Im) >= 0 Then
                txt &= " + " & Math.Round(_Im, 5) & " i"
            Else
                txt &= " - " & (-1 * Math.Round(_Im, 5)) & " i"
            End If

            Return txt
        End Function
    End Structure
End Module
