Imports System.IO
Imports PdfSharp.Fonts

''' <summary>
''' Font resolving for MigraDoc 6 (PDFsharp Core build), which does not read the system's fonts by
''' itself. Finds the families the styles name (Styles.DefineStyles: Arial) among the TrueType files
''' installed on the machine: the Windows fonts folder, on Linux the fontconfig folders
''' (/usr/share/fonts ...). Where the family is missing, Liberation Sans (Arial's metrics, Debian
''' fonts-liberation) and then DejaVu Sans (fonts-dejavu-core) stand in. Tisk.aw registers it once.
''' </summary>
Friend Class FontResolver
    Implements IFontResolver

    Private Shared ReadOnly FallbackFamilies As String() = {"Liberation Sans", "DejaVu Sans"}

    ''' <summary>
    ''' "family|bold|italic" (family in lower case) → path of the font file. Filled on first use.
    ''' </summary>
    Private faces As Dictionary(Of String, String)

    Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        If faces Is Nothing Then faces = ScanFontFiles()
        For Each family As String In {familyName}.Concat(FallbackFamilies)
            Dim key As String = family.ToLowerInvariant & "|"
            Dim path As String = Nothing
            ' The exact face first, then the bold or the italic face, then the regular one; what
            ' the chosen face lacks PDFsharp simulates.
            For Each face As Boolean() In {New Boolean() {bold, italic}, New Boolean() {bold, False}, New Boolean() {False, italic}, New Boolean() {False, False}}
                If faces.TryGetValue(key & face(0) & "|" & face(1), path) Then
                    Return New FontResolverInfo(path, bold And Not face(0), italic And Not face(1))
                End If
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The face name is the font file's path.
    ''' </summary>
    Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
        Return File.ReadAllBytes(faceName)
    End Function

    Private Shared Function ScanFontFiles() As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        Dim home As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        Dim dirs As String() = {Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "/usr/share/fonts", "/usr/local/share/fonts", Path.Combine(home, ".fonts"), Path.Combine(home, ".local/share/fonts")}
        For Each dir As String In dirs.Distinct
            If dir = "" OrElse Not Directory.Exists(dir) Then Continue For
            For Each file As String In Directory.GetFiles(dir, "*", SearchOption.AllDirectories)
                If Not file.EndsWith(".ttf", StringComparison.OrdinalIgnoreCase) Then Continue For
                Try
                    Dim key As String = ReadFaceKey(file)
                    If key IsNot Nothing AndAlso Not result.ContainsKey(key) Then result.Add(key, file)
                Catch ex As IOException
                    ' a file that cannot be read is not offered
                End Try
            Next
        Next
        Return result
    End Function

    ''' <summary>
    ''' Reads the family name (name table, name ID 1) and the bold and italic bits (head table,
    ''' macStyle) of a TrueType file into the key of the faces dictionary.
    ''' </summary>
    Private Shared Function ReadFaceKey(file As String) As String
        Using r As New BinaryReader(New FileStream(file, FileMode.Open, FileAccess.Read))
            Dim U16 = Function() CInt(r.ReadByte) << 8 Or r.ReadByte
            Dim U32 = Function() CLng(U16()) << 16 Or U16()
            r.BaseStream.Position = 4
            Dim numTables As Integer = U16()
            Dim nameOffset As Long = -1, headOffset As Long = -1
            For i As Integer = 0 To numTables - 1
                r.BaseStream.Position = 12 + 16 * i
                Dim tag As String = New String(r.ReadChars(4))
                r.BaseStream.Position += 4
                If tag = "name" Then nameOffset = U32()
                If tag = "head" Then headOffset = U32()
            Next
            If nameOffset < 0 OrElse headOffset < 0 Then Return Nothing

            r.BaseStream.Position = headOffset + 44
            Dim macStyle As Integer = U16()

            r.BaseStream.Position = nameOffset + 2
            Dim count As Integer = U16(), storage As Long = nameOffset + U16()
            Dim family As String = Nothing
            For i As Integer = 0 To count - 1
                r.BaseStream.Position = nameOffset + 6 + 12 * i
                Dim platform As Integer = U16(), encoding As Integer = U16(), language As Integer = U16(), nameId As Integer = U16()
                Dim length As Integer = U16(), offset As Integer = U16()
                ' Windows platform, Unicode BMP, English (United States): UTF-16 big endian
                If nameId = 1 AndAlso platform = 3 AndAlso encoding = 1 AndAlso language = &H409 Then
                    r.BaseStream.Position = storage + offset
                    family = System.Text.Encoding.BigEndianUnicode.GetString(r.ReadBytes(length))
                    Exit For
                End If
            Next
            If family Is Nothing Then Return Nothing
            Return family.ToLowerInvariant & "|" & CBool(macStyle And 1) & "|" & CBool(macStyle And 2)
        End Using
    End Function
End Class
