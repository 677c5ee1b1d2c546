Imports System.Security.Cryptography
Imports System.Text

Namespace Password

    ''' <summary>
    ''' Registrační heslo k e-mailu uživatele a produktu. Heslo je odvozeno hašem SHA-256 z
    ''' e-mailu (bez mezer na okrajích, malými písmeny) a názvu produktu a zapsáno jako čtyři
    ''' skupiny po pěti znacích.
    ''' </summary>
    Public Class Generator
        Private Const Znaky As String = "ABCDEFGHJKLMNPQRSTUVWXYZ23456789"

        Public Function Heslo(ByVal email As String, ByVal produkt As String) As String
            Dim vstup As String = (If(email, "").Trim().ToLowerInvariant()) & "|" & If(produkt, "")
            Dim hash As Byte()
            Using sha As SHA256 = SHA256.Create()
                hash = sha.ComputeHash(Encoding.UTF8.GetBytes(vstup))
            End Using
            Dim sb As New StringBuilder
            For i As Integer = 0 To 19
                If i > 0 AndAlso i Mod 5 = 0 Then sb.Append("-"c)
                sb.Append(Znaky(hash(i) Mod Znaky.Length))
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace
