Imports System.Net.Http

''' <summary>The screen opens signed in, with the settings of the user's store and hospital.</summary>
Public Class OpenScreenTests

    <Fact>
    Public Sub OpensSignedInWithTodayHospitalsIssuedByAndRights()
        Dim page = PageClient.SignedIn("U01", "ST01")
        ' The expected date uses the invariant culture to give the dd/MM/yyyy text the screen
        ' shows.
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture), page.Text("Div_Issue_Date"))
        ' The user's hospital H01 is selected, and another hospital is still listed.
        Assert.Contains("<option selected=""selected"" value=""H01"">City General Hospital</option>", page.Html)
        Assert.Contains("Riverside Hospital", page.Html)
        Assert.Equal("Anita Rao", page.Fields("txtIssuedBy"))
    End Sub

    <Fact>
    Public Sub DeleteAndPrintFollowTheUsersMenuRights()
        ' SlNo opens the saved issue 0000000001. U01 gets cancel and print enabled, U02 gets them
        ' disabled.
        Dim allowed = PageClient.SignedIn("U01", "ST01", "?SlNo=0000000001")
        Assert.Null(PageClient.Attribute(allowed.Tag("btnEntryCancel"), "disabled"))
        Assert.Null(PageClient.Attribute(allowed.Tag("btnPrint"), "disabled"))
        Dim refused = PageClient.SignedIn("U02", "ST01", "?SlNo=0000000001")
        Assert.NotNull(PageClient.Attribute(refused.Tag("btnEntryCancel"), "disabled"))
        Assert.NotNull(PageClient.Attribute(refused.Tag("btnPrint"), "disabled"))
    End Sub

    <Fact>
    Public Sub StoreOfAHospitalThatIsNoCentralStoreHasNoHospitalListNorIssuedBy()
        Dim page = PageClient.SignedIn("U02", "ST02")
        Assert.Equal("", page.Fields("txtIssuedBy"))
        Dim other = PageClient.SignedIn("U03", "ST12")
        ' For U03 at ST12 the hospital list is not rendered at all.
        Assert.DoesNotContain("id=""ddlHospital""", other.Html)
    End Sub

    <Fact>
    Public Sub RequestWithoutSessionIsSentToSignIn()
        Dim client As New PageClient()
        ' The client follows the redirect, so the final request URI is the sign-in page, and Html
        ' holds its form.
        Dim response As HttpResponseMessage = client.Send(New HttpRequestMessage(HttpMethod.Get, PageClient.ScreenPath))
        Assert.Contains("/Login.aspx?ReturnUrl=", response.RequestMessage.RequestUri.ToString())
        Assert.Contains("name=""store""", client.Html)
    End Sub
End Class
