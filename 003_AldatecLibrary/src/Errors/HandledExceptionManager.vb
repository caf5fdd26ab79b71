Namespace Errors
    ''' <summary>
    ''' The error dialog LogError shows after logging a handled exception: what happened, how the
    ''' user is affected, what the user can do, and the exception's message.
    ''' </summary>
    Public Class HandledExceptionManager

        ''' <summary>
        ''' Each value the callers use names the first button, which is OK wherever OK is offered.
        ''' </summary>
        Public Enum UserErrorDefaultButton
            [Default]
            Button1
            Button_OK
        End Enum

        Public Shared Function ShowDialog(whatHappened As String, howUserAffected As String, whatUserCanDo As String, exceptionCaught As Exception,
                                          Optional buttons As MessageBoxButtons = MessageBoxButtons.OK,
                                          Optional icon As MessageBoxIcon = MessageBoxIcon.Exclamation,
                                          Optional defaultButton As UserErrorDefaultButton = UserErrorDefaultButton.Default) As DialogResult
            Dim text As New System.Text.StringBuilder()
            text.AppendLine(whatHappened).AppendLine()
            text.AppendLine("How this will affect you:").AppendLine(howUserAffected).AppendLine()
            text.AppendLine("What you can do about it:").AppendLine(whatUserCanDo)
            If exceptionCaught IsNot Nothing Then text.AppendLine().AppendLine("Details:").AppendLine(exceptionCaught.Message)
            Return MessageBox.Show(text.ToString(), Utils.AppName, buttons, icon, MessageBoxDefaultButton.Button1)
        End Function

    End Class
End Namespace
