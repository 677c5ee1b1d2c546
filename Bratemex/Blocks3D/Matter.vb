''' <summary>
''' A block's material: lambda [W/(mK)], mju [-], hustota [kg/m3], cp [J/(kgK)], R [m2K/W] and
''' Sd [m] of foils and coatings, the emissivities of an air gap's surfaces, and the 3D colour.
''' </summary>
<Serializable()> _
Public Structure Matter
    Public Name As String
    ''' <summary>The material's database ID; "Folie..." for foils and coatings, an enTypVrstvy name for air gaps.</summary>
    Public ID As String
    Public lambda As Double
    Public mju As Double
    Public hustota As Double
    Public cp As Double
    Public R As Double
    Public Sd As Double
    Public emisivity1 As Double
    Public emisivity2 As Double
    Public color As System.Windows.Media.Color

    ''' <summary>
    ''' The argument is ignored (a Structure cannot have its own parameterless constructor). Sets the
    ''' usual emissivity of building surfaces, 0.9, which the database does not supply.
    ''' </summary>
    Public Sub New(ByVal blbost As Object)
        emisivity1 = 0.9
        emisivity2 = 0.9
    End Sub
End Structure
