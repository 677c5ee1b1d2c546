' A Block3DGroup that also carries a replaceable boundary condition definition, created with room
' for pocetObdobiCelkem periods.
Imports System.Windows.Media.Media3D

Namespace Blocks3D
Public Class Boundary3DGroup
    Inherits Block3DGroup


    Private _boundarycondition As BoundaryConditionDefinition = New BoundaryConditionDefinition(pocetObdobiCelkem)
    Public Property BoundaryCondition As BoundaryConditionDefinition
        Get
            Return _boundarycondition
        End Get
        Set(value As BoundaryConditionDefinition)
            _boundarycondition = value
        End Set
    End Property
End Class

End Namespace
