'Each job of the damage page through the started site, as a user drives it
Public Class SiteTests

    <Fact>
    Public Sub PageOpensAfterSignInWithTodayAsEntryDate()
        Dim site As New SiteClient
        site.Open(SiteClient.PagePath)
        Assert.Equal("/Login.aspx", site.Url.AbsolutePath)
        site.SignIn("1")
        Assert.Equal(SiteClient.PagePath, site.Url.AbsolutePath)
        Assert.Contains("<label id=""lblvisitdate"">" & Date.Today.ToString("dd/MM/yyyy") & "</label>", site.Html)
        Assert.Contains("<th style=""width:10%"">Damage Qty</th>", site.Html)
        Assert.Contains("$txtITEMS", site.Html)
    End Sub
End Class
