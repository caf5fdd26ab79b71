' Holds a token with expiry tracking and scope checking, plus plain property bags for search
' results, created-folder responses and a body that carries a parent reference id.
Imports System.Collections.Generic

Public Class SharepointToken
    Private valid_to As Date?

    Public Property access_token As String
    Public Property refresh_token As String
    Public Property expires_in As Int16
        Set(value As Int16)
            _expires_in = value
            ' The expiry is set 30 seconds early, so expires_in 3600 leaves the token valid for
            ' 3570 seconds after assignment. Int16 caps the value at 32767.
            valid_to = Date.UtcNow.AddSeconds(_expires_in - 30)
        End Set
        Get
            Return _expires_in
        End Get
    End Property

    Private _expires_in As Int16
    Public Property scope As String

    Public Function hasFullSharePointPermission() As Boolean
        If String.IsNullOrEmpty(scope) Then
            Return False
        End If
        ' Scopes are split on single spaces and matched exactly, with case mattering.
        Return scope.Split(New Char() {" "c}).Contains("Files.ReadWrite.All")
    End Function

    Public ReadOnly Property isExpired As Boolean
        Get
            ' A token whose expires_in was never assigned always counts as expired.
            If Not valid_to.HasValue Then Return True
            Return Date.UtcNow > valid_to
        End Get
    End Property
End Class

Public Class SharepointSearchResponse
    Public Property value As List(Of SharepoinSearchResult)
End Class

Public Class SharepoinSearchResult

    Public Property id As String
    Public Property name As String
    Public Property displayName As String

End Class

Public Class SharepointCreateFolderResponse
    Public Property id As String
    Public Property name As String
End Class

Public Class ChangeFileFolderModel
    Public Property parentReference As ChangeFileFolder
End Class

Public Class ChangeFileFolder
    Public Property id As String
End Class
