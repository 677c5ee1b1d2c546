''' <summary>
''' Three values along x, y and z (e.g. the areas of boundary conditions normal to the axes).
''' </summary>
<Serializable()> _
Public Structure PseudoVector3D
    Public x As Double
    Public y As Double
    Public z As Double

    Public Sub New(ByVal _x As Double, ByVal _y As Double, ByVal _z As Double)
        x = _x : y = _y : z = _z
    End Sub

    Public ReadOnly Property Length As Double
        Get
            Return Math.Sqrt(x * x + y * y + z * z)
        End Get
    End Property
End Structure

''' <summary>
''' Three flags along x, y and z (e.g. the axes along which a block can be stretched).
''' Length is the number of axes flagged True.
''' </summary>
<Serializable()> _
Public Structure bPseudoVector3D
    Public x As Boolean
    Public y As Boolean
    Public z As Boolean

    Public Sub New(ByVal _x As Boolean, ByVal _y As Boolean, ByVal _z As Boolean)
        x = _x : y = _y : z = _z
    End Sub

    ''' <summary>
    ''' Reads the form ToString writes, e.g. "[1 0 1]".
    ''' </summary>
    Public Sub New(ByVal s As String)
        Dim p() As String = s.Trim("["c, "]"c, " "c).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        x = (p(0) = "1") : y = (p(1) = "1") : z = (p(2) = "1")
    End Sub

    Public ReadOnly Property Length As Integer
        Get
            Return -(CInt(x) + CInt(y) + CInt(z))
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return "[" & -CInt(x) & " " & -CInt(y) & " " & -CInt(z) & "]"
    End Function
End Structure
