Imports System.Text.RegularExpressions

''' <summary>Find a requisition, choose its batches, save the issue against it.</summary>
Public Class RequisitionTests
    Public Sub New()
        TestDb.Reset()
    End Sub

    ''' <summary>The requisition's rows as item:batch:quantity to issue.</summary>
    Public Shared Function Rows(ByVal page As PageClient) As String()
        ' Item rows are found by their txtIssueQty names. Values are read from Fields, so a test's
        ' edits show before the next post.
        Dim names As String() = Regex.Matches(page.Html, "name=""(RptItemDetails\$ctl\d+\$)txtIssueQty""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
        Return names.Select(Function(n) page.Fields(n & "hidItCode") & ":" & page.Fields(n & "hidBatchNo") & ":" & page.Fields(n & "txtIssueQty")).ToArray()
    End Function

    ''' <summary>Opens the screen on a requisition, as the requisition list does.</summary>
    Public Shared Function Search(ByVal store As String, ByVal number As String) As PageClient
        ' The number may be given short or padded: "1" and "000001" both open the same
        ' requisition.
        Return PageClient.SignedIn("U01", store, "?Req_No=" & number)
    End Function

    <Fact>
    Public Sub FindsTheOpenRequisitionWithItsBatches()
        Dim page = Search("ST01", "1")
        ' IT001's 150 is split as 100 from PCM2601 and 50 from PCM2609. The requesting store ST03
        ' becomes the outlet.
        Assert.Equal({"IT001:PCM2601:100", "IT001:PCM2609:50", "IT002:AMX2605:10"}, Rows(page))
        Assert.Equal("ST03", page.Fields("hidOutlet"))
        Assert.Equal("01/12/2026", page.Text("Div_Request_Date"))
        Assert.Equal("R", page.Fields("hidTranstype"))
    End Sub

    <Fact>
    Public Sub SearchShowsWhyARequisitionCannotBeIssued()
        Assert.Equal("Warning: Request Cancelled", Search("ST01", "000002").Message())
        Assert.Equal("Warning: Request to Pharmacy", Search("ST01", "3").Message())
        Assert.Equal("Warning: Request Already Issued", Search("ST01", "4").Message())
        Assert.Equal("Warning: Invalid Requisition Number", Search("ST01", "77").Message())
        ' Requisition 1 is valid from ST01, but searched from ST03 it counts as invalid.
        Assert.Equal("Warning: Invalid Requisition Number", Search("ST03", "1").Message())
    End Sub

    <Fact>
    Public Sub ChoosesBatchesForAnItemWhenTheStoreSelectsThem()
        Dim page = PageClient.SignedIn("U01", "ST02", "?Req_No=000001")
        ' At ST02, rows start with no batch and the full requested quantity.
        Assert.Equal({"IT001::50", "IT002::5"}, Rows(page))
        page.Fields("hidSelItCode") = "IT001"
        page.Fields("hidCurValue") = "50"
        ' hidSelItCode and hidCurValue name the item and quantity whose batches are listed; 50
        ' needs both batches, so both come back ticked.
        page.Post("btnSetBatch")
        Assert.Equal(2, Regex.Matches(page.Html, "<input[^>]*chkSelBatch[^>]*checked").Count)
        page.Post("btnDrawTable")
        ' The 50 is split as 30 + 20, and the total is 50 + 5 = 55.
        Assert.Equal({"IT001:PCM2601:30", "IT001:PCM2609:20", "IT002::5"}, Rows(page))
        Assert.Equal("55", page.Text("lbltotissue"))
    End Sub

    <Fact>
    Public Sub ABatchTickedPastTheQuantityGetsNone()
        Dim page = PageClient.SignedIn("U01", "ST02", "?Req_No=000001")
        page.Fields("hidSelItCode") = "IT001"
        page.Fields("hidCurValue") = "20"
        page.Post("btnSetBatch")
        Dim boxes As String() = Regex.Matches(page.Html, "name=""(RptBatchData\$ctl\d+\$chkSelBatch)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
        ' Only 20 is asked for, so the first batch covers it all; ticking the second one too gives
        ' it 0.
        page.Fields(boxes(1)) = "on"
        page.Post("btnDrawTable")
        Assert.Equal({"IT001:PCM2601:20", "IT001:PCM2609:0", "IT002::5"}, Rows(page))
    End Sub

    <Fact>
    Public Sub SaveMovesStockAndSuppliesTheRequisition()
        Dim page = Search("ST01", "000001")
        page.Fields("txtReceivedBy") = "Ravi"
        page.Post("btSavenew")
        Assert.Equal("Info: Data Saved Successfully", page.Message())
        Assert.Equal(0D, TestDb.Stock("ST01", "IT001", "G0001"))
        Assert.Equal(150D, TestDb.Stock("ST01", "IT001", "G0002"))
        Assert.Equal(40D, TestDb.Stock("ST01", "IT002", "G0001", "2"))
        Assert.Equal(10D, TestDb.Stock("ST03", "IT001", "G0001"))
        ' The supplied quantities are 100 + 50 = 150 for IT001's requisition line and 10 for
        ' IT002.
        Assert.Equal("150,10", TestDb.Value("SELECT string_agg(srn_supqty::text, ',' ORDER BY srn_order) FROM store_req_detail WHERE src_slno = 'R000000001'"))
        Assert.Equal("000002", page.Text("divIssueNo"))
        ' Once supplied, the requisition can no longer be issued.
        Assert.Equal("Warning: Request Already Issued", Search("ST01", "1").Message())
    End Sub

    <Fact>
    Public Sub ZeroQuantityIsRefused()
        Dim page = Search("ST01", "1")
        page.Fields("txtReceivedBy") = "Ravi"
        ' ctl02 is the PCM2609 row, as the message below names.
        page.Fields("RptItemDetails$ctl02$txtIssueQty") = "0"
        page.Post("btSavenew")
        Assert.Equal("Warning: Quantity must be greater than 0", page.Message())
        ' Nothing is saved: store_issue still holds only the seed row.
        Assert.Equal(1L, TestDb.Value("SELECT count(*) FROM store_issue"))
    End Sub

    <Fact>
    Public Sub SaveOverTheStockWritesNothing()
        Dim page = Search("ST01", "1")
        page.Fields("txtReceivedBy") = "Ravi"
        page.Fields("RptItemDetails$ctl02$txtIssueQty") = "250"
        page.Post("btSavenew")
        Assert.Equal("Warning: Stock not available for item IT001 batch PCM2609", page.Message())
        ' The same text goes to setRowIndicationForItem, so the script can mark the short row.
        Assert.Contains("setRowIndicationForItem('Stock not available for item IT001 batch PCM2609')", page.Html)
        Assert.Equal(100D, TestDb.Stock("ST01", "IT001", "G0001"))
        ' No requisition line is marked as supplied.
        Assert.Equal(0L, TestDb.Value("SELECT count(*) FROM store_req_detail WHERE srn_supqty > 0 AND src_slno = 'R000000001'"))
    End Sub
End Class
