''' <summary>
''' Pins Security.Encrypt to one fixed ciphertext, and checks that Decrypt returns the original
''' text.
''' </summary>
Public Class SecurityTests
    <Fact>
    Public Sub ActionIsEncryptedAsTheServerExpects()
        Assert.Equal("zb/tBYnlGxuiMggJo/Ni+A==", Security.Encrypt("check_license"))
        Assert.Equal("game_list", Security.Decrypt(Security.Encrypt("game_list")))
    End Sub
End Class
