' Stand-in for the licence library's Password.Generator, which these machines cannot have. It
' always refuses: Heslo never gives a password that a user can type or that can be stored
' beforehand, so no comparison with a registration password succeeds.
Namespace Password

    ''' <summary>
    ''' Registration password for the user's e-mail and the product. The stand-in returns a text
    ''' that begins with a NUL character and ends with a new GUID: never empty, never Nothing and
    ''' never the same twice.
    ''' </summary>
    Public Class Generator
        Public Function Heslo(ByVal email As String, ByVal produkt As String) As String
            Return ChrW(0) & Guid.NewGuid().ToString()
        End Function
    End Class

End Namespace
