' Supplies a WPF hit-test filter that skips WireFrame and texty visuals and their children.
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports Petzold.Media3D

Module CommonFunctions


    Public Function MyHitTestFilter(ByVal o As System.Windows.DependencyObject) As HitTestFilterBehavior
        ' This is an exact type match, so subclasses are still tested.
        If o.GetType Is GetType(WireFrame) Or o.GetType Is GetType(texty) Then
            Return HitTestFilterBehavior.ContinueSkipSelfAndChildren
        Else
            Return HitTestFilterBehavior.Continue
        End If
    End Function


End Module
