''' <summary>View a saved issue, cancel it, start a new one.</summary>
Public Class SavedIssueTests
    ''' <summary>
    ''' Every test starts from a freshly reset database, so stock figures such as the 50 units of
    ''' IT002 batch G0001 in ST01 hold at the start of each test.
    ''' </summary>
    Public Sub New()
        TestDb.Reset()
    End Sub

    ''' <summary>
    ''' The reason goes into the hidden remark field before the delete button is posted, so the
    ''' server reads both from the same post.
    ''' </summary>
    Public Shared Function Cancel(ByVal page As PageClient, ByVal reason As String) As String
        page.Fields("hdnremark") = reason
        Return page.Post("btDelete")
    End Function

    <Fact>
    Public Sub ViewsASavedIssueWithItsLines()
        Dim page = PageClient.SignedIn("U01", "ST01", "?SlNo=0000000001")
        Assert.Equal("000001", page.Text("divIssueNo"))
        Assert.Equal("10/12/2026", page.Text("Div_Issue_Date"))
        Assert.Equal("Ravi", PageClient.Attribute(page.Tag("txtReceivedBy"), "value"))
        ' A present disabled attribute means a saved issue shows the receiver read-only.
        Assert.NotNull(PageClient.Attribute(page.Tag("txtReceivedBy"), "disabled"))
        Assert.Contains("AMX2605", page.Html)
        Assert.Equal("5.00", page.Text("lbltotissue"))
        Assert.Equal("30.00", page.Text("lblamount"))
        ' The cancel block is absent until the issue is cancelled, and the cancel test expects it
        ' afterwards.
        Assert.DoesNotContain("id=""divCancel""", page.Html)
    End Sub

    <Fact>
    Public Sub CancelPutsStockBackAndTakesOffTheRequisitionsSupply()
        Dim page = PageClient.SignedIn("U01", "ST01", "?SlNo=0000000001")
        Cancel(page, "Wrong store")
        Assert.Equal("Info: Data Deleted Successfully", page.Message())
        ' Worked numbers: ST01 held 50 and the issue carried 5, shown as 5.00 on screen, so the
        ' cancel brings the stock back to 55.
        Assert.Equal(55D, TestDb.Stock("ST01", "IT002", "G0001", "2"))
        Assert.Equal(0D, TestDb.Stock("ST03", "IT002", "G0001", "2"))
        Assert.Equal("Wrong store", TestDb.Value("SELECT sic_cancelreason FROM store_issue WHERE sic_slno = '0000000001'"))
        Assert.Contains("id=""divCancel""", page.Html)
        ' Save on a saved requisition issue cancels it.
        Dim req = RequisitionTests.Search("ST01", "1")
        req.Fields("txtReceivedBy") = "Ravi"
        req.Post("btSavenew")
        ' The first Save stores the requisition issue; the second Save, on that saved issue,
        ' cancels it.
        req.Post("btSavenew")
        Assert.Equal("Info: Data Deleted Successfully", req.Message())
        Assert.Equal(100D, TestDb.Stock("ST01", "IT001", "G0001"))
        ' Zero rows with a supplied quantity for R000000001 shows the cancel reversed what the
        ' issue had supplied.
        Assert.Equal(0L, TestDb.Value("SELECT count(*) FROM store_req_detail WHERE srn_supqty > 0 AND src_slno = 'R000000001'"))
    End Sub

    <Fact>
    Public Sub EmptyReasonAndACancelledIssueAreRefused()
        Dim page = PageClient.SignedIn("U01", "ST01", "?SlNo=0000000001")
        ' A single space is refused like an empty reason, and the cancel flag stays N.
        Cancel(page, " ")
        Assert.Equal("Warning: Reason cannot be empty", page.Message())
        Assert.Equal("N", TestDb.Value("SELECT sic_cancel FROM store_issue WHERE sic_slno = '0000000001'"))
        Cancel(page, "Wrong store")
        Cancel(page, "Again")
        Assert.Equal("Warning: Issue already cancelled", page.Message())
        ' Stock stays at 55, not 60, so a refused second cancel returns nothing.
        Assert.Equal(55D, TestDb.Stock("ST01", "IT002", "G0001", "2"))
    End Sub

    <Fact>
    Public Sub CancelNeedsTheDeleteRight()
        ' Bala Kumar lacks the right: his cancel and Save posts leave the issue as it was.
        Dim page = PageClient.SignedIn("U02", "ST01", "?SlNo=0000000001")
        ' Both the cancel post and the Save post must leave the flag at N and the stock at 50.
        Cancel(page, "Wrong store")
        page.Post("btSavenew")
        Assert.Equal("N", TestDb.Value("SELECT sic_cancel FROM store_issue WHERE sic_slno = '0000000001'"))
        Assert.Equal(50D, TestDb.Stock("ST01", "IT002", "G0001", "2"))
    End Sub

    <Fact>
    Public Sub CancellingAnUnmarkedIssueLeavesTheReceivingStoreAlone()
        ' With no serial in the query string the page opens a new direct issue.
        Dim page = PageClient.SignedIn("U01", "ST02")
        DirectIssueTests.Enter(page, "IT001", "PCM2601", "G0001", "1", "5")
        ' The footer prefix plus imgAdd posts the grid's add-row button.
        page.Post(DirectIssueTests.Footer(page) & "imgAdd", True)
        page.Fields("txtIssuedBy") = "Anita Rao"
        DirectIssueTests.Save(page, "ST03")
        Cancel(page, "Not needed")
        Assert.Equal("Info: Data Deleted Successfully", page.Message())
        Assert.Equal(30D, TestDb.Stock("ST02", "IT001", "G0001"))
        ' ST02 gets back to 30 while ST03 keeps its 10, unlike the requisition cancel above.
        Assert.Equal(10D, TestDb.Stock("ST03", "IT001", "G0001"))
    End Sub

    <Fact>
    Public Sub NewResetsTheScreenForADirectIssue()
        Dim page = PageClient.SignedIn("U01", "ST01", "?SlNo=0000000001")
        page.Post("btNew")
        Assert.Equal("D", page.Fields("hidTranstype"))
        ' A cleared serial makes the next save create a new issue rather than change the one just
        ' viewed.
        Assert.Equal("", page.Fields("hidSicSlno"))
        Assert.Equal("Anita Rao", page.Fields("txtIssuedBy"))
        Assert.Equal("", page.Fields("txtReceivedBy"))
        Assert.Equal("00", page.Text("lbltotissue"))
        ' Save stays disabled on the empty screen, which totals "00".
        Assert.NotNull(PageClient.Attribute(page.Tag("btSave"), "disabled"))
        Assert.NotEmpty(DirectIssueTests.Footer(page))
    End Sub
End Class
