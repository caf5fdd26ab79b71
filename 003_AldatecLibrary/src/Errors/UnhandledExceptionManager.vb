Namespace Errors
    Public Class UnhandledExceptionManager

        ''' <summary>
        ''' The full text of an exception for an error report: type, message, source and stack
        ''' trace of the exception and of each inner exception.
        ''' </summary>
        Public Shared Function ExceptionToString(ex As Exception) As String
            Dim text As New System.Text.StringBuilder()
            Dim level As Integer = 0
            While ex IsNot Nothing
                If level > 0 Then text.AppendLine().AppendLine("(Inner Exception)")
                text.AppendLine("Exception Type: " & ex.GetType().FullName)
                text.AppendLine("Message: " & ex.Message)
                text.AppendLine("Source: " & ex.Source)
                text.AppendLine("Stack Trace:").AppendLine(ex.StackTrace)
                ex = ex.InnerException
                level += 1
            End While
            Return text.ToString()
        End Function

    End Class
End Namespace
