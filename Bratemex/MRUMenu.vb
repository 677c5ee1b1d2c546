Imports Microsoft.Win32

Namespace MyControls

    ''' <summary>
    ''' Submenu of recently opened files. The list is kept in the registry
    ''' (HKCU\Software\company\product\MRU, values File1, File2, ...), the newest file first.
    ''' </summary>
    Public Class MRUMenu

        ''' <summary>
        ''' Lets a MruError handler tell which operation failed; Load and Save both catch every
        ''' exception and raise this event instead of throwing.
        ''' </summary>
        Public Enum MruErrorType
            Load
            Save
        End Enum

        ''' <summary>An error loading or saving the list.</summary>
        Public Class MruException
            Inherits Exception

            Public Sub New(ByVal errorType As MruErrorType, ByVal message As String, ByVal innerException As Exception)
                MyBase.New(message, innerException)
                Me.ErrorType = errorType
            End Sub

            Public ReadOnly Property ErrorType As MruErrorType
        End Class

        Public Event mruItemClick(ByVal mruPath As String)
        Public Event MruError(ByVal ex As MruException)

        Private ReadOnly menu As ToolStripMenuItem
        ''' <summary>
        ''' Paths in order, newest first; AddItem and the MaxItems setter keep the count at
        ''' _maxItems or less.
        ''' </summary>
        Private ReadOnly soubory As New List(Of String)
        Private _maxItems As Integer = 10
        Private clearText As String = ""
        Private bShowClear As Boolean = False

        ''' <summary>
        ''' Builds the submenu while the list is still empty, which leaves it disabled; the registry
        ''' is read only when Load is called.
        ''' </summary>
        Public Sub New(ByVal mruMenuItem As ToolStripMenuItem, ByVal ownerForm As Form)
            menu = mruMenuItem
            Obnov()
        End Sub

        Private ReadOnly Property KlicRegistru As String
            Get
                ' The key path comes from the application's company and product names, so each
                ' product keeps its own list under HKEY_CURRENT_USER.
                Return "Software\" & Application.CompanyName & "\" & Application.ProductName & "\MRU"
            End Get
        End Property

        Public Property MaxItems As Integer
            Get
                Return _maxItems
            End Get
            Set(ByVal value As Integer)
                ' Values below 1 become 1. Shrinking drops entries from the end, so ten files with
                ' MaxItems = 4 keep the four newest.
                _maxItems = Math.Max(1, value)
                If soubory.Count > _maxItems Then soubory.RemoveRange(_maxItems, soubory.Count - _maxItems)
                Obnov()
            End Set
        End Property

        ''' <summary>Whether the submenu ends with an item (with this text) that clears the list.</summary>
        Public Property ShowClearRecent(ByVal text As String) As Boolean
            Get
                Return bShowClear
            End Get
            Set(ByVal value As Boolean)
                ' The text is stored even when value is False. Obnov shows the clear item only
                ' while the list has entries.
                clearText = text
                bShowClear = value
                Obnov()
            End Set
        End Property

        ''' <summary>Puts the file first in the list (one already listed moves up).</summary>
        Public Sub AddItem(ByVal path As String)
            ' The comparison ignores case, so "C:\A.txt" and "c:\a.txt" count as one file and only
            ' the new spelling stays.
            soubory.RemoveAll(Function(s) String.Equals(s, path, StringComparison.OrdinalIgnoreCase))
            soubory.Insert(0, path)
            If soubory.Count > _maxItems Then soubory.RemoveRange(_maxItems, soubory.Count - _maxItems)
            Obnov()
        End Sub

        Public Sub Load()
            Try
                soubory.Clear()
                ' OpenSubKey returns Nothing when the key is absent, which leaves the list empty.
                Using klic As RegistryKey = Registry.CurrentUser.OpenSubKey(KlicRegistru)
                    If klic IsNot Nothing Then
                        ' Reading stops at the first missing value. With File1, File2 and File4
                        ' present, only two paths load; an empty string is skipped but reading
                        ' goes on.
                        For i As Integer = 1 To _maxItems
                            Dim s As String = TryCast(klic.GetValue("File" & i), String)
                            If s Is Nothing Then Exit For
                            If s <> "" Then soubory.Add(s)
                        Next
                    End If
                End Using
            Catch ex As Exception
                RaiseEvent MruError(New MruException(MruErrorType.Load, "The recent file list could not be loaded.", ex))
            End Try
            ' Runs after a failure too, so the menu shows whatever was read before the error.
            Obnov()
        End Sub

        Public Sub Save()
            Try
                ' Deleting the key first removes values past the current count, so a list that
                ' shrank from five to three leaves no File4 or File5.
                Registry.CurrentUser.DeleteSubKeyTree(KlicRegistru, False)
                Using klic As RegistryKey = Registry.CurrentUser.CreateSubKey(KlicRegistru)
                    For i As Integer = 0 To soubory.Count - 1
                        klic.SetValue("File" & (i + 1), soubory(i))
                    Next
                End Using
            Catch ex As Exception
                RaiseEvent MruError(New MruException(MruErrorType.Save, "The recent file list could not be saved.", ex))
            End Try
        End Sub

        ''' <summary>Rebuilds the submenu items from the list.</summary>
        Private Sub Obnov()
            If menu Is Nothing Then Exit Sub
            menu.DropDownItems.Clear()
            For i As Integer = 0 To soubory.Count - 1
                Dim cesta As String = soubory(i)
                ' The leading "&" makes the number the access key, and ampersands in the path are
                ' doubled so they show literally.
                Dim polozka As New ToolStripMenuItem("&" & (i + 1) & " " & cesta.Replace("&", "&&"))
                ' cesta is declared inside the loop, so each handler captures its own path rather
                ' than the last one.
                AddHandler polozka.Click, Sub(sender As Object, e As EventArgs) RaiseEvent mruItemClick(cesta)
                menu.DropDownItems.Add(polozka)
            Next
            If bShowClear AndAlso soubory.Count > 0 Then
                menu.DropDownItems.Add(New ToolStripSeparator)
                Dim vymazat As New ToolStripMenuItem(clearText)
                AddHandler vymazat.Click, Sub(sender As Object, e As EventArgs)
                                              ' Only the in-memory list and the menu are cleared;
                                              ' the registry keeps the old list until Save runs.
                                              soubory.Clear()
                                              Obnov()
                                          End Sub
                menu.DropDownItems.Add(vymazat)
            End If
            menu.Enabled = soubory.Count > 0
        End Sub
    End Class

End Namespace
