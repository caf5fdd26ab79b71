Namespace Global._365.Attachment

    Public Class Utils

        Public Shared Function ConvertFile2Bytes(path As String) As Byte()
            ' Reads the whole file into memory at once; a missing path throws.
            Return IO.File.ReadAllBytes(path)
        End Function

    End Class

End Namespace
