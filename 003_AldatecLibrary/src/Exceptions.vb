''' <summary>
''' Formats an exception and its chain of inner exceptions as text. GetAllErrorDetails gives full
''' detail for each exception, and GetShortErrorDetails gives only the messages.
''' </summary>
Public Class Exceptions
    Public Shared Function GetAllErrorDetails(ByVal ex As Exception) As String
        ' Because sb is declared as Object, the AppendFormat and AppendLine calls are late-bound
        ' at run time.
        Dim sb As Object = New System.Text.StringBuilder

        sb.AppendFormat("{0}  was caught{1}", ex.GetType.FullName, Environment.NewLine)
        sb.AppendFormat("  Message= ""{0}""{1}", ex.Message, Environment.NewLine)
        sb.AppendFormat("  Source= ""{0}""{1}", ex.Source, Environment.NewLine)
        sb.AppendFormat("  StackTrace:{0}{1}", Environment.NewLine, ex.StackTrace)
        ' Walks the InnerException chain, adding a blank line between entries but none after the
        ' last. An exception with one inner exception yields two blocks, each with type, Message,
        ' Source and StackTrace.
        ex = ex.InnerException
        If ex IsNot Nothing Then
            sb.AppendLine()
            While ex IsNot Nothing
                sb.AppendFormat("InnerException: {0}{1}", ex.GetType.FullName, Environment.NewLine)
                sb.AppendFormat("  Message= ""{0}""{1}", ex.Message, Environment.NewLine)
                sb.AppendFormat("  Source= ""{0}""{1}", ex.Source, Environment.NewLine)
                sb.AppendFormat("  StackTrace:{0}{1}", Environment.NewLine, ex.StackTrace)
                ex = ex.InnerException
                If ex IsNot Nothing Then
                    sb.AppendLine()
                End If
            End While
        End If
        GetAllErrorDetails = sb.ToString
    End Function

    Public Shared Function GetShortErrorDetails(ByVal ex As Exception) As String
        Dim sb As Object = New System.Text.StringBuilder
        ' An exception with two nested inner exceptions yields three lines. The first starts with
        ' "First Error Message=", and each later line starts with "InnerException:" and ends with
        ' a period.
        sb.AppendFormat("First Error Message= {0}", ex.Message)
        ex = ex.InnerException
        If ex IsNot Nothing Then
            While ex IsNot Nothing
                sb.AppendFormat("{0}InnerException: {1}.", Environment.NewLine, ex.Message)
                ex = ex.InnerException
            End While
        End If
        GetShortErrorDetails = sb.ToString
    End Function
End Class
