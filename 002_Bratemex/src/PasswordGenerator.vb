Imports System.Security.Cryptography
Imports System.Text

Namespace Password

    ''' <summary>
    ''' Registration password for the user's e-mail and the product. It is derived by SHA-256 from
    ''' the e-mail (trimmed, lower case) and the product name, and written as four groups of five
    ''' characters.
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
