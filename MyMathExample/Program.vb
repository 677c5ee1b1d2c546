' Example of the MyMath library: saturation vapour pressure of a temperature and the roots of a
' quadratic equation, from the numbers on the command line or, without arguments, on stdin.
'   mono bin/Debug/net48/MyMathExample.exe 20 1 -3 2     (t in °C, then optional a b c)
' A decimal comma or dot is accepted in the input; the output uses the invariant culture.
Imports System.Globalization
Imports System.Threading

Module Program
    Function Main(args As String()) As Integer
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        If args.Length = 0 Then args = Console.In.ReadToEnd().Split({" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        Dim n As New List(Of Double)
        For Each a In CarkaToDot(args)
            Dim v As Double
            If Not Double.TryParse(a, NumberStyles.Float, CultureInfo.InvariantCulture, v) Then
                Console.Error.WriteLine("Not a number: " & a)
                Return 1
            End If
            n.Add(v)
        Next
        If n.Count <> 1 AndAlso n.Count <> 4 Then
            Console.Error.WriteLine("Usage: MyMathExample <t [°C]> [a b c]")
            Return 1
        End If

        Dim t = n(0), p = P_sat(t)
        Console.WriteLine("t = " & t & " °C: saturation vapour pressure p_sat = " & RoundToValNumTXT(p, 4) & " Pa" &
                          If(t < 0, " (over ice)", "") & ", back to T_sat(p_sat) = " & RoundTXT(T_sat(p), 2) & " °C")
        If n.Count = 1 Then Return 0

        Dim qa = n(1), qb = n(2), qc = n(3)
        Console.Write("a·x² + b·x + c = 0 with a = " & qa & ", b = " & qb & ", c = " & qc & ": ")
        Try
            Dim x = solveQuadraticEq(qa, qb, qc)
            If x.Length = 3 Then
                Console.WriteLine("linear, x = " & x(2))
            Else
                Console.WriteLine("x1 = " & x(0) & ", x2 = " & x(1))
            End If
        Catch ex As Exception
            ' No real roots: the complex pair (-b ± i·√(-D)) / 2a.
            Dim x1 = New Complex(-qb, Math.Sqrt(4 * qa * qc - qb * qb)) / (2 * qa)
            Console.WriteLine("no real roots; x1 = " & x1.ToString() & ", x2 = " & New Complex(x1.Re, -x1.Im).ToString() &
                              " (|x| = " & RoundTXT(x1.Modul, 4) & ")")
        End Try
        Return 0
    End Function
End Module
