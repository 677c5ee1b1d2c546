' Boundary block whose condition drives its material color and whose flat extent gives its normal
' axis. MyBoundary3DGroup and IsPerpendicularToAxis recompute on every read, so their backing
' fields only hold the last result.
Namespace Blocks3D
Public Class Boundary3D
    Inherits Block3D

    Private _boundarycondition As New BoundaryConditionDefinition(13)
    Public Property BoundaryCondition() As BoundaryConditionDefinition
        Get
            Return _boundarycondition
        End Get
        Set(ByVal value As BoundaryConditionDefinition)

            _boundarycondition = value

            ' Keeps the condition's R, G and B, takes alpha from OutputWindow.alpha, and writes
            ' the edited Matter back through the Matter property.
            Dim mat1 As New Matter
            mat1 = Me.Matter
            mat1.color = _boundarycondition.color
            mat1.color = System.Windows.Media.Color.FromArgb(OutputWindow.alpha, mat1.color.R, mat1.color.G, mat1.color.B)
            Me.Matter = mat1

        End Set
    End Property

    Private _MyBoundary3DGroup As Boundary3DGroup
    Public ReadOnly Property MyBoundary3DGroup() As Boundary3DGroup

        Get
            _MyBoundary3DGroup = ParentOfType(Me, GetType(Boundary3DGroup))
            Return _MyBoundary3DGroup
        End Get


    End Property

    Private _IsPerpendicularToAxis As enAxes
    Public ReadOnly Property IsPerpendicularToAxis() As enAxes

        Get
            ' Axes are tried X, Y, Z with Min and Max compared as Single within 0.00001, so Min
            ' (1,0,0) and Max (1,2,3) give x; with no flat axis a message is shown and
            ' zastupny_prvek is returned, leaving the field unchanged.
            If MyMath.AreEqual(CSng(Me.Min.X), CSng(Me.Max.X), 0.00001F) Then
                _IsPerpendicularToAxis = enAxes.x
            ElseIf MyMath.AreEqual(CSng(Me.Min.Y), CSng(Me.Max.Y), 0.00001F) Then
                _IsPerpendicularToAxis = enAxes.y
            ElseIf MyMath.AreEqual(CSng(Me.Min.Z), CSng(Me.Max.Z), 0.00001F) Then
                _IsPerpendicularToAxis = enAxes.z
            Else
                Services.mboxEx(My.Resources.Resources.str_Jeden_ze_tri_rozmer_hranicni_podminky)
                Return enAxes.zastupny_prvek
            End If
            Return _IsPerpendicularToAxis
        End Get

    End Property

    Private _ViewMode As enViewMode
    Public Shadows Property ViewMode() As enViewMode

        Get
            Return _ViewMode
        End Get

        Set(ByVal value As enViewMode)

            _ViewMode = value
            ' Children are always cleared; only the boundary mode adds content back.
            Me.Children.Clear()

            Select Case _ViewMode

                Case enViewMode.boundary
                    Try
                        bShowBasicMesh = True
                        Me.Children.Add(mv3dkonstrukce)
                        Me.ChildrenCount = Me.Children.Count
                    Catch ex As Exception
                        Debugger.Break()
                    End Try

            End Select

        End Set

    End Property

End Class
End Namespace
