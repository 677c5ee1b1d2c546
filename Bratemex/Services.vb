Imports System.IO
Imports System.Text

''' <summary>
''' Shared services of the program: messages to the user, errors written to the log, reading and
''' writing INI files, the Save As dialog and the version number.
''' </summary>
Public Module Services

#Region "Verze"
    ''' <summary>Set by MDIParent1.New.</summary>
    Public MajorVersion As Integer
    Public MinorVersion As Integer
    ''' <summary>The build number of the version counts days from this date.</summary>
    Public dateOfchangeOfMinorVersion As Date

    ''' <summary>
    ''' Major.Minor.Build, where Build is the number of days from the minor version change to the
    ''' build date of the program (the last write time of the executable).
    ''' </summary>
    Public ReadOnly Property Version As System.Version
        Get
            Dim build As Integer = 0
            Try
                build = (File.GetLastWriteTime(Application.ExecutablePath).Date - dateOfchangeOfMinorVersion.Date).Days
            Catch ex As Exception
            End Try
            Return New System.Version(MajorVersion, MinorVersion, Math.Max(0, build))
        End Get
    End Property
#End Region

#Region "Zprávy"
    Private ReadOnly Property Titulek As String
        Get
            Return Application.CompanyName & " " & Application.ProductName
        End Get
    End Property

    ''' <summary>Information message.</summary>
    Public Sub mbox(ByVal text As String)
        MessageBox.Show(text, Titulek, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>Information message over the given window.</summary>
    Public Sub mbox(ByVal owner As IWin32Window, ByVal text As String)
        MessageBox.Show(owner, text, Titulek, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>Warning (exclamation mark).</summary>
    Public Sub mboxEx(ByVal text As String)
        MessageBox.Show(text, Titulek, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>Error message.</summary>
    Public Sub mboxErr(ByVal text As String)
        MessageBox.Show(text, Titulek, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>Yes/No question.</summary>
    Public Function mboxq(ByVal text As String, Optional ByVal defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1) As DialogResult
        Return MessageBox.Show(text, Titulek, MessageBoxButtons.YesNo, MessageBoxIcon.Question, defaultButton)
    End Function

    ''' <summary>Yes/No question with a warning icon.</summary>
    Public Function mboxQEx(ByVal text As String) As DialogResult
        Return MessageBox.Show(text, Titulek, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

    ''' <summary>Asks for a text; returns what was typed ("" when cancelled).</summary>
    Public Function mboxIn(ByVal prompt As String, Optional ByVal defaultText As String = "") As String
        Return Interaction.InputBox(prompt, Titulek, defaultText)
    End Function
#End Region

#Region "Chyby"
    ''' <summary>
    ''' Writes the error to the log (My.Settings.LogFilePath) and tells the user. The second
    ''' parameter is the log path or another note of where the error arose; a note is written
    ''' with the error.
    ''' </summary>
    Public Sub gShowError(ByVal ex As Exception, Optional ByVal kde As String = "", Optional ByVal uzivatel As String = "", Optional ByVal metoda As String = "", Optional ByVal bBezHlaseni As Boolean = False)
        Dim logFilePath As String = My.Settings.LogFilePath
        Dim zapsano As Boolean = False
        If logFilePath <> "" Then
            Try
                Dim sb As New StringBuilder
                sb.AppendLine("----- " & Now.ToString("yyyy-MM-dd HH:mm:ss") & "  " & Application.ProductName & " " & Version.ToString())
                If uzivatel <> "" Then sb.AppendLine("User: " & uzivatel)
                If kde <> "" AndAlso kde <> logFilePath Then sb.AppendLine("Where: " & kde)
                If metoda <> "" Then sb.AppendLine("Method: " & metoda)
                sb.AppendLine(ex.ToString())
                Directory.CreateDirectory(Path.GetDirectoryName(logFilePath))
                File.AppendAllText(logFilePath, sb.ToString(), Encoding.UTF8)
                zapsano = True
            Catch ex2 As Exception
            End Try
        End If
        If Not bBezHlaseni Then
            mboxErr(ex.Message & If(zapsano, vbNewLine & vbNewLine & logFilePath, ""))
        End If
    End Sub
#End Region

#Region "INI"
    ' Plain text INI files: [section] and key=value lines.

    Private Function NactiRadky(ByVal iniPath As String, ByRef kodovani As Encoding) As List(Of String)
        Dim radky As New List(Of String)
        kodovani = Encoding.Unicode
        If Not File.Exists(iniPath) Then Return radky
        Using sr As New StreamReader(iniPath, Encoding.Default, True)
            Do While sr.Peek() >= 0
                radky.Add(sr.ReadLine())
            Loop
            kodovani = sr.CurrentEncoding
        End Using
        Return radky
    End Function

    Private Function JeSekce(ByVal radek As String, ByRef jmeno As String) As Boolean
        Dim r As String = radek.Trim()
        If r.StartsWith("[") AndAlso r.EndsWith("]") Then
            jmeno = r.Substring(1, r.Length - 2).Trim()
            Return True
        End If
        Return False
    End Function

    Private Function JeKlic(ByVal radek As String, ByRef klic As String, ByRef hodnota As String) As Boolean
        Dim r As String = radek.Trim()
        Dim i As Integer = r.IndexOf("="c)
        If i <= 0 OrElse r.StartsWith(";") Then Return False
        klic = r.Substring(0, i).Trim()
        hodnota = r.Substring(i + 1).Trim()
        Return True
    End Function

    ''' <summary>Returns the keys of the section separated by NUL ("" when there is no such section).</summary>
    Public Function INIRead(ByVal iniPath As String, ByVal sekce As String) As String
        Dim kod As Encoding = Nothing
        Dim klice As New List(Of String)
        Dim jmeno As String = "", klic As String = "", hodnota As String = ""
        Dim vSekci As Boolean = False
        For Each radek As String In NactiRadky(iniPath, kod)
            If JeSekce(radek, jmeno) Then
                vSekci = String.Equals(jmeno, sekce, StringComparison.OrdinalIgnoreCase)
            ElseIf vSekci AndAlso JeKlic(radek, klic, hodnota) Then
                klice.Add(klic)
            End If
        Next
        Return String.Join(vbNullChar, klice)
    End Function

    ''' <summary>Returns the value of the key in the section, or the default when the key is missing.</summary>
    Public Function INIRead(ByVal iniPath As String, ByVal sekce As String, ByVal klicHledany As String, Optional ByVal vychozi As String = "") As String
        Dim kod As Encoding = Nothing
        Dim jmeno As String = "", klic As String = "", hodnota As String = ""
        Dim vSekci As Boolean = False
        For Each radek As String In NactiRadky(iniPath, kod)
            If JeSekce(radek, jmeno) Then
                vSekci = String.Equals(jmeno, sekce, StringComparison.OrdinalIgnoreCase)
            ElseIf vSekci AndAlso JeKlic(radek, klic, hodnota) AndAlso String.Equals(klic, klicHledany, StringComparison.OrdinalIgnoreCase) Then
                Return hodnota
            End If
        Next
        Return vychozi
    End Function

    ''' <summary>Writes (or overwrites) the key in the section; returns whether the write succeeded.</summary>
    Public Function INIWrite(ByVal iniPath As String, ByVal sekce As String, ByVal klicZapisovany As String, ByVal hodnotaZapisovana As String) As Boolean
        Try
            Dim kod As Encoding = Nothing
            Dim radky As List(Of String) = NactiRadky(iniPath, kod)
            Dim jmeno As String = "", klic As String = "", hodnota As String = ""
            Dim novyRadek As String = klicZapisovany & "=" & hodnotaZapisovana
            Dim konecSekce As Integer = -1
            Dim vSekci As Boolean = False
            Dim hotovo As Boolean = False
            For i As Integer = 0 To radky.Count - 1
                If JeSekce(radky(i), jmeno) Then
                    If vSekci Then Exit For
                    vSekci = String.Equals(jmeno, sekce, StringComparison.OrdinalIgnoreCase)
                    If vSekci Then konecSekce = i + 1
                ElseIf vSekci Then
                    If JeKlic(radky(i), klic, hodnota) AndAlso String.Equals(klic, klicZapisovany, StringComparison.OrdinalIgnoreCase) Then
                        radky(i) = novyRadek
                        hotovo = True
                        Exit For
                    End If
                    If radky(i).Trim() <> "" Then konecSekce = i + 1
                End If
            Next
            If Not hotovo Then
                If konecSekce < 0 Then
                    radky.Add("[" & sekce & "]")
                    radky.Add(novyRadek)
                Else
                    radky.Insert(konecSekce, novyRadek)
                End If
            End If
            File.WriteAllLines(iniPath, radky, kod)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Save As dialog; returns the chosen path, or "" when the user cancels it.
    ''' </summary>
    Public Function SaveAs(ByVal initialDirectory As String, ByVal filter As String, Optional ByVal fileName As String = Nothing) As String
        Using dlg As New SaveFileDialog
            dlg.InitialDirectory = initialDirectory
            dlg.Filter = filter
            dlg.AddExtension = True
            If fileName IsNot Nothing Then dlg.FileName = fileName
            If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
        End Using
        Return ""
    End Function

End Module
