' Reports errors to the Bugsnag tracker, and in one overload also shows an error dialog to the
' user. Each Write overload builds a new client through NewClient and sends one notification.
' NewClient reads the API key and the optional endpoint from application settings each time it is
' called. Every overload catches any exception raised while reporting, so a failed report never
' reaches the caller. The dialog overload reports first and then returns the user's choice from
' HandledExceptionManager.ShowDialog.
Imports Bugsnag

Namespace Errors
    Public Class LogError

        Const APP_KEY As String = "YOUR_BUGSNAG_API_KEY"

        ''' <summary>
        ''' The appSettings keys "Bugsnag.ApiKey" and "Bugsnag.Endpoint" replace the key above and the
        ''' tracker's default address.
        ''' </summary>
        Private Shared Function NewClient() As Bugsnag.Client
            ' An empty ApiKey setting falls back to APP_KEY. The setting is read twice, once to
            ' test it and once to use it.
            Dim config As New Bugsnag.Configuration(If(Utils.ReadConfig("Bugsnag.ApiKey") <> "", Utils.ReadConfig("Bugsnag.ApiKey"), APP_KEY))
            ' New Uri throws on a malformed endpoint setting, and the Try block in each caller
            ' absorbs that.
            If Utils.ReadConfig("Bugsnag.Endpoint") <> "" Then config.Endpoint = New Uri(Utils.ReadConfig("Bugsnag.Endpoint"))
            Return New Bugsnag.Client(config)
        End Function

        Public Shared Sub Write(errorMessage As String)
            Try
                Dim session As Bugsnag.Client = NewClient()
                ' The new Exception is never thrown, so the text is sent without a stack trace.
                session.Notify(New Exception(errorMessage))
                session = Nothing
            Catch ex As Exception
            End Try
        End Sub
        Public Shared Sub Write(e As Exception)
            Try
                Dim session As Bugsnag.Client = NewClient()
                session.Notify(e)
                session = Nothing
            Catch ex As Exception
            End Try
        End Sub
        Public Shared Sub Write(message As String, exceptionCaught As Exception)
            Try
                ' The caught exception is flattened into text after the message, so the tracker
                ' receives a plain Exception, not the original exception type.
                Dim fullMsg = message & Environment.NewLine & UnhandledExceptionManager.ExceptionToString(exceptionCaught)
                Dim session As Bugsnag.Client = NewClient()
                session.Notify(New Exception(CStr(fullMsg)))
                session = Nothing
            Catch ex As Exception
            End Try
        End Sub

        Public Shared Function Write(ByVal strWhatHappened As String,
                                    ByVal strHowUserAffected As String,
                                    ByVal strWhatUserCanDo As String,
                                    ByVal exceptionCaught As Exception,
                                    Optional ByVal Buttons As System.Windows.Forms.MessageBoxButtons = System.Windows.Forms.MessageBoxButtons.OK,
                                    Optional ByVal Icon As System.Windows.Forms.MessageBoxIcon = System.Windows.Forms.MessageBoxIcon.Exclamation,
                                    Optional ByVal DefaultButton As HandledExceptionManager.UserErrorDefaultButton = HandledExceptionManager.UserErrorDefaultButton.Default) As System.Windows.Forms.DialogResult

            Try
                Write(exceptionCaught) 'error message to logfile

                ' If logging or the dialog throws, the empty Catch falls through and the function
                ' returns the default DialogResult, which is None.
                Return HandledExceptionManager.ShowDialog(strWhatHappened, strHowUserAffected, strWhatUserCanDo, exceptionCaught, Buttons, Icon, DefaultButton)
            Catch
            End Try
        End Function


    End Class
End Namespace
