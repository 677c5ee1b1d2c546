' Gathers general numeric helpers: Gaussian and other random draws from the shared Rnd generator,
' significant-digit rounding and text formatting that detects the culture's decimal separator,
' array extremes, sums and deviations, Czech month names, a saturation pressure formula and its
' inverse, character mapping, equation solvers, bisection search and sorting with duplicate
' removal. NormalRandom scales pairs from GetGausse, RoundToIntegerRandomly draws through
' RandomSelector, and RoundToValNumTXT formats through RoundTXT. Apart from those chains the
' functions are independent and share only Rnd and the constants.
Imports System.Text.RegularExpressions
Imports System.Globalization
Imports System.Threading
Imports Meta.Numerics.Matrices

Partial Public Module MyMath
    Public Const NaN As Double = Double.NaN
    Public Const Infinity As Double = Double.PositiveInfinity
    ''' <summary>
    ''' Stefan–Boltzmann constant. Parameters named sigma or Sigma in GaussFunction and NormalRandom
    ''' hide it inside those methods, because VB names ignore case.
    ''' </summary>
    Public Const sigma As Double = 5.670367 * 10 ^ -8 ' [ W/(m2*K4 ) ]
    ''' <summary>
    ''' A single generator shared by every random helper here, so their draws come from one
    ''' interleaved sequence.
    ''' </summary>
    Public Rnd As New Random()

    ''' <summary>
    ''' Turns one pair of standard normal values into two normal values with the given spread and
    ''' centre. Example: Sigma 2, Mean 10 and V1 = 0.5 give Norm1 = 11. Sigma and Mean are only
    ''' read, despite ByRef.
    ''' </summary>
    Public Sub NormalRandom(ByRef Norm1 As Double, ByRef Norm2 As Double, Optional ByRef Sigma As Double = 1.0, Optional ByRef Mean As Double = 0.0)
        Dim V1, V2 As Double
        GetGausse(V1, V2)
        Norm1 = V1 * Sigma + Mean
        Norm2 = V2 * Sigma + Mean

    End Sub

    ''' <summary>
    ''' Polar rejection method: it draws points in the square [-1, 1)² until one lies strictly
    ''' inside the unit circle. Starting s at 2 forces at least one draw.
    ''' </summary>
    Private Sub GetGausse(ByRef Value1 As Double, ByRef Value2 As Double)
        Dim A, D, s As Double
        s = 0.0 : D = 0.0
        s = 2.0
        Do While (s >= 1)
            D = 2.0 * Rnd.NextDouble() - 1.0
            A = 2.0 * Rnd.NextDouble() - 1.0
            s = D * D + A * A
        Loop
        ' Example: D = 0.3, A = 0.4 gives s = 0.25, factor √(-2·ln 0.25 / 0.25) ≈ 3.33, values ≈
        ' 1.00 and 1.33.
        s = Math.Sqrt(-2.0 * Math.Log(s) / s)
        Value1 = D * s
        Value2 = A * s
    End Sub

    ''' <summary>
    ''' Peak height a at x = mjú. Example: x = mjú + sigma gives a·e^-0.5 ≈ 0.607a.
    ''' </summary>
    Public Function GaussFunction(a As Double, x As Double, mjú As Double, sigma As Double) As Double
        Return a * Math.Exp(-(((x - mjú) ^ 2) / (2 * sigma * sigma)))
    End Function

    ''' <summary>
    ''' Vrátí náhodně + nebo -1
    ''' </summary>
    ''' <returns></returns>
    Public Function RandomSign() As Integer
        ' Drawing from -100..100 and rejecting 0 leaves 100 negative and 100 positive values, so
        ' each sign has probability 1/2.
        Dim num As Integer
        Do
            num = Rnd.Next(-100, 101)
        Loop While (num = 0)
        ' Double division converted back to Integer, giving exactly -1 or 1.
        Return num / Math.Abs(num)
    End Function

    ''' <summary>
    ''' Returns Value1 with probability ProbabilityOfValue1 and Value2 otherwise. Because NextDouble
    ''' is below 1, probability 1 always picks Value1 and 0 never does; values outside [0, 1] return
    ''' Nothing.
    ''' </summary>
    Public Function RandomSelector(Value1 As Object, Value2 As Object, Optional ByVal ProbabilityOfValue1 As Double = 0.5)
        If ProbabilityOfValue1 > 1 Or ProbabilityOfValue1 < 0 Then
            Return Nothing
        ElseIf Rnd.NextDouble < ProbabilityOfValue1 Then
            Return Value1
        Else
            Return Value2
        End If
    End Function

    ''' <summary>
    ''' Rounds up with probability equal to the fractional part. Example: 2.3 becomes 3 with
    ''' probability 0.3 and 2 otherwise. Whole numbers have floor = ceiling and come back unchanged.
    ''' </summary>
    Public Function RoundToIntegerRandomly(dbl As Double) As Integer
        Dim fl As Integer = Math.Floor(dbl)
        Dim ceil As Integer = Math.Ceiling(dbl)

        Dim val As Double = dbl - fl
        Return RandomSelector(ceil, fl, val)

    End Function
    ''' <summary>
    ''' Rounds to valNum significant digits. Example: 12345 with 2 digits has Order 4 and step 10^3,
    ''' Round(12.345) = 12, result 12000. Math.Round sends exact halves to the even neighbour. Any
    ''' exception returns the input unchanged.
    ''' </summary>
    Public Function RoundToValNum(number As Double, valNum As Integer) As Double
        Try
            If number <> 0 Then
                Dim Order As Integer = Math.Floor(Math.Log10(Math.Abs(number)))
                number = 10 ^ (Order - valNum + 1) * Math.Round((number / (10 ^ (Order - valNum + 1))))

            Else
                number = 0
            End If
            Return number

        Catch ex As Exception
            Return number
        End Try
    End Function

    ''' <summary>
    ''' Rounds like RoundToValNum, then asks RoundTXT for -(Order - valNum + 1) decimals. Example:
    ''' 0.012345 with 3 digits has Order -2 and gives 4 decimals, "0.0123". For 12345 with 2 digits
    ''' the count is -3, Math.Round rejects it, and the Catch returns "12000". For zero, Order stays
    ''' 0, so zero with 3 digits prints with 2 decimals.
    ''' </summary>
    Public Function RoundToValNumTXT(number As Double, valNum As Integer) As String
        Try
            Dim Order As Integer
            If number <> 0 Then
                Order = Math.Floor(Math.Log10(Math.Abs(number)))
                number = 10 ^ (Order - valNum + 1) * Math.Round((number / (10 ^ (Order - valNum + 1))))
            Else
                number = 0
            End If
            Return RoundTXT(number, -(Order - valNum + 1))

        Catch ex As Exception
            Return number.ToString
        End Try
    End Function

    Public Function RoundTXT(number As Double, no As Integer) As String
        ' Converting 1.3 to text under the current culture shows whether the decimal separator is
        ' a comma or a dot.
        Dim pom As String = 1.3
        Dim Carka As String, pos, i As Integer
        If pom.LastIndexOf(".") < 0 Then
            Carka = ","
        Else
            Carka = "."
        End If
        pom = Math.Round(number, no)
        ' Pads to exactly no decimals unless the text is in exponent form. Example: 2.5 with no =
        ' 3 finds the separator at 1 in a text of length 3, so it adds 3 - 3 + 1 + 1 = 2 zeros,
        ' giving "2.500". A whole number first gets the separator appended.
        If no > 0 Then
            If pom.LastIndexOf("E") > 0 Then
                Return pom
            End If

            Do
                pos = pom.LastIndexOf(Carka)
                If pos >= 0 OrElse no <= 0 Then Exit Do
                pom = pom & Carka
            Loop
            For i = 1 To no - pom.Length + pos + 1
                pom = pom & "0"
            Next
            Return pom
        Else
            Return pom
        End If

    End Function

    ''' <summary>
    ''' Same as RoundTXT, except that a missing separator is added as a dot whatever the culture,
    ''' and either a dot or the culture separator counts as present. Example: 3 with 2 decimals
    ''' gives "3.00" even where the comma is the separator.
    ''' </summary>
    Public Function RoundTXTDot(number As Double, no As Integer) As String
        Dim pom As String = 1.3
        Dim Carka As String, pos, i As Integer
        If pom.LastIndexOf(".") < 0 Then
            Carka = ","
        Else
            Carka = "."
        End If
        pom = Math.Round(number, no)
        If no > 0 Then
            If pom.LastIndexOf("E") > 0 Then
                Return pom
            End If

            Do
                pos = Math.Max(pom.LastIndexOf(Carka), pom.LastIndexOf("."))
                If pos >= 0 OrElse no <= 0 Then Exit Do
                pom = pom & "."
            Loop
            For i = 1 To no - pom.Length + pos + 1
                pom = pom & "0"
            Next
            Return pom
        Else
            Return pom
        End If

    End Function

    ''' <summary>
    ''' Vrací exponent (Řád) maximalního počtu cifer v čísle
    ''' </summary>
    Public Function Order(number As Double) As Integer
        If number <> 0 Then
            Try
                Return Math.Floor(Math.Log10(Math.Abs(number)))
            Catch ex As Exception
                Return Integer.MinValue
            End Try
        Else
            Return Integer.MinValue
        End If
    End Function


    ''' <summary>
    ''' Returns the element nearest to number; with equal distances the first one wins because of
    ''' the strict comparison. An empty array returns 0, and NaN elements are never chosen.
    ''' </summary>
    Public Function NextNum(number As Double, array() As Double) As Double
        Dim PrumerneBudouciHodnota As Double
        Dim ib As Integer
        Dim NejmensiRozdil As Double = Double.PositiveInfinity
        For ib = 0 To array.Length - 1

            If Math.Abs(number - array(ib)) < NejmensiRozdil Then
                PrumerneBudouciHodnota = array(ib)
                NejmensiRozdil = Math.Abs(number - array(ib))
            End If
        Next

        Return PrumerneBudouciHodnota
    End Function

    ''' <summary>
    ''' Vrací název měsíce v českém jazyce v pádě 1.-nominativ nebo 2.-genitiv
    ''' </summary>
    Public Function MesicName(mesicNumber As Integer, pád As Integer, Optional lang As String = "cs-CZ") As String

        ' Wraps the month into 1..12 (13 becomes 1, 0 becomes 12), but a negative remainder stays
        ' negative and the Czech branch then returns "".
        mesicNumber = Modulo(mesicNumber, 12)

        Select Case lang

            Case "cs-CZ", "cs"

                Select Case mesicNumber
                    Case 1
                        ' Only 1 (nominative) and 2 (genitive) match; any other case number falls
                        ' through to "".
                        Select Case pád
                            Case 1 : Return "Leden"
                            Case 2 : Return "ledna"
                        End Select
                    Case 2
                        Select Case pád
                            Case 1 : Return "Únor"
                            Case 2 : Return "února"
                        End Select
                    Case 3
                        Select Case pád
                            Case 1 : Return "Březen"
                            Case 2 : Return "března"
                        End Select
                    Case 4
                        Select Case pád
                            Case 1 : Return "Duben"
                            Case 2 : Return "dubna"
                        End Select
                    Case 5
                        Select Case pád
                            Case 1 : Return "Květen"
                            Case 2 : Return "května"
                        End Select
                    Case 6
                        Select Case pád
                            Case 1 : Return "Červen"
                            Case 2 : Return "června"
                        End Select
                    Case 7
                        Select Case pád
                            Case 1 : Return "Červenec"
                            Case 2 : Return "července"
                        End Select
                    Case 8
                        Select Case pád
                            Case 1 : Return "Srpen"
                            Case 2 : Return "srpna"
                        End Select
                    Case 9
                        Select Case pád
                            Case 1 : Return "Září"
                            Case 2 : Return "září"
                        End Select
                    Case 10
                        Select Case pád
                            Case 1 : Return "Říjen"
                            Case 2 : Return "října"
                        End Select
                    Case 11
                        Select Case pád
                            Case 1 : Return "Listopad"
                            Case 2 : Return "listopadu"
                        End Select
                    Case 12
                        Select Case pád
                            Case 1 : Return "Prosinec"
                            Case 2 : Return "prosince"
                        End Select
                End Select

            Case Else

                ' Sets the calling thread's UI culture as a side effect that outlasts the call; an
                ' unknown culture name throws. The case number is ignored here.
                Dim CultInfo As New CultureInfo(lang)
                Thread.CurrentThread.CurrentUICulture = CultInfo

                Return Thread.CurrentThread.CurrentUICulture.DateTimeFormat.GetMonthName(mesicNumber)

        End Select

        Return ""

    End Function

    ''' <summary>
    ''' February is always 28 days, and any number not listed, including out-of-range ones, gives
    ''' 30.
    ''' </summary>
    Public Function DnuVMesici(mesic As Integer) As Integer
        Select Case mesic
            Case 1, 3, 5, 7, 8, 10, 12
                Return 31
            Case 2
                Return 28
            Case Else
                Return 30
        End Select
    End Function

    ''' <summary>
    ''' Like Mod, but a zero remainder becomes the divisor, so positive whole numbers map to
    ''' 1..number2. Example: 24 and 12 give 12; the sign otherwise follows number1.
    ''' </summary>
    Public Function Modulo(number1 As Double, number2 As Double) As Double
        Dim pom As Double = number1 Mod number2
        If pom = 0 Then pom = number2
        Return pom
    End Function

    ''' <summary>
    ''' Najde a vrátí maximalní číslo v poli.  Pokud max1 je větší než 0, pak je zohledněn jako horní hranice času.
    ''' </summary>
    Public Function MaxPole(Pole(,) As Double, Optional max1 As Double = Double.PositiveInfinity) As Double
        Dim prumer As Double = Double.NegativeInfinity
        Dim hodnota As Double
        For Each hodnota In Pole
            If hodnota > prumer And hodnota < max1 Then
                prumer = hodnota
            End If
        Next
        Return prumer
    End Function

    ''' <summary>
    ''' Najde a vrátí maximalní číslo v poli.  Pokud max1 je větší než 0, pak je zohledněn jako horní hranice času.
    ''' </summary>
    Public Function MaxPole(Pole() As Double, ByRef index As Integer, Optional max1 As Double = Double.PositiveInfinity) As Double
        Dim prumer As Double = Double.NegativeInfinity, i As Integer

        For i = 0 To Pole.Length - 1
            If Pole(i) > prumer And Pole(i) < max1 Then
                prumer = Pole(i)
                index = i
            End If

        Next

        Return prumer
    End Function

    ''' <summary>
    ''' Najde a vrátí minimální číslo v poli.  Pokud min1 je menší než 0, pak je zohledněn jako dolní mez číselného rozsahu.
    ''' </summary>
    Public Function MinPole(Pole(,) As Double, Optional min1 As Double = Double.NegativeInfinity) As Double
        Dim prumer As Double = Double.PositiveInfinity
        Dim hodnota As Double
        For Each hodnota In Pole
            If hodnota < prumer And hodnota > min1 Then
                prumer = hodnota
            End If
        Next
        Return prumer
    End Function

    ''' <summary>
    ''' Najde a vrátí minimální číslo v poli a jeho index.  Pokud min1 je menší než 0, pak je zohledněn jako dolní mez číselného rozsahu.
    ''' </summary>
    Public Function MinPole(Pole() As Double, ByRef index As Integer, Optional min1 As Double = Double.NegativeInfinity) As Double
        Dim prumer As Double = Double.PositiveInfinity, i As Integer
        For i = 0 To Pole.Length - 1
            If Pole(i) < prumer And Pole(i) > min1 Then
                prumer = Pole(i)
                index = i
            End If
        Next
        Return prumer
    End Function

    ''' <summary>
    ''' Sečte prvky pole v souřadnicích od index1 po index2.  Sčítá pouze prvky v intervalu od higherThan a lowerThan
    ''' </summary>
    Public Function Sum(Pole() As Double, index1 As Integer, index2 As Integer, Optional ByVal higherThan As Double = Double.MinValue, Optional ByVal lowerThan As Double = Double.MaxValue) As Double
        Dim i As Integer, Suma As Double = 0
        For i = index1 To index2
            If Pole(i) > higherThan AndAlso Pole(i) < lowerThan Then Suma += Pole(i)

        Next
        Return Suma
    End Function

    ''' <summary>
    ''' Vrátí součet čtverců odchylek prvků pole od průměru a zároveň vrátí hodnotu průměru.
    ''' </summary>
    Public Function SumaCtvercuOdchylek(Pole() As Double, ByRef Average As Double) As Double
        Dim i As Integer, Suma, sumaCtvercu As Double
        Suma = 0
        For i = 0 To Pole.Length - 1
            Suma += Pole(i)
        Next
        Average = Suma / Pole.Length
        sumaCtvercu = 0
        For i = 0 To Pole.Length - 1
            sumaCtvercu += (Pole(i) - Average) ^ 2
        Next

        Return sumaCtvercu
    End Function

    ''' <summary>
    ''' Průměrnou hodnotu vrací v parametru Average, FixTok udává, jestli se má průměr počítat nebo ne.
    ''' </summary>
    Public Function SumaOdchylek(Pole() As Double, ByRef OdchylkyPole() As Double, ByRef Average As Double, FixTok As Boolean) As Double
        Dim i As Integer, Suma, SumaAbsOdchylek As Double
        If FixTok = False Then
            Suma = 0
            For i = 0 To Pole.Length - 1
                Suma += Pole(i)
            Next
            Average = Suma / Pole.Length
        End If
        SumaAbsOdchylek = 0
        For i = 0 To Pole.Length - 1
            OdchylkyPole(i) = Pole(i) - Average
            SumaAbsOdchylek += Math.Abs(OdchylkyPole(i))
        Next

        Return SumaAbsOdchylek
    End Function

    ''' <summary>
    ''' Funkce vrací stupnici v sekundách od aktuální půlnoci
    ''' </summary>
    Public Function time() As Long
        Return 3600 * Hour(Now) + 60 * Minute(Now) + Second(Now)
    End Function

    ''' <summary>
    ''' Exponential in t, with one coefficient pair for t below 0 and another from 0 up; both give
    ''' 610.5 at t = 0.
    ''' </summary>
    Public Function P_sat(t As Double) As Double
        Dim P_sat0 As Double = 610.5
        If t < 0 Then
            Return P_sat0 * Math.Exp((21.875 * t) / (265.5 + t))
        Else
            Return P_sat0 * Math.Exp((17.269 * t) / (237.3 + t))
        End If


    End Function
    ''' <summary>
    ''' Inverts P_sat: with L = ln(p/610.5), solving L = k·t/(c + t) gives t = L·c/(k - L). p below
    ''' 610.5 matches the t &lt; 0 branch of P_sat, and p = 610.5 returns 0.
    ''' </summary>
    Public Function T_sat(p As Double) As Double
        Dim P_sat0 As Double = 610.5

        If p < P_sat0 Then
            Return Math.Log(p / P_sat0) * 265.5 / (21.875 - Math.Log(p / P_sat0))
        Else
            Return Math.Log(p / P_sat0) * 237.3 / (17.269 - Math.Log(p / P_sat0))
        End If
    End Function

    ''' <summary>
    ''' Funkce nahrazuje ve stringu všechny písmena s diakritikou písmeny bez diakritiky. Diakrytika v BCB  -diak="áÁéÉýýíÍúÚúůÚŮóÓžŽÝřŘšŠůďŤČč"   bez diakritiky v BCB -bdiak="aAeEyyiIuUuuUUoOzZYrRsSduTCc"
    ''' </summary>
    Public Function Holic(txt As String, sdiak As String, bdiak As String, ByRef obsahujeDiakritiku As Boolean) As String
        obsahujeDiakritiku = False
        If txt Is Nothing Then Return txt

        Dim novytext As String = ""
        For i = 0 To txt.Length - 1

            If sdiak.IndexOf(txt(i)) <> -1 Then
                novytext &= bdiak(sdiak.IndexOf(txt(i)))
                obsahujeDiakritiku = True
            Else
                novytext &= txt(i)
            End If
        Next
        txt = novytext
        Return txt
    End Function

    ''' <summary>
    ''' Funkce nahrazuje ve stringu všechny písmena s diakritikou písmeny bez diakritiky. Diakrytika v BCB  -diak="áÁéÉýýíÍúÚúůÚŮóÓžŽÝřŘšŠůďŤČč"   bez diakritiky v BCB -bdiak="aAeEyyiIuUuuUUoOzZYrRsSduTCc"
    ''' </summary>
    Public Function Holic(txt As String, sdiak As String, bdiak As String) As String

        If txt Is Nothing Then Return txt

        Dim novytext As String = ""
        For i = 0 To txt.Length - 1

            If sdiak.IndexOf(txt(i)) <> -1 Then
                novytext &= bdiak(sdiak.IndexOf(txt(i)))
            Else
                novytext &= txt(i)
            End If
        Next
        txt = novytext
        Return txt
    End Function

    ''' <summary>
    ''' Funkce nahradí desetinnou čárku nebo tečku v závislosti na regionalních nastaveních PC
    ''' </summary>
    Public Function CarkaToDot(ByVal Text As String) As String
        Text = Text.Replace(".", CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Text = Text.Replace(",", CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Return Text
    End Function
    ''' <summary>
    ''' Changes the passed array in place and returns that same array.
    ''' </summary>
    Public Function CarkaToDot(ByVal Text As String()) As String()
        For i = 0 To Text.Length - 1
            Text(i) = Text(i).Replace(",", CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            Text(i) = Text(i).Replace(".", CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Next
        Return Text
    End Function

    ''' <summary>
    '''  Funkce z řetezce vstupního data vrátí pouze číselne znaky a desetinný oddělovač. Ostatní znaky odstraní.
    ''' </summary>
    Public Function ExtractNumbers(ByVal expr As String) As String
        Return String.Join(Nothing, Regex.Split(expr, "[^,.\d]"))
    End Function

    ''' <summary>
    ''' Clamps the value into the range between the two limits, in either order, and returns True
    ''' when it assigns a limit. Example: limits 0 and 10 with 15 sets 10, and with -5 sets 0. A
    ''' value equal to either limit is reassigned that limit and still returns True.
    ''' </summary>
    Public Function OmezitHodnotuNaInterval(ByRef TsiVrstvy As Double, limit1 As Double, limit2 As Double) As Boolean
        If Math.Sign(limit1 - TsiVrstvy) = Math.Sign(TsiVrstvy - limit2) Then Return False
        If Math.Sign(limit1 - limit2) = Math.Sign(TsiVrstvy - limit2) Then
            TsiVrstvy = limit1
            Return True
        End If
        If Math.Sign(limit1 - limit2) = Math.Sign(limit1 - TsiVrstvy) Then
            TsiVrstvy = limit2
            Return True
        End If
        Return False
    End Function

    Public Function solveQuadraticEq(a As Double, b As Double, c As Double) As Double()
        Dim d1, d2, y1, y2 As Double
        ' A discriminant between -0.1 and 0 counts as 0 (a double root); anything lower throws.
        Dim eps As Double = -0.1
        Dim solution() As Double = New Double(1) {}
        If a = 0 Then
            solution = New Double(0) {}
            solution(0) = -c / b

        End If
        d2 = b * b - 4 * a * c
        If d2 < eps Then
            Throw New Exception("solveQuadratic error: d2 < 0")
        End If
        If d2 < 0 Then d2 = 0
        d1 = Math.Sqrt(d2)
        ' Example: a = 1, b = -3, c = 2 gives d2 = 1 and roots 2 (with the + root) and 1.
        y1 = (-b + d1) / (2 * a)
        y2 = (-b - d1) / (2 * a)
        ' For |a| below 1e-10, a third element holds the linear root -c/b next to the two
        ' quadratic values.
        If Math.Abs(a) < 0.0000000001 Then
            solution = New Double(2) {}
            solution(2) = -c / b
        Else
            solution = New Double(1) {}
        End If
        solution(0) = y1
        solution(1) = y2

        Return solution

    End Function

    ''' <summary>
    ''' Vrací RGBA barvu Windows.Color
    ''' </summary>
    Public Function RandomARGBColor(Optional alpha As Integer = 255, Optional minR As Integer = 0, Optional minG As Integer = 0, Optional minB As Integer = 0, Optional maxR As Integer = 255, Optional maxG As Integer = 255, Optional maxB As Integer = 255) As Windows.Media.Color
        Return Windows.Media.Color.FromArgb(alpha, Rnd.Next(minR, maxR), Rnd.Next(minG, maxG), Rnd.Next(minB, maxB))
    End Function

    Public Function RandomARGBMediaColor(Optional alpha As Integer = 255, Optional minR As Integer = 0, Optional minG As Integer = 0, Optional minB As Integer = 0, Optional maxR As Integer = 255, Optional maxG As Integer = 255, Optional maxB As Integer = 255) As Windows.Media.Color
        Return Windows.Media.Color.FromArgb(alpha, Rnd.Next(minR, maxR), Rnd.Next(minG, maxG), Rnd.Next(minB, maxB))
    End Function

    ''' <summary>
    ''' Bisection between index1 and index2 inclusive over an ascending array, narrowing until the
    ''' two ends are adjacent and then testing both ends for exact equality. The midpoint is Double
    ''' division converted to Integer, so 2.5 becomes 2. Example: [1, 3, 5, 7] searched for 5 over
    ''' 0..3 tries 2, then 1, and returns index 2. A miss sets index to 0 and returns False.
    ''' </summary>
    Public Function findValueIndexInSortedArray(value As Double, SortedArray() As Double, ByRef index As Integer, index1 As Integer, index2 As Integer) As Boolean
        Do
            index = (index1 + index2) / 2
            If SortedArray(index) < value Then
                index1 = index
            Else
                index2 = index
            End If
        Loop While index2 > index1 + 1
        If value = SortedArray(index1) Then
            index = index1
        ElseIf value = SortedArray(index2) Then
            index = index2
        Else
            index = 0
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Each Single element is widened to Double for comparison, so a Double value not exactly
    ''' representable as Single (such as 0.1) never matches.
    ''' </summary>
    Public Function findValueIndexInSortedArray(value As Double, SortedArray() As Single, ByRef index As Integer, index1 As Integer, index2 As Integer) As Boolean
        Do
            index = (index1 + index2) / 2
            If SortedArray(index) < value Then
                index1 = index
            Else
                index2 = index
            End If
        Loop While index2 > index1 + 1
        If value = SortedArray(index1) Then
            index = index1
        ElseIf value = SortedArray(index2) Then
            index = index2
        Else
            index = 0
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Sorts in place. When duplicates are to be removed, the values are copied into a 1-based
    ''' Collection, each item is compared with every later one and equal ones are removed, and the
    ''' array is rebuilt. ByRef lets the caller receive the shorter array. Example: [3, 1, 3, 2]
    ''' becomes [1, 2, 3].
    ''' </summary>
    Public Function SortArray(ByRef _Array() As Double, deleteduplikates As Boolean) As Boolean

        If _Array.Length <= 1 Then Return True
        Array.Sort(_Array)

        If deleteduplikates = False Then Return True
        Dim c As New Collection
        For Each d As Double In _Array
            c.Add(d)
        Next
        Dim a As Integer = 1, b As Integer = a + 1
        Do
            ' After a removal the next item shifts into position b, so b is advanced only when the
            ' pair differs.
            If c.Item(a) = c.Item(b) Then
                c.Remove(b)
            Else
                b += 1
            End If
            If b > c.Count Then
                a += 1
                b = a + 1
                If a >= c.Count Then Exit Do
            End If
        Loop

        ReDim _Array(c.Count - 1)
        a = 0
        For Each ob As Object In c
            _Array(a) = CType(ob, Double)
            a += 1
        Next


        Return True
    End Function

    Public Function SortArray(ByRef _Array() As Single, deleteduplikates As Boolean) As Boolean

        If _Array.Length <= 1 Then Return True
        Array.Sort(_Array)

        If deleteduplikates = False Then Return True
        Dim c As New Collection
        For Each d As Single In _Array
            c.Add(d)
        Next
        Dim a As Integer = 1, b As Integer = a + 1
        Do
            If c.Item(a) = c.Item(b) Then
                c.Remove(b)
            Else
                b += 1
            End If
            If b > c.Count Then
                a += 1
                b = a + 1
                If a >= c.Count Then Exit Do
            End If
        Loop

        ReDim _Array(c.Count - 1)
        a = 0
        For Each ob As Object In c
            _Array(a) = CType(ob, Single)
            a += 1
        Next


        Return True
    End Function


    ''' <summary>
    ''' Solves A·x = b by LU decomposition and returns the solution vector typed as Object.
    ''' </summary>
    Public Function SolveLinearEquations(A As SquareMatrix, b As ColumnVector)
        Dim lu = A.LUDecomposition()
        Dim x = lu.Solve(b)
        Return x
    End Function

    ''' <summary>
    ''' Funkce testuje jestli jsou hodnoty val1 a val2 cca shodné vzhledem k maximalnímu rozdílu maxdifference.
    ''' </summary>
    Public Function AreEqual(val1 As Single, val2 As Single, Optional maxdifference As Single = 0.00001) As Boolean

        Return Math.Abs(val1 - val2) < maxdifference

    End Function

    ''' <summary>
    ''' funkce testuje je hodnota number je Not a Number (NaN) nebo Infinity
    ''' </summary>
    Public Function IsNANorInf(number As Object) As Boolean
        Dim DbleNumber As Double
        DbleNumber = CType(number, Double)
        Return Double.IsInfinity(DbleNumber) Or Double.IsNaN(DbleNumber) Or Double.IsNegativeInfinity(DbleNumber) Or Double.IsPositiveInfinity(DbleNumber)
    End Function
End Module
