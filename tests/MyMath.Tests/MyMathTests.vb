' Tests of the MyMath module (MyMath): first one test per job of the library, then the
' rules and branches its comments state. One class, so the tests sharing MyMath.Rnd and the thread
' culture never run in parallel.
Imports System.Globalization
Imports System.Threading
Imports Meta.Numerics.Matrices
Imports Xunit

Public Class MyMathTests
    ''' <summary>
    ''' Every random test uses this many draws. For a share near 0.5 the standard error is then
    ''' about 0.0035, so each ±0.02 window spans more than five standard errors.
    ''' </summary>
    Private Const N As Integer = 20000 ' draws per random test

    ''' <summary>Runs body with the thread's culture and UI culture set to name ("" = invariant).</summary>
    Private Shared Sub InCulture(name As String, body As Action)
        ' Both cultures are saved first so that the Finally block can restore them even when body
        ' fails an assertion. Without this, a failing test would leave the changed culture on the
        ' thread.
        Dim t = Thread.CurrentThread, c = t.CurrentCulture, u = t.CurrentUICulture
        Try
            ' CultureInfo("") is the invariant culture, which uses a dot as its decimal separator.
            ' The UI culture is set as well because MesicName is expected to change it.
            t.CurrentCulture = New CultureInfo(name) : t.CurrentUICulture = t.CurrentCulture
            body()
        Finally
            t.CurrentCulture = c : t.CurrentUICulture = u
        End Try
    End Sub

    ''' <summary>
    ''' Both parts are compared to 12 decimal places, which absorbs the rounding left by a division
    ''' such as (a*b)/b.
    ''' </summary>
    Private Shared Sub AssertComplex(reExpected As Double, imExpected As Double, z As Complex)
        Assert.Equal(reExpected, z.Re, 12)
        Assert.Equal(imExpected, z.Im, 12)
    End Sub

    ' ---------- one test per job ----------

    <Fact>
    Public Sub Complex_Operators()
        Dim a As New Complex(1, 2), b As New Complex(3, -1)
        AssertComplex(4, 1, a + b)
        AssertComplex(-2, 3, a - b)
        ' Worked product: (1+2i)(3−i) = 3 − i + 6i − 2i² = 5 + 5i. Dividing it by b later must
        ' give back a.
        AssertComplex(5, 5, a * b)
        AssertComplex(2, 4, a * 2.0)
        AssertComplex(3, 6, 3.0 * a)
        AssertComplex(0.5, 1, a / 2.0)
        ' 2/(2i) = 1/i = −i, a case where the divisor's real part is zero.
        AssertComplex(0, -1, 2.0 / New Complex(0, 2))
        AssertComplex(1, 2, (a * b) / b)
        AssertComplex(3, 0, CType(3.0, Complex))
        ' This is the 3-4-5 triangle: √(9+16) = 5.
        Assert.Equal(5.0, New Complex(3, 4).Modul, 12)
    End Sub

    <Fact>
    Public Sub NormalRandom_HasMeanSigmaAndShareWithinOneSigma()
        ' Each NormalRandom call fills two values, so N\2 calls give N samples. The assertions
        ' treat the argument 2.0 as sigma and 5.0 as the mean.
        Dim vals As New List(Of Double), v1, v2 As Double
        For i = 1 To N \ 2
            NormalRandom(v1, v2, 2.0, 5.0)
            vals.Add(v1) : vals.Add(v2)
        Next
        Dim mean = vals.Average()
        ' This is the population deviation (divided by Count, not Count−1). At 20000 values the
        ' difference is negligible.
        Dim sd = Math.Sqrt(vals.Sum(Function(v) (v - mean) ^ 2) / vals.Count)
        Assert.InRange(mean, 4.95, 5.05)
        Assert.InRange(sd, 1.95, 2.05)
        ' The share within one sigma distinguishes a normal distribution from a uniform one with
        ' the same sd. The uniform one would give about 57.7 %.
        Assert.InRange(vals.Where(Function(v) Math.Abs(v - 5) < 2).Count / vals.Count, 0.663, 0.703) ' 68.3 %
    End Sub

    <Fact>
    Public Sub GaussFunction_PeakAndOneSigma()
        ' At x equal to the mean 7 the exponent is 0, so the amplitude 3 comes back. At x = 9, one
        ' sigma away, the result is 3·e^(−1/2) ≈ 1.82.
        Assert.Equal(3.0, GaussFunction(3, 7, 7, 2), 12)
        Assert.Equal(3 * Math.Exp(-0.5), GaussFunction(3, 9, 7, 2), 12)
    End Sub

    <Fact>
    Public Sub RandomSign_IsPlusOrMinusOneHalfEach()
        Dim plus = 0
        For i = 1 To N
            Dim s = RandomSign()
            Assert.True(s = 1 OrElse s = -1)
            If s = 1 Then plus += 1
        Next
        Assert.InRange(plus / N, 0.48, 0.52)
    End Sub

    <Fact>
    Public Sub RandomSelector_ReturnsValue1WithItsProbability()
        Dim hits = 0
        For i = 1 To N
            ' "a" is expected with probability 0.3, which is about 6000 of the 20000 draws.
            Dim v = RandomSelector("a", "b", 0.3)
            Assert.True(v = "a" OrElse v = "b")
            If v = "a" Then hits += 1
        Next
        Assert.InRange(hits / N, 0.28, 0.32)
    End Sub

    <Fact>
    Public Sub RoundToIntegerRandomly_NegativeRoundsUpInShareOfFraction()
        ' -2.3 lies between floor -3 and ceiling -2 and gives -2 in 70 % of calls.
        Dim up = 0
        For i = 1 To N
            Dim r = RoundToIntegerRandomly(-2.3)
            Assert.InRange(r, -3, -2)
            If r = -2 Then up += 1
        Next
        ' The value −3 should appear in the remaining 30 % of draws, so the share of −2 is
        ' expected near 0.7.
        Assert.InRange(up / N, 0.68, 0.72)
    End Sub

    <Fact>
    Public Sub RoundToValNum_KeepsSignificantDigits()
        ' Keeping two significant digits of 12345 leaves 1.2·10⁴.
        Assert.Equal(12000.0, RoundToValNum(12345, 2))
    End Sub

    <Fact>
    Public Sub NumberText_RoundsAndPadsInCurrentCulture()
        InCulture("", Sub()
                          ' 0.012345 kept to two significant digits is 0.012. RoundTXT pads 1.5 to
                          ' three decimals, and cs-CZ writes the separator as a comma.
                          Assert.Equal("0.012", RoundToValNumTXT(0.012345, 2))
                          Assert.Equal("1.500", RoundTXT(1.5, 3))
                      End Sub)
        InCulture("cs-CZ", Sub() Assert.Equal("1,500", RoundTXT(1.5, 3)))
    End Sub

    <Fact>
    Public Sub Order_IsExponentOfLeadingDigit()
        ' −0.05 = −5·10⁻², so the result is −2. The sign does not affect it.
        Assert.Equal(-2, Order(-0.05))
    End Sub

    <Fact>
    Public Sub NextNum_ReturnsClosestElement()
        ' 3 is chosen because |2.6−3| = 0.4 is less than |2.6−2| = 0.6.
        Assert.Equal(3.0, NextNum(2.6, {1.0, 2.0, 3.0}))
    End Sub

    <Fact>
    Public Sub MesicName_CzechCasesAndOtherLanguage()
        ' Case 1 gives the capitalized nominative form and case 2 the lowercase genitive form.
        Assert.Equal("Leden", MesicName(1, 1))
        Assert.Equal("září", MesicName(9, 2, "cs"))
        InCulture("cs-CZ", Sub()
                               Assert.Equal("February", MesicName(2, 1, "en-US"))
                               ' Asking for another language leaves the thread's UI culture set to
                               ' it. InCulture restores the culture afterwards.
                               Assert.Equal("en-US", Thread.CurrentThread.CurrentUICulture.Name) ' side effect
                           End Sub)
    End Sub

    <Theory>
    <InlineData(1, 31)>
    <InlineData(2, 28)>
    <InlineData(13, 30)>
    Public Sub DnuVMesici_DaysInMonth(mesic As Integer, dny As Integer)
        ' February counts 28 days, so no leap year is taken into account.
        Assert.Equal(dny, DnuVMesici(mesic))
    End Sub

    <Fact>
    Public Sub MaxPoleMinPole_FindExtremesBelowAboveLimits()
        ' A limit excludes values equal to it. MaxPole with limit 8 skips the 8 and returns 5;
        ' MinPole with limit −4 returns 1.
        Dim p2 As Double(,) = {{1, 8}, {-4, 5}}
        Assert.Equal(8.0, MaxPole(p2))
        Assert.Equal(5.0, MaxPole(p2, 8)) ' the limit itself is excluded
        Assert.Equal(-4.0, MinPole(p2))
        Assert.Equal(1.0, MinPole(p2, -4))
        Dim p = {3.0, 9.0, -2.0, 7.0}, i As Integer
        ' The largest value below 9 is 7, and its position 3 is returned through the ByRef index.
        Assert.Equal(7.0, MaxPole(p, i, 9)) : Assert.Equal(3, i)
        Assert.Equal(-2.0, MinPole(p, i)) : Assert.Equal(2, i)
    End Sub

    <Fact>
    Public Sub SumsAndDeviations()
        Dim p = {2.0, 4.0, 6.0, 8.0}, avg As Double
        ' Indices 1 to 3 inclusive are summed: 4+6+8 = 18. The two extra arguments in the next
        ' call filter by value.
        Assert.Equal(18.0, Sum(p, 1, 3))
        Assert.Equal(10.0, Sum(p, 0, 3, 2, 8)) ' bounds exclusive: 4 + 6
        ' The mean is 5, and the squared deviations are 9+1+1+9 = 20. The mean comes back through
        ' the ByRef avg.
        Assert.Equal(20.0, SumaCtvercuOdchylek(p, avg))
        Assert.Equal(5.0, avg)
        Dim odch(3) As Double
        avg = 0
        ' The absolute deviations add to 3+1+1+3 = 8, while the signed ones are written into odch.
        Assert.Equal(8.0, SumaOdchylek(p, odch, avg, False))
        Assert.Equal(5.0, avg)
        Assert.Equal({-3.0, -1.0, 1.0, 3.0}, odch)
        avg = 4 ' FixTok keeps the given average
        ' With FixTok the given mean of 4 is kept, so the deviations are −2, 0, 2, 4 and their
        ' absolute sum is again 8.
        Assert.Equal(8.0, SumaOdchylek(p, odch, avg, True))
        Assert.Equal({-2.0, 0.0, 2.0, 4.0}, odch)
    End Sub

    <Fact>
    Public Sub SortArray_SortsAndFindValueIndexInSortedArray_Finds()
        Dim p = {5.0, 1.0, 3.0}
        ' False keeps duplicates. The array is sorted ascending in place.
        Assert.True(SortArray(p, False))
        Assert.Equal({1.0, 3.0, 5.0}, p)
        Dim i As Integer
        ' The search covers indices 0 to 2, and the position found comes back through i.
        Assert.True(findValueIndexInSortedArray(3.0, p, i, 0, 2))
        Assert.Equal(1, i)
    End Sub

    <Fact>
    Public Sub P_sat_KnownValues()
        ' The test expects exactly 610.5 Pa at 0 °C, the point where the ice and water branches
        ' meet.
        Assert.Equal(610.5, P_sat(0), 9)
        Assert.InRange(P_sat(20), 2336.0, 2338.0)
        Assert.InRange(P_sat(-10), 259.0, 260.0) ' over ice
    End Sub

    <Fact>
    Public Sub Holic_RemovesDiacritics()
        Const sdiak = "áčďéěíňóřšťúůýžŽ", bdiak = "acdeeinorstuuyzZ"
        Dim ma As Boolean
        ' The map is positional: each character of sdiak becomes the character at the same index
        ' of bdiak. ma reports whether any replacement happened.
        Assert.Equal("Prilis zlutoucky kun", Holic("Příliš žluťoučký kůň", sdiak, bdiak, ma))
        Assert.True(ma)
        Assert.Equal("abc", Holic("abc", sdiak, bdiak, ma))
        Assert.False(ma)
        Assert.Equal("Zeli", Holic("Želi", sdiak, bdiak))
        ' Nothing passes through unchanged.
        Assert.Null(Holic(Nothing, sdiak, bdiak))
    End Sub

    <Fact>
    Public Sub CarkaToDot_UsesCultureSeparator()
        ' In cs-CZ, dots become the culture's comma and existing commas stay.
        InCulture("cs-CZ", Sub() Assert.Equal("1,5 2,5", CarkaToDot("1.5 2,5")))
        InCulture("", Sub()
                          Dim t = {"1,5", "2.5"}
                          ' The array overload rewrites the array in place and returns the same
                          ' instance. In the invariant culture, commas become dots.
                          Assert.Same(t, CarkaToDot(t))
                          Assert.Equal({"1.5", "2.5"}, t)
                      End Sub)
    End Sub

    <Fact>
    Public Sub ExtractNumbers_KeepsDigitsCommasDots()
        ' Only digits, commas and dots survive, so "-1.5e3 kg; 2,5" keeps "1.5", "3" and "2,5"
        ' joined together.
        Assert.Equal("1.532,5", ExtractNumbers("-1.5e3 kg; 2,5"))
    End Sub

    <Fact>
    Public Sub SolveQuadraticEq_TwoRootsPlusFirst()
        ' x²−3x+2 = (x−1)(x−2), and the larger root comes first.
        Assert.Equal({2.0, 1.0}, solveQuadraticEq(1, -3, 2))
    End Sub

    <Fact>
    Public Sub SolveLinearEquations_SolvesWithPivotingAndFailsOnSingular()
        ' 2y + z = 5, x + y = 3, x + 2y + 3z = 8 -> (1, 2, 1); a(0,0) = 0 needs a row swap.
        Dim A As New SquareMatrix(3), b As New ColumnVector(3)
        ' The first coefficient is 0, so elimination without pivoting would divide by zero at the
        ' first step.
        Dim m = {{0.0, 2, 1}, {1.0, 1, 0}, {1.0, 2, 3}}, r = {5.0, 3, 8}
        For i = 0 To 2
            b(i) = r(i)
            For j = 0 To 2 : A(i, j) = m(i, j) : Next
        Next
        Dim x As ColumnVector = SolveLinearEquations(A, b)
        Assert.Equal(1.0, x(0), 12) : Assert.Equal(2.0, x(1), 12) : Assert.Equal(1.0, x(2), 12)

        ' Making row 3 the sum of rows 1 and 2 makes the matrix singular. The test expects
        ' DivideByZeroException as the failure.
        For j = 0 To 2 : A(2, j) = A(0, j) + A(1, j) : Next ' row 3 = row 1 + row 2
        Assert.Throws(Of DivideByZeroException)(Function() SolveLinearEquations(A, b))
    End Sub

    <Theory>
    <InlineData(24.0, 12.0, 12.0)>
    <InlineData(-1.0, 12.0, -1.0)>
    Public Sub Modulo_ZeroBecomesDivisorNegativeKeepsSign(a As Double, b As Double, expected As Double)
        ' 24 mod 12 is reported as 12 instead of 0. −1 keeps its sign instead of becoming 11.
        Assert.Equal(expected, Modulo(a, b))
    End Sub

    <Theory>
    <InlineData(5.0, 0.0, 10.0, 5.0, False)>
    <InlineData(15.0, 10.0, 0.0, 10.0, True)>
    <InlineData(10.0, 0.0, 10.0, 10.0, True)>
    Public Sub OmezitHodnotuNaInterval_InsideAboveOnLimit(v As Double, l1 As Double, l2 As Double, expected As Double, changed As Boolean)
        ' inside; above with limits in reverse order; exactly on a limit (reported True)
        Assert.Equal(changed, OmezitHodnotuNaInterval(v, l1, l2))
        ' v is passed ByRef and clamped into the interval whatever order the limits come in.
        Assert.Equal(expected, v)
    End Sub

    <Fact>
    Public Sub AreEqual_AbsoluteStrictTolerance()
        ' The default tolerance accepts the roughly 5·10⁻⁶ difference between 1 and 1.000005F.
        Assert.True(AreEqual(1, 1.000005F))
        Assert.False(AreEqual(0, 0.5F, 0.5F)) ' a difference equal to the tolerance is unequal
    End Sub

    <Fact>
    Public Sub IsNANorInf_NaNInfinityNumberNothing()
        Assert.True(IsNANorInf(Double.NaN))
        Assert.True(IsNANorInf(Double.NegativeInfinity))
        Assert.False(IsNANorInf(1.5))
        Assert.False(IsNANorInf(Nothing))
        ' The argument is an Object. Nothing gives False, and a string that is not a number fails
        ' its conversion with InvalidCastException.
        Assert.Throws(Of InvalidCastException)(Function() IsNANorInf("abc"))
    End Sub

    ' ---------- rules and branches stated in the comments ----------

    <Theory>
    <InlineData(1.0, 1.0, -7 * Math.PI / 4)>
    <InlineData(-1.0, 1.0, -5 * Math.PI / 4)>
    <InlineData(-1.0, -1.0, -3 * Math.PI / 4)>
    <InlineData(1.0, -1.0, -Math.PI / 4)>
    <InlineData(0.0, 0.0, 0.0)>
    Public Sub PsiRad_QuadrantsShiftedIntoMinus2PiTo0(re As Double, im As Double, expected As Double)
        ' Angles are reported in (−2π, 0]. atan2 gives π/4 for (1, 1), which is shifted by −2π to
        ' −7π/4; (1, −1) stays at −π/4; and zero gives 0.
        Assert.Equal(expected, New Complex(re, im).PsiRad, 12)
    End Sub

    <Theory>
    <InlineData(1.234567, -2.0, "1.23457 - 2 i")>
    <InlineData(1.0, 2.0, "1 + 2 i")>
    Public Sub Complex_ToString_SignOfImaginaryPart(re As Double, im As Double, expected As String)
        ' 1.234567 is shown as 1.23457. A negative imaginary part turns the operator into " - "
        ' and its own sign is dropped.
        InCulture("", Sub() Assert.Equal(expected, New Complex(re, im).ToString()))
    End Sub

    <Theory>
    <InlineData(125.0, 2, 120.0)>
    <InlineData(0.0, 3, 0.0)>
    <InlineData(Double.NaN, 2, Double.NaN)>
    Public Sub RoundToValNum_HalvesToEvenZeroAndNaN(number As Double, valNum As Integer, expected As Double)
        ' 125 rounded to two digits lies exactly halfway. Rounding half to even gives 120, not
        ' 130. Zero and NaN pass through unchanged.
        Assert.Equal(expected, RoundToValNum(number, valNum))
    End Sub

    <Theory>
    <InlineData(12345.0, 2, "12000")>
    <InlineData(0.0, 3, "0.00")>
    Public Sub RoundToValNumTXT_NegativeDecimalsAndZero(number As Double, valNum As Integer, expected As String)
        ' Two significant digits of 12345 mean −3 decimals, printed as an integer. Zero with three
        ' digits prints as "0.00".
        InCulture("", Sub() Assert.Equal(expected, RoundToValNumTXT(number, valNum)))
    End Sub

    <Theory>
    <InlineData("cs-CZ", 2.0, 2, "2,00")>
    <InlineData("", 1.0E+20, 2, "1E+20")>
    <InlineData("", 1234.5678, 0, "1235")>
    Public Sub RoundTXT_AddsSeparatorKeepsExponentNoPadding(culture As String, number As Double, no As Integer, expected As String)
        ' 2 in cs-CZ is padded to "2,00". 1E+20 keeps its exponent form without padding. With no =
        ' 0, 1234.5678 rounds to 1235 with no separator.
        InCulture(culture, Sub() Assert.Equal(expected, RoundTXT(number, no)))
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("cs-CZ")>
    Public Sub RoundTXTDot_AppendsDotWhenNoSeparator(culture As String)
        ' RoundTXTDot writes a dot whatever the culture's separator is.
        InCulture(culture, Sub() Assert.Equal("2.00", RoundTXTDot(2, 2)))
    End Sub

    <Fact>
    Public Sub Order_ZeroAndNaNGiveMinValue()
        ' Zero and NaN have no leading digit, and Integer.MinValue marks that case.
        Assert.Equal(Integer.MinValue, Order(0))
        Assert.Equal(Integer.MinValue, Order(Double.NaN))
    End Sub

    <Theory>
    <InlineData(2.5, New Double() {3.0, 2.0}, 3.0)>
    <InlineData(1.0, New Double() {}, 0.0)>
    Public Sub NextNum_TieGoesToFirstEmptyGivesZero(number As Double, arr As Double(), expected As Double)
        ' 2.5 is equally far from 3 and from 2, so the earlier element wins. An empty array gives
        ' 0.
        Assert.Equal(expected, NextNum(number, arr))
    End Sub

    <Theory>
    <InlineData(13, 2, "cs-CZ", "ledna")>
    <InlineData(0, 1, "cs-CZ", "Prosinec")>
    <InlineData(-1, 1, "cs-CZ", "")>
    <InlineData(1, 3, "cs-CZ", "")>
    Public Sub MesicName_WrapsMonthsUnknownGivesEmpty(mesic As Integer, pad As Integer, lang As String, expected As String)
        ' Month 13 wraps to January and month 0 to December. A negative month and case 3 give an
        ' empty string.
        Assert.Equal(expected, MesicName(mesic, pad, lang))
    End Sub

    <Theory>
    <InlineData(0.0, 2.0, -4.0, 2.0)>
    <InlineData(1.0E-12, 2.0, -4.0, 2.0)>
    Public Sub SolveQuadraticEq_ZeroOrTinyAAddsLinearRoot(a As Double, b As Double, c As Double, linear As Double)
        ' When a is 0 or as small as 1e−12, a third element holds the linear root −c/b = 4/2 = 2.
        Dim s = solveQuadraticEq(a, b, c)
        Assert.Equal(3, s.Length)
        Assert.Equal(linear, s(2))
    End Sub

    <Fact>
    Public Sub SolveQuadraticEq_SlightlyNegativeDiscriminantIsDoubleRoot()
        ' b²−4ac = 4−4.04 = −0.04 is taken as zero, which gives the double root −b/2a = 1.
        Assert.Equal({1.0, 1.0}, solveQuadraticEq(1, -2, 1.01)) ' d2 = -0.04
    End Sub

    <Fact>
    Public Sub SolveQuadraticEq_NegativeDiscriminantThrows()
        ' Assert.Throws matches the exact type, so the code must throw a plain Exception, not a
        ' subclass.
        Assert.Throws(Of Exception)(Function() solveQuadraticEq(1, 0, 1))
    End Sub

    <Theory>
    <InlineData(3.5)>
    <InlineData(10.0)>
    Public Sub FindValueIndexInSortedArray_MissSetsIndexZero(value As Double)
        ' a gap inside the array; a value past its end
        Dim i = 7
        ' A miss resets the index from 7 to 0. Only the Boolean result tells a miss from a hit at
        ' index 0.
        Assert.False(findValueIndexInSortedArray(value, {1.0, 2, 3, 4, 5}, i, 0, 4))
        Assert.Equal(0, i)
    End Sub

    <Theory>
    <InlineData(1.0, 0)>
    <InlineData(5.0, 4)>
    Public Sub FindValueIndexInSortedArray_FindsEnds(value As Double, expected As Integer)
        Dim i As Integer
        Assert.True(findValueIndexInSortedArray(value, {1.0, 2, 3, 4, 5}, i, 0, 4))
        Assert.Equal(expected, i)
    End Sub

    <Fact>
    Public Sub FindValueIndexInSortedArray_SingleWidenedBeforeComparing()
        ' 0.1F widened to Double is not equal to 0.1, so that search fails. 0.5 is exact in
        ' binary, so it matches.
        Dim s = {0.1F, 0.5F}, i As Integer
        Assert.True(findValueIndexInSortedArray(0.5, s, i, 0, 1))
        Assert.Equal(1, i)
        Assert.False(findValueIndexInSortedArray(0.1, s, i, 0, 1))
    End Sub

    <Fact>
    Public Sub SortArray_DuplicatesRemovedIntoShorterArray()
        Dim p = {3.0, 1, 3, 2, 1, 3}
        ' With True, duplicates collapse and the ByRef array is replaced by a shorter one: six
        ' elements become three.
        Assert.True(SortArray(p, True))
        Assert.Equal({1.0, 2, 3}, p)
        p = {2.0, 2, 2}
        SortArray(p, True)
        Assert.Equal({2.0}, p)
        Dim s = {2.5F, 0.5F, 2.5F}
        Assert.True(SortArray(s, True))
        Assert.Equal({0.5F, 2.5F}, s)
    End Sub

    ''' <summary>
    ''' The round trip must hold to nine decimals on both branches and exactly at their switch
    ''' point.
    ''' </summary>
    <Theory>
    <InlineData(-20.0)>
    <InlineData(0.0)>
    <InlineData(35.0)>
    Public Sub P_sat_T_sat_AreEachOthersInverse(t As Double)
        ' over ice; the switch at 610.5 Pa; over water
        Assert.Equal(t, T_sat(P_sat(t)), 9)
    End Sub

    <Theory>
    <InlineData(1.0, "a")>
    <InlineData(0.0, "b")>
    <InlineData(1.5, Nothing)>
    Public Sub RandomSelector_CertainAndOutOfRange(p As Double, expected As String)
        ' Probability 1 always gives "a" and 0 always gives "b", while 1.5 gives Nothing. 1000
        ' repeats make any stray outcome very likely to show.
        For i = 1 To 1000
            Assert.Equal(expected, RandomSelector("a", "b", p))
        Next
    End Sub
End Class
