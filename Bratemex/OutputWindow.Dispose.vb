Imports Meta.Numerics.Matrices
Imports System.Windows.Media.Media3D
Imports System.Security.Permissions
Imports Bratemex.Services

Partial Public Class OutputWindow
    Inherits System.Windows.Window
    Implements IDisposable

#Region "Windows form designer"

    Private bDisposed As Boolean

    ''' <summary>
    ''' Closes the window for good (OutputWindow_Closing otherwise only hides it) and releases the
    ''' key timer, the help panel and the model.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If bDisposed Then Return
        bDisposed = True
        timerCaptureKeyDown.Dispose()
        help.Dispose()
        MeshBlock1.Dispose()
        Close()
    End Sub

#End Region



End Class
