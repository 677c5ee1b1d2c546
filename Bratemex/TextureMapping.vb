' Builds 64×64 texture bitmaps wrapped in a DiffuseMaterial and converts colors into texture
' coordinates on them, so a color can be looked up as a point on the current texture. The
' constructor installs an RGB lookup texture with 16 levels per channel. SetPseudoMaping replaces
' it with a gradient sampled from PseudoColor for one view mode and stores it in the materials
' collection. GetMappingPosition finds the texel for a color, inverting PseudoColor's formulas
' when the pseudo-color texture is active, so the last Set call must match the colors being
' mapped.
Imports Bratemex.Blocks3D
Imports System.Windows
Imports System.Windows.Media.Imaging
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Public Class TextureMapping
    ''' <summary>
    ''' Pseudo-color materials keyed by view mode name; SetPseudoMaping adds one per call, and
    ''' Collection.Add throws ArgumentException if that mode's key is already present.
    ''' </summary>
    Public materials As New Collection
    ''' <summary>
    ''' Material of the most recently built texture; each Set call replaces it.
    ''' </summary>
    Public m_material As DiffuseMaterial

    ''' <summary>
    ''' True after SetPseudoMaping, false after SetRGBMaping; the instance GetMappingPosition uses
    ''' it to pick which texture layout to invert.
    ''' </summary>
    Private m_bPseudoColor As Boolean = False
    Const Pi As Double = 3.14159265358979323846264338327950288419716939937510

    Public Sub New()
        SetRGBMaping()
    End Sub

#Region "Pseudo Koloring"

#Region "Rgb Texture"
    ''' <summary>
    ''' Lays out all 4096 colors quantized to 16 steps per channel as one pixel each: red picks a
    ''' band of four rows, green picks the row within it and the 16-column block, and blue the
    ''' column in that block. For example red step 2, green step 5, blue step 15 lands at column (5
    ''' Mod 4)*16+15 = 31, row 2*4+5\4 = 9.
    ''' </summary>
    Public Sub SetRGBMaping()
        Dim btm As WriteableBitmap
        btm = New WriteableBitmap(64, 64, 96, 96, PixelFormats.Bgr24, Nothing)
        Dim stride As Integer = btm.BackBufferStride
        Dim rect As New Int32Rect(0, 0, btm.PixelWidth, btm.PixelHeight)
        ' Static, so the buffer is allocated once per instance and reused; every pixel is
        ' rewritten on each call.
        Static bytesLength As Integer = stride * btm.PixelHeight
        Static data(bytesLength) As Byte

        For y As Integer = 0 To 15
            For x As Integer = 0 To 15
                For px As Integer = 0 To 15
                    Dim ixX As Integer = (x Mod 4) * 16 + px
                    Dim ixY As Integer = y * 4 + x \ 4
                    ' Bgr24 stores blue first; multiplying a 0–15 step by 17 spreads it over 0–255
                    ' (15*17 = 255).
                    data(ixY * stride + ixX * 3 + 0) = px * 17
                    data(ixY * stride + ixX * 3 + 1) = x * 17
                    data(ixY * stride + ixX * 3 + 2) = y * 17
                Next
            Next
        Next
        btm.WritePixels(rect, data, stride, 0)

        Dim brush As New ImageBrush(btm)
        brush.ViewportUnits = BrushMappingMode.Absolute
        m_material = New DiffuseMaterial
        m_material.Brush = brush

        m_bPseudoColor = False
    End Sub
#End Region

#Region "Calculating Pseudo Colors"


    ''' <summary>
    ''' Fills the texture row by row with PseudoColor sampled at 4096 evenly spaced values, so pixel
    ''' index y*64+x holds the color for index/4095; the pseudo branch of GetMappingPosition inverts
    ''' this ordering.
    ''' </summary>
    Public Sub SetPseudoMaping(ByVal _viewmode As enViewMode)
        Dim btm As WriteableBitmap
        btm = New WriteableBitmap(64, 64, 96, 96, PixelFormats.Bgr24, Nothing)
        Dim stride As Integer = btm.BackBufferStride
        Dim rect As New Int32Rect(0, 0, btm.PixelWidth, btm.PixelHeight)
        Static bytesLength As Integer = stride * btm.PixelHeight
        Static data(bytesLength) As Byte

        For y As Integer = 0 To 63
            For x As Integer = 0 To 63
                Dim iX As Integer = y * 64 + x
                Dim dgreyscale As Double = iX / (64 * 64 - 1)
                Dim nclr As Color = PseudoColor(dgreyscale, _viewmode)
                data(y * stride + x * 3 + 0) = nclr.B
                data(y * stride + x * 3 + 1) = nclr.G
                data(y * stride + x * 3 + 2) = nclr.R
            Next
        Next
        btm.WritePixels(rect, data, stride, 0)

        Dim brush As New ImageBrush(btm)
        brush.ViewportUnits = BrushMappingMode.Absolute
        m_material = New DiffuseMaterial
        m_material.Brush = brush

        materials.Add(m_material, _viewmode.ToString())
        m_bPseudoColor = True
    End Sub

