' Reads a key's current state through the Win32 GetKeyState call and returns it as an immutable
' KeyStateInfo value holding the key, its pressed flag and its toggled flag.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Public Class KeyboardInfo
    ''' <summary>
    ''' The private constructor means the class only exposes shared members.
    ''' </summary>
    Private Sub New()
    End Sub
    <DllImport("user32", EntryPoint:="GetKeyState")> _
    Private Shared Function GetKeyState(ByVal vKey As Integer) As Short
    End Function

    Public Shared Function GetKeyState(ByVal key As Keys) As KeyStateInfo
        Dim state As Short = GetKeyState(CInt(key))
        ' On little-endian machines bytes(0) holds the low byte, which carries the toggle bit, and
        ' bytes(1) holds the high byte, which carries the down bit, so &H8001 yields both flags
        ' True.
        Dim bytes() As Byte = BitConverter.GetBytes(state)
        Dim toggled As Boolean = bytes(0) > 0
        Dim pressed As Boolean = bytes(1) > 0
        Return New KeyStateInfo(key, pressed, toggled)
    End Function
End Class
Public Structure KeyStateInfo


    Public Shared ReadOnly Property [Default]() As KeyStateInfo
        Get
            Return New KeyStateInfo(Keys.None, False, False)
        End Get
    End Property

    Private _key As Keys
    Private _isPressed As Boolean
    Private _isToggled As Boolean

    Public ReadOnly Property Key() As Keys
        Get
            Return _key
        End Get
    End Property

    Public ReadOnly Property IsPressed() As Boolean
        Get
            Return _isPressed
        End Get
    End Property

    Public ReadOnly Property IsToggled() As Boolean
        Get
            Return _isToggled
        End Get
    End Property

    Public Sub New(ByVal key As Keys, ByVal ispressed As Boolean, ByVal istoggled As Boolean)
        _key = key
        _isPressed = ispressed
        _isToggled = istoggled
    End Sub
End Structure
