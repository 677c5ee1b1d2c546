' Builds the basic computational mesh of a 3D block group and offers a few geometric helpers over
' it. CreateBasicMesh gathers the min/max corners of every block and boundary into per-axis
' coordinate arrays stored under enObdobi.BasicMesh. It sorts those arrays, derives the spacing
' between neighbours and fills a 3D array of Uzel3D nodes, then hands the group to shared setup
' routines and colour-map creation. IsCharakteristickyVysek and S inspect the boundary areas Si
' and Se against the bounding box Min/Max. Dispose closes frmPocitam if it is still open.
Imports System.Math
Imports Petzold.Media3D
Imports System.Windows.Media.Media3D
Imports System.ComponentModel
Imports Bratemex.MyControls
Imports Bratemex.Services
Imports Bratemex.MyMath
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Windows
Imports Meta.Numerics.Functions


Namespace Blocks3D
    Partial Public Class MeshBlock3D
        Inherits Block3DGroup
        Implements IDisposable


        Private WarningMessage As String

        Public Property bVypocetDle13788 As Boolean

        Public Property bVypocetDle730540 As Boolean

        Public Property bVypocetVNavrhovych As Boolean

        Public Property bVypocetU As Boolean

        Public Property bPresnyVypocet As Boolean

        Public Property PozadovanaPresnostKonvergence As Double

        Public Property PrvniObdobiVypoctu As enObdobi

        Public AbsTokHeatPresOkrajPodminky As Double

        Public PreviousTotalTokHeat As Double

        Public TokHeatPresOkrajPodminky As Double

        Public tokHeatPresVnitrniPovrchy As Double

        Public AbsTokVapourPresOkrajPodminky As Double

        Public PreviousTotalTokVapour As Double

        Public TokVapourPresOkrajPodminky As Double

        Private RateOfCondensationTotal_kg_s As Double

        Private RateOfEvaporationTotal_kg_s As Double

        Public cRoZeminy As Double

        Public LambdaZeminy As Double

        Public PlochaKce As Double

        Public obvodKce As Double

        Public tloustkaObvodZdi As Double

        Public nadmVyska As Double

        Public typKce As enTypKonstrukce

        Public Stat As String

        Public Lokalita As String

        Public KlimOblast As String

        Public ZpusobVytapeni As String

        Public RhTrida As String

        Public teplotaVzduchuVnitrni As String

        Public teplotaNavrhVnitrni As String

        Public teplotaVenkovni As String

        Public perioda_h As String

        Public RhNavrhovaVnitrni As String

        Public StavebniKonstrukce As String

        Public Poznamka As String

        Public Exterier As frmKlimaVenkovni.enVenkovniKlima

        Public TypZeminy As frmKlimaVenkovni.enTypZeminy

        Public TestDiskreditaceHeat As Double

        Public TestDiskreditaceVapour As Double

        Dim worker As BackgroundWorker

        Dim e As DoWorkEventArgs

        Private _IsCharakteristickyVysek As bPseudoVector3D

        Private _UlohaFullPath As String

        Private n As Integer

        Private _ObjemKonstrukce As Double

        Private _ShowBoundary As Boolean

        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            ' Only the managed form is released here, and only when called from Dispose(), never
            ' from a finalizer path.
            If disposing Then

                ' CreateHeatMesh and Vypocet leave frmPocitam as Nothing when they finish.
                If frmPocitam IsNot Nothing Then frmPocitam.Close()
            End If

        End Sub


        Public Sub Dispose() Implements IDisposable.Dispose

            Dispose(True)
            ' Disposal is already done, so the runtime need not queue this object for
            ' finalization.
            GC.SuppressFinalize(Me)
        End Sub

        Public ReadOnly Property IsCharakteristickyVysek() As bPseudoVector3D
            Get
                ' The field is rebuilt on every Get, so the result always reflects the current Si,
                ' Se, Min and Max rather than a cached state.
                _IsCharakteristickyVysek = New bPseudoVector3D(False, False, False)
                ' An axis can be flagged only when exactly two boundary definitions exist and Si
                ' equals Se on that axis.
                If collOfBoundaryDefinitions.Count = 2 Then
                    ' Values are compared as Single with 0.00001 passed to AreEqual. Example: for
                    ' Y from 0 to 2 and Z from 0 to 3, the cross-section is 6, so Si.x = Se.x = 6
                    ' flags x.
                    If AreEqual(CSng(Si.x), CSng(Se.x), 0.00001) And Si.x > 0 Then
                        If AreEqual(CSng(Si.x), CSng((Max.Y - Min.Y) * (Max.Z - Min.Z)), 0.00001) Then _IsCharakteristickyVysek.x = True
                    End If
                    If AreEqual(CSng(Si.y), CSng(Se.y), 0.00001) And Si.y > 0 Then
                        If AreEqual(CSng(Si.y), CSng((Max.X - Min.X) * (Max.Z - Min.Z)), 0.00001) Then _IsCharakteristickyVysek.y = True
                    End If
                    If AreEqual(CSng(Si.z), CSng(Se.z), 0.00001) And Si.z > 0 Then
                        If AreEqual(CSng(Si.z), CSng((Max.Y - Min.Y) * (Max.X - Min.X)), 0.00001) Then _IsCharakteristickyVysek.z = True
                    End If
                End If
                ' When Length exceeds 1, an all-False vector is returned instead of the flags, so
                ' callers see at most one flagged axis.
                If _IsCharakteristickyVysek.Length > 1 Then
                    Return New bPseudoVector3D(False, False, False)
                Else
                    Return _IsCharakteristickyVysek
                End If
            End Get
        End Property

        ''' <summary>
        ''' Area of the flagged axis, checked in x, y, z order, or 1 when none is flagged. Each test
        ''' re-runs the IsCharakteristickyVysek getter. With the example above, S is 6.
        ''' </summary>
        Public ReadOnly Property S As Double
            Get
                Dim result As Double
                If IsCharakteristickyVysek.x Then
                    result = Si.x
                ElseIf IsCharakteristickyVysek.y Then
                    result = Si.y
                ElseIf IsCharakteristickyVysek.z Then
                    result = Si.z
                Else
                    result = 1
                End If
                Return result
            End Get
        End Property


        Public Property UlohaFullPath As String
            Get
                Return _UlohaFullPath
            End Get
            Set(ByVal value As String)
                _UlohaFullPath = value
            End Set
        End Property

        ''' <summary>
        ''' Shared fields belong to the type, so every MeshBlock3D instance sees the same values.
        ''' </summary>
        Private Shared bMappingExists As Boolean = False

        Public Shared _mapping As New TextureMapping

#Region "Tvorba výpočetních sítí"
        Public Sub CreateBasicMesh()
            Dim a As Integer = 0

            ' The block and boundary collections are prepared first, because their counts size
            ' every array below.
            Set_MeshBlockCollections()

            Dim b As Integer = collOfBlock3D.Count + collOfBoundary3D.Count
            ' With no blocks and no boundaries, the method returns before any BasicMesh array is
            ' created, and earlier arrays stay as they were.
            If Not b > 0 Then Return

            iMin(enObdobi.BasicMesh) = 0
            jMin(enObdobi.BasicMesh) = 0
            kMin(enObdobi.BasicMesh) = 0
            ' Each block or boundary adds two coordinates per axis, its min and its max. Example:
            ' b = 2 gives an upper bound of 3, so four entries, indices 0 to 3.
            iMax(enObdobi.BasicMesh) = b * 2 - 1
            jMax(enObdobi.BasicMesh) = b * 2 - 1
            kMax(enObdobi.BasicMesh) = b * 2 - 1
            X(enObdobi.BasicMesh) = New Double(iMax(enObdobi.BasicMesh)) {}
            Y(enObdobi.BasicMesh) = New Double(jMax(enObdobi.BasicMesh)) {}
            Z(enObdobi.BasicMesh) = New Double(kMax(enObdobi.BasicMesh)) {}

            Dim i As Integer
            Dim pMin, pMax As Point3D
            ' The collections are indexed from 1, while a indexes the arrays from 0 and advances
            ' by two per item.
            For i = 1 To collOfBlock3D.Count
                pMin = collOfBlock3D(i).Min
                pMax = collOfBlock3D(i).Max
                X(enObdobi.BasicMesh)(a) = pMin.X
                X(enObdobi.BasicMesh)(a + 1) = pMax.X
                Y(enObdobi.BasicMesh)(a) = pMin.Y
                Y(enObdobi.BasicMesh)(a + 1) = pMax.Y
                Z(enObdobi.BasicMesh)(a) = pMin.Z
                Z(enObdobi.BasicMesh)(a + 1) = pMax.Z
                a = a + 2
            Next

            Dim ib As Integer
            Dim bMin, bMax As Point3D
            ' Boundaries continue filling from where the blocks stopped, so both lists share one
            ' array per axis.
            For ib = 1 To collOfBoundary3D.Count
                bMin = collOfBoundary3D(ib).Min
                bMax = collOfBoundary3D(ib).Max
                X(enObdobi.BasicMesh)(a) = bMin.X
                X(enObdobi.BasicMesh)(a + 1) = bMax.X
                Y(enObdobi.BasicMesh)(a) = bMin.Y
                Y(enObdobi.BasicMesh)(a + 1) = bMax.Y
                Z(enObdobi.BasicMesh)(a) = bMin.Z
                Z(enObdobi.BasicMesh)(a + 1) = bMax.Z
                a = a + 2
            Next

            SortArray(X(enObdobi.BasicMesh), True)
            SortArray(Y(enObdobi.BasicMesh), True)
            SortArray(Z(enObdobi.BasicMesh), True)

            ' Upper bounds are re-read from the array lengths after sorting, so they follow
            ' whatever length SortArray leaves.
            iMax(enObdobi.BasicMesh) = X(enObdobi.BasicMesh).Length - 1
            jMax(enObdobi.BasicMesh) = Y(enObdobi.BasicMesh).Length - 1
            kMax(enObdobi.BasicMesh) = Z(enObdobi.BasicMesh).Length - 1

            ' Spacing arrays have one entry fewer than the coordinates. Entry a is the gap between
            ' coordinates a and a+1.
            dX(enObdobi.BasicMesh) = New Double(iMax(enObdobi.BasicMesh) - 1) {}
            dY(enObdobi.BasicMesh) = New Double(jMax(enObdobi.BasicMesh) - 1) {}
            dZ(enObdobi.BasicMesh) = New Double(kMax(enObdobi.BasicMesh) - 1) {}

            For a = 0 To iMax(enObdobi.BasicMesh) - 1
                dX(enObdobi.BasicMesh)(a) = X(enObdobi.BasicMesh)(a + 1) - X(enObdobi.BasicMesh)(a)
            Next
            Dim jj As Integer
            For jj = 0 To jMax(enObdobi.BasicMesh) - 1
                dY(enObdobi.BasicMesh)(jj) = Y(enObdobi.BasicMesh)(jj + 1) - Y(enObdobi.BasicMesh)(jj)
            Next
            Dim kk As Integer
            For kk = 0 To kMax(enObdobi.BasicMesh) - 1
                dZ(enObdobi.BasicMesh)(kk) = Z(enObdobi.BasicMesh)(kk + 1) - Z(enObdobi.BasicMesh)(kk)
            Next

            ' VB array bounds are upper indices, so this allocates (iMax+1)*(jMax+1)*(kMax+1)
            ' nodes, one at every coordinate triple.
            uzly(enObdobi.BasicMesh) = New Uzel3D(iMax(enObdobi.BasicMesh), jMax(enObdobi.BasicMesh), kMax(enObdobi.BasicMesh)) {}
            For a = iMin(enObdobi.BasicMesh) To iMax(enObdobi.BasicMesh)
                For j As Integer = jMin(enObdobi.BasicMesh) To jMax(enObdobi.BasicMesh)
                    For k As Integer = kMin(enObdobi.BasicMesh) To kMax(enObdobi.BasicMesh)
                        uzly(enObdobi.BasicMesh)(a, j, k) = New Uzel3D(X(enObdobi.BasicMesh)(a), Y(enObdobi.BasicMesh)(j), Z(enObdobi.BasicMesh)(k), pocetObdobiCelkem)
                    Next
                Next
            Next

            ' Group bounds and mesh parameters are set only after the node array exists.
            CommonFunctions.SetGroupMinMax(Me)
            SetMeshParametres(Me, enObdobi.BasicMesh)
            ' The stored volume is reset to 0 each time the basic mesh is rebuilt.
            _ObjemKonstrukce = 0

            ' Any pending warning is shown once and then cleared, so a later call does not repeat
            ' it.
            If WarningMessage <> "" Then Services.mbox(WarningMessage)
            WarningMessage = ""

            CommonFunctions.SetDistensibility(Me)
            CommonFunctions.SetLayerType(Me)

            ' Colour maps are built last, from the finished BasicMesh, in the sit view mode.
            CreateMV3dColorMaps(enObdobi.BasicMesh, enViewMode.sit)

        End Sub

        Public Property obdobi As enObdobi
            Get
                Return _obdobi
            End Get
            Set(ByVal value As enObdobi)
                _obdobi = value
            End Set
        End Property


        Public ReadOnly Property Stred As Point3D
            Get
                Dim a As Vector3D
                ' Midpoint of the bounding box. Example: Min (0,0,0) and Max (2,4,6) give (1,2,3).
                a = Max + Min
                a = a / 2
                Return a
            End Get
        End Property

#End Region

    End Class ' end class


End Namespace
