Namespace Blocks3D

    ''' <summary>
    ''' Calculation periods. The value is also the index into the grid arrays (X, uzly, iMin, ...),
    ''' which have 26 entries (0-25): 0 design conditions, 1-12 the months of EN ISO 13788, 13 the
    ''' U calculation (after December), 14-23 the periods of CSN 73 0540, 24 the basic mesh, 25 the
    ''' mesh refined for heat conduction.
    ''' </summary>
    Public Enum enObdobi
        Navrhove = 0
        January = 1
        February = 2
        March = 3
        April = 4
        May = 5
        June = 6
        July = 7
        August = 8
        September = 9
        Oktober = 10
        November = 11
        December = 12
        U = 13
        obdobi1 = 14
        obdobi2 = 15
        obdobi3 = 16
        obdobi4 = 17
        obdobi5 = 18
        obdobi6 = 19
        obdobi7 = 20
        obdobi8 = 21
        obdobi9 = 22
        obdobi10 = 23
        BasicMesh = 24
        HeatMesh = 25
        mesic1 = January
        mesic12 = December
        ''' <summary>The last period with boundary conditions (saving and reading tasks).</summary>
        posledniObdobi = obdobi10
    End Enum

    Public Enum enViewMode
        konstrukce
        boundary
        heatmap
        moistmap
        RhMap
        sit
    End Enum

    Public Enum enAxes
        x
        y
        z
        ''' <summary>No axis (the boundary condition is not flat).</summary>
        zastupny_prvek
    End Enum

    Public Enum enTypKonstrukce
        wall
        tilted_roof
        roof
        floor
        free_3D
        beam
        column
        corner
        flat
        flat_ETICS
        flat_zateplenaDesky
        typPodlahaDeskove
    End Enum

    Public Enum enTypVrstvy
        homogenni
        vzduchMezeraLambdaAutoPocitana
        vzduchMezeraLambdaKonst
        linMosty_late
        linMosty_krokve
        hmozdinky_kvazihomogenni
        bodoveMosty
        free_3D
    End Enum

    Public Enum enMouseMode
        SelectVisual
        ShowDetails
        RotateCamera
        RotateGroup
        SelectAxes
        delete
        temporaryDelete
        MoveCamera
        addBlock
        addBoundary
        PushPull
    End Enum

    ''' <summary>
    ''' Index of a MeshBlock3D child: Children(0) holds the block groups, Children(1) the boundary
    ''' condition groups.
    ''' </summary>
    Public Enum enChild
        BoundaryGroups = 1
    End Enum

End Namespace
