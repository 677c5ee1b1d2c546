' Serializable boundary-condition record; the constructor ignores its argument and allocates 26
' OkrajPodminka entries (0 to 25), which a default-initialized instance leaves as Nothing.
Namespace Blocks3D
<Serializable()> _
Public Structure BoundaryConditionDefinition
    Public IshsDefinition As Boolean
    Public IsTeDefinition As Boolean
    Public OkrajovaPodminka() As OkrajPodminka
    Public ID As String
    Property IsInternal As Boolean
    Property Rhsicr As Double
    Public color As System.Windows.Media.Color
    Public safetyRhMargin As Double
    Public Sub New(ByVal blbost As Object)
        ReDim OkrajovaPodminka(25)
        IsTeDefinition = False
        IshsDefinition = False
    End Sub

End Structure
End Namespace
