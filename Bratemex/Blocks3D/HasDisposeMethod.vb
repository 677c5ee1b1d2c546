' Holds a file stream opened at construction and closes it when Dispose is called, following the
' IDisposable pattern.
Namespace Blocks3D
Public Class HasDisposeMethod
    Implements IDisposable
    Private newFile As IO.FileStream = New IO.FileStream("c:\temp.txt", IO.FileMode.Open)

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then newFile.Close()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
End Namespace