#End Region
#End Region

#Region "Calculating positions on texture"
    Public Function GetMappingPosition(ByVal color As Color, colorscheme As Bratemex.Blocks3D.enViewMode) As Point
        ' Uses the layout of whichever Set method ran last.
        Return GetMappingPosition(color, m_bPseudoColor, colorscheme)
    End Function
    ''' <summary>
    ''' Maps a color to a texture coordinate in 0..1. In pseudo mode it recovers the gradient
    ''' parameter by inverting PseudoColor for the scheme and turns it into a texel index; otherwise
    ''' it reverses the RGB lookup layout.
    ''' </summary>
    Public Shared Function GetMappingPosition(ByVal color As Color, ByVal bPseudoColor As Boolean, colorscheme As Bratemex.Blocks3D.enViewMode) As Point
        If bPseudoColor Then
            Dim nR As Double = color.R / 255
            Dim nG As Double = color.G / 255
            Dim nB As Double = color.B / 255

            Dim nParam As Double = 0
            Dim dFazah As Double = 0
            Select Case colorscheme
                ' Heatmap phase runs 0..3.5π in seven segments; the tests pick the segment from
                ' which channels are zero, and each arcsine or arccosine undoes that segment's
                ' sine. Black, and green-free colors with red above a nonzero blue, leave the
                ' phase at 0.
                Case enViewMode.heatmap
                    If nR = 0 AndAlso nG = 0 AndAlso nB = 0 Then
                        dFazah = 0
                    ElseIf nG = 0 AndAlso nB > 0 Then
                        If nR = nB Then
                            ' Inverts r = sin(3L/4 + π/8); at L = 0 red and blue both equal
                            ' sin(π/8) ≈ 0.38.
                            dFazah = (Math.Asin(nR) - Math.PI / 8) * 4 / 3
                        ElseIf nB > nR Then
                            ' On π/2..π red falls as sin(L), so L = π - asin(r), written as
                            ' acos(r) + π/2.
                            dFazah = (Math.Acos(nR) + Math.PI / 2)
                        End If
                    ElseIf nR = 0 Then
                        If nB >= nG Then
                            dFazah = Math.Asin(nG) + Math.PI
                        ElseIf nG > nB Then
                            dFazah = Math.Acos(nB) + 3 * Math.PI / 2
                        End If
                    ElseIf nB = 0 Then
                        If nG >= nR Then
                            dFazah = Math.Asin(nR) + 2 * Math.PI
                        ElseIf nR > nG Then
                            dFazah = Math.Acos(nG) + Math.PI * 5 / 2
                        End If
                    Else
                        dFazah = Math.Asin(nG) + Math.PI * 3
                    End If
                    ' Scales the phase back to 0..1; white gives asin(1) + 3π = 3.5π and so 1.
                    nParam = dFazah / (3.5 * Math.PI)
                ' Moist map spans 0..π: while green is nonzero the color lies on the first half
                ' with g = cos(L); otherwise blue = sin(L) on the second half, giving π - asin(b).
                Case enViewMode.moistmap
                    If nG > 0 Then
                        dFazah = Math.Acos(nG)

                    Else
                        dFazah = Math.Acos(nB) + Math.PI / 2
                    End If
                    nParam = dFazah / Math.PI
                Case enViewMode.RhMap
                    ' Each branch solves the matching linear segment of PseudoColor for k; g = 0.6
                    ' + 8k/15 gives k = 1.875g - 1.125. Red = 1 is tested first, so at k = 0.75
                    ' (red and green both 1) the result is 0.75.
                    If nR = 1 Then
                        nParam = 1.875 * nG - 1.1249999999999998
                    ElseIf nG = 1 Then
                        nParam = 0.8 - 0.05 * nR
                    ElseIf nB = 1 Then
                        nParam = 0.9 - 0.1 * nG
                    Else
                        nParam = 1 - 0.1 * nB
                    End If
            End Select
            ' Same index scale as SetPseudoMaping; truncation and clamping keep the index within
            ' 0..4095 when nParam falls outside 0..1.
            Dim nT2 As Integer = CInt(Fix(nParam * (64 * 64 - 1)))
            If nT2 < 0 Then nT2 = 0
            If nT2 > (64 * 64 - 1) Then nT2 = 64 * 64 - 1

            Dim y As Integer = nT2 \ 64
            Dim x As Integer = nT2 Mod 64

            Dim dx As Double = x
            Dim dy As Double = y
            ' Divides by 64, so the point is the texel's top-left corner in brush units.
            Return New Point(dx / 64, dy / 64)
        Else
            ' Dividing a byte by 17 and storing it in an Integer rounds to the nearest of the 16
            ' steps, undoing the *17 in SetRGBMaping.
            Dim x As Integer = color.R / 17
            Dim y As Integer = color.G / 17
            Dim z As Integer = color.B / 17

            Dim px As Integer = (y Mod 4) * 16 + z
            Dim py As Integer = x * 4 + y \ 4

            Dim dx As Double = px
            Dim dy As Double = py
            ' Divides by 63 rather than 64, so the 64 columns map onto 0..1 with the last one at
            ' exactly 1.
            Return New Point(dx / 63, dy / 63)
        End If
    End Function
#End Region

#Region "Pseudo Color returning color"
    ''' <summary>
    ''' Maps k, clamped to 0..1, to a color on the chosen scheme's gradient; a scheme not listed
    ''' stays black. Heatmap runs from purple through blue, cyan, green, yellow and red to white; k
    ''' = 1 gives dbL = 3.5π and r = 1, g = b = -sin(3.5π) = 1.
    ''' </summary>
    Public Shared Function PseudoColor(ByVal k As Double, colorscheme As Bratemex.Blocks3D.enViewMode) As Color
        If k < 0 Then k = 0
        If k > 1 Then k = 1
        Dim r As Double 'dR
        Dim g As Double 'dG
        Dim b As Double 'dB

        'Assign Non-skewed linear values
        r = InlineAssignHelper(b, InlineAssignHelper(g, 0))
        Select Case colorscheme
            Case enViewMode.heatmap
                Dim dbL As Double = k * 3.5 * Math.PI
                If dbL < Math.PI / 2 Then
                    r = Math.Sin(3 * dbL / 4 + Math.PI / 8)
                    g = 0
                    b = Math.Sin(3 * dbL / 4 + Math.PI / 8)
                ElseIf dbL < Math.PI Then
                    r = Math.Sin(dbL)
                    g = 0
                    b = 1
                ElseIf dbL < 3 * Math.PI / 2 Then
                    r = 0
                    g = -Math.Sin(dbL)
                    b = 1
                ElseIf dbL < 2 * Math.PI Then
                    r = 0
                    g = 1
                    b = -Math.Sin(dbL)
                ElseIf dbL < 5 * Math.PI / 2 Then
                    r = Math.Sin(dbL)
                    g = 1
                    b = 0
                ElseIf dbL < Math.PI * 3 Then
                    r = 1
                    g = Math.Sin(dbL)
                    b = 0
                ElseIf dbL <= 7 * Math.PI / 2 Then
                    r = 1
                    g = -Math.Sin(dbL)
                    b = -Math.Sin(dbL)
                Else
                End If
            Case enViewMode.moistmap
                ' Goes from yellow at k = 0 to pure blue at k = 0.5, then darkens to black at k =
                ' 1.
                Dim dbL As Double = k * Math.PI
                If dbL < Math.PI / 2 Then
                    r = 1 - Math.Sin(dbL)
                    g = Math.Cos(dbL)
                    b = Math.Sin(dbL)
                ElseIf dbL <= Math.PI Then
                    r = 0 : g = 0
                    b = Math.Sin(dbL)
                Else
                End If
            Case enViewMode.RhMap
                ' Piecewise linear with knots at 0.75, 0.8 and 0.9: (1, 0.6, 0.2) at k = 0, yellow
                ' at 0.75, cyan at 0.8, blue at 0.9 and black at 1.
                If k < 0.75 Then
                    r = 1
                    g = 0.6 + 8 / 15 * k
                    b = 0.2 - 4 / 15 * k
                ElseIf k < 0.8 Then
                    r = 1 - 20 * (k - 3 / 4)
                    g = 1
                    b = 20 * (k - 3 / 4)
                ElseIf k < 0.9 Then
                    r = 0
                    g = 1 - 10 * (k - 0.8)
                    b = 1
                Else
                    r = 0 : g = 0
                    b = 1 - 10 * (k - 0.9)
                End If
        End Select

        'Convert to RGB
        Dim inR As Byte = (r * 255 + 0)
        ' The implicit Double-to-Byte conversion rounds each 0..1 channel onto 0..255;
        ' sin(π/8)*255 ≈ 97.6 becomes 98.
        Dim inG As Byte = (g * 255 + 0)
        Dim inB As Byte = (b * 255 + 0)

        Return Color.FromRgb(inR, inG, inB)
    End Function
#End Region

    ''' <summary>
    ''' Assigns and returns the value so one expression can set several variables, as the zeroing of
    ''' r, g and b does.
    ''' </summary>
    Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
        target = value
        Return value
    End Function
End Class
