Namespace My
    Partial Class MyApplication
        ''' <summary>
        ''' The local user's application data folder (the same as Application.LocalUserAppDataPath).
        ''' </summary>
        Public ReadOnly Property LocalUserAppDataPath As String
            Get
                Return System.Windows.Forms.Application.LocalUserAppDataPath
            End Get
        End Property

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            If System.AppDomain.CurrentDomain.DomainManager IsNot Nothing AndAlso System.AppDomain.CurrentDomain.DomainManager.ToString.Contains("VSHost") Then
                ' if debugging, do not reset settings
            Else
                If My.Settings.PendingUpgrade <> "" Then
                    My.Forms.MDIParent1.DoUpgrade()
                End If
            End If

            ' Only the first argument is opened.
            If e.CommandLine.Count > 0 Then
                Dim FileName As String = e.CommandLine.Item(0)
                ' Startup runs before the main form is shown, so it is shown here before the file
                ' opens into it.
                My.Forms.MDIParent1.Show()
                My.Forms.MDIParent1.OpenFile(FileName)
            End If
        End Sub

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            'incoming files are passed here - for example user launches the app
            'by clicking on the file in MS Windows while the app is already running
            Try
                ' A second launch with no file argument makes Item(0) throw; the Catch ignores it
                ' and opens nothing.
                Dim OpenFileName As String = e.CommandLine.Item(0)
                My.Forms.MDIParent1.OpenFile(OpenFileName)
            Catch ex As System.Exception

            End Try
        End Sub

        Private Sub MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' Keeps the application running after the error is reported, instead of closing it.
            e.ExitApplication = False
            Services.gShowError(e.Exception, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
        End Sub

    End Class

End Namespace
