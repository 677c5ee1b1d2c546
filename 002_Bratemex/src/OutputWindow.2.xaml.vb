Imports Meta.Numerics.Matrices
Imports System.Windows.Media.Media3D
Imports System.Security.Permissions
Imports Bratemex.Services

Partial Public Class OutputWindow
    Inherits System.Windows.Window
    Implements IDisposable

#Region "Windows form designer"

#End Region



End Class
