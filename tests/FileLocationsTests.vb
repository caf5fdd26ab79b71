' The SharePoint token model of part 001: the expiry margin and the permission scope.
Public Class SharepointTokenTests

    <Fact>
    Public Sub TokenWithoutExpiryIsExpiredAndFreshOneIsNot()
        Dim token As New SharepointToken()
        Assert.True(token.isExpired)
        token.expires_in = 3600
        Assert.False(token.isExpired)
        token.expires_in = 10
        Assert.True(token.isExpired)
    End Sub

    <Fact>
    Public Sub OnlyTheExactScopeEntryGivesFullPermission()
        Assert.False(New SharepointToken().hasFullSharePointPermission())
        Assert.False(New SharepointToken With {.scope = "Files.ReadWrite.AllX Sites.Read"}.hasFullSharePointPermission())
        Assert.True(New SharepointToken With {.scope = "Sites.Read Files.ReadWrite.All"}.hasFullSharePointPermission())
    End Sub

End Class
