Public Class PasswordTests
    'The log-on and the Users screen store encode_password's result and compare through decode_password.
    <Fact>
    Public Sub Password_comes_back_as_it_went_in()
        Dim sEncoded As String = "", bBad As Boolean
        Star.encode_password("Secret 9!", sEncoded, bBad)
        Assert.False(bBad)
        Assert.NotEqual("Secret 9!", sEncoded)
        Assert.Equal("Secret 9!", Star.decode_password(sEncoded))
    End Sub
End Class
