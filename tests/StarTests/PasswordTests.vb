Public Class PasswordTests
    'The log-on and the Users screen store encode_password's result and compare through decode_password.
    <Theory>
    <InlineData("a")>
    <InlineData("Secret 99!")>
    <InlineData("~z A 0")>
    Public Sub Password_comes_back_as_it_went_in(ByVal sPassword As String)
        Dim sEncoded As String = "", bBad As Boolean
        Star.encode_password(sPassword, sEncoded, bBad)
        Assert.False(bBad)
        Assert.NotEqual(sPassword, sEncoded)
        Assert.Equal(sPassword, Star.decode_password(sEncoded))
    End Sub
End Class
