Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>A direct issue's rows, its save, and the month-closed check.</summary>
Public Class DirectIssueTests
    Public Sub New()
        ' Every test starts from a freshly loaded database, because saves move stock and add
        ' issues that the next test would otherwise see.
        TestDb.Reset()
    End Sub

    ''' <summary>Fills the entry row as the item lookup does for a batch of ST01 (item, batch, document, quantity).</summary>
    Public Shared Sub Enter(ByVal page As PageClient, ByVal item As String, ByVal batch As String, ByVal docNo As String, ByVal docSlno As String, ByVal qty As String)
        ' The batch argument is not part of this query: only the document number and serial pick
        ' the stock row, and Rows(0) throws if ST01 has no such row. A test can therefore pass ""
        ' as the batch and still fill the rest from a real row.
        Dim row As DataTable = TestDb.Table("SELECT s.*, i.* FROM stock s JOIN item i USING (it_code) WHERE s.st_code = 'ST01' AND it_code = @p0 AND itc_docno = @p1 AND itc_slno = @p2", item, docNo, docSlno)
        Dim r As DataRow = row.Rows(0)
        ' Dates are posted as dd/MM/yyyy, and the expiry is posted empty when it is null. The
        ' batch quantity itn_qty goes into both hidfooterbatchqty and hidfooterPQoh.
        Dim values As New Dictionary(Of String, Object) From {
            {"hidFooterItemCode", item}, {"txtFooterItemDesc", r("itc_desc")}, {"hidFooterBatchCode", batch}, {"txtFooterBatchName", batch},
            {"hidFooterExpDate", If(IsDBNull(r("itd_expdate")), "", CDate(r("itd_expdate")).ToString("dd/MM/yyyy"))}, {"txtFooterQty", qty},
            {"hidfootersucode", r("su_code")}, {"hidfooterbatchqty", r("itn_qty")}, {"hidfooterdoctype", r("itc_doctype")}, {"hidfooterdocno", docNo},
            {"hidfooterdocdt", CDate(r("itd_docdt")).ToString("dd/MM/yyyy")}, {"hidfooteritcslno", docSlno}, {"hidfooterprate", r("itn_prate")},
            {"hidfooterpurtype", r("itc_purtype")}, {"hidfootermrptype", r("itc_mrptype")}, {"hidfootermrprate", r("itn_mrp")}, {"hidfooteritnstrip", r("itn_strip")},
            {"hidfooteritnbox", r("itn_pack")}, {"hidfooterbatchrqd", r("mcc_batchrqd")}, {"hidfooterstockable", r("mcc_stockable")}, {"hidfooterbarcode", r("pdn_barcode")},
            {"hidfooterorigmrp", r("itn_originalmrp")}, {"hidfootertxcode", r("tx_code")}, {"hidfooterPQoh", r("itn_qty")}, {"hidfootsalper", r("txn_salper")}}
        For Each pair In values
            ' The field name is the footer prefix read from the current Html plus the key. The
            ' invariant culture keeps decimals posted with a dot whatever the test machine's
            ' culture, and a DBNull value becomes "".
            page.Fields(Footer(page) & pair.Key) = Convert.ToString(pair.Value, Globalization.CultureInfo.InvariantCulture)
        Next
    End Sub

    ''' <summary>The name prefix of the entry row (the repeater's footer), e.g. RptDirectIssue$ctl03$.</summary>
    Public Shared Function Footer(ByVal page As PageClient) As String
        ' The ctlNN number depends on how many item rows come before the footer, so callers read
        ' it again after every postback. With no match, Groups(1).Value is "", and the field names
        ' lose their prefix.
        Return Regex.Match(page.Html, "name=""(RptDirectIssue\$ctl\d+\$)txtFooterItemDesc""").Groups(1).Value
    End Function

    Public Shared Function Rows(ByVal page As PageClient) As String()
        ' This reads only hiditembatchno, which the footer row does not carry, so it gives the
        ' item rows in page order. An item added without a batch shows up as "". The pattern needs
        ' name to come before value in the tag.
        Return Regex.Matches(page.Html, "name=""RptDirectIssue\$ctl\d+\$hiditembatchno""[^>]*value=""([^""]*)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    ''' <summary>
    ''' The two rows are IT001 batch PCM2601 ×10 from document G0001/1 and IT002 batch AMX2605 ×4
    ''' from G0001/2. The footer is looked up again before the second entry because the first add
    ''' moves it.
    ''' </summary>
    Public Shared Function AddTwoRows(ByVal user As String) As PageClient
        Dim page = PageClient.SignedIn(user, "ST01")
        Enter(page, "IT001", "PCM2601", "G0001", "1", "10")
        page.Post(Footer(page) & "imgAdd", True)
        Enter(page, "IT002", "AMX2605", "G0001", "2", "4")
        page.Post(Footer(page) & "imgAdd", True)
        Return page
    End Function

    <Fact>
    Public Sub AddTwoRowsAndDeleteOne()
        Dim page = AddTwoRows("U01")
        Assert.Equal({"PCM2601", "AMX2605"}, Rows(page))
        ' The total quantity is 10 + 4 = 14. Deleting the first row drops the amount from 44.00 to
        ' 24.00, so the PCM2601 line came to 20.00.
        Assert.Equal("14.00", page.Text("lbltotissue"))
        Assert.Equal("44.00", page.Text("lblamount"))
        ' ctl01 is the first item row here, the PCM2601 one.
        page.Post("RptDirectIssue$ctl01$imgDelete", True)
        Assert.Equal({"AMX2605"}, Rows(page))
        Assert.Equal("24.00", page.Text("lblamount"))
    End Sub

    ''' <summary>
    ''' The issued-by name is left as the page filled it in. The button is posted as a plain submit,
    ''' not as an image.
    ''' </summary>
    Public Shared Function Save(ByVal page As PageClient, ByVal toStore As String) As String
        page.Fields("txtReceivedBy") = "Ravi"
        page.Fields("hidOutlet") = toStore
        Return page.Post("btSavenew")
    End Function

    <Fact>
    Public Sub SaveMovesStockAndShowsTheIssue()
        Dim page = AddTwoRows("U01")
        Save(page, "ST03")
        Assert.Equal("Info: Data Saved Successfully", page.Message())
        Assert.Equal(90D, TestDb.Stock("ST01", "IT001", "G0001"))
        Assert.Equal(46D, TestDb.Stock("ST01", "IT002", "G0001", "2"))
        Assert.Equal(20D, TestDb.Stock("ST03", "IT001", "G0001"))
        Assert.Equal(9D, TestDb.Stock("ST03", "IT002", "G0001", "2"))
        ' The seed data already holds one issue (store_issue counts 1 there), so this save is
        ' number 000002, with serial 0000000002.
        Assert.Equal("000002", page.Text("divIssueNo"))
        Assert.Equal("Operation Theatre Store", PageClient.Attribute(page.Tag("txtOutlet"), "value"))
        ' After the save, the entry rows are empty but the saved issue's batch is still on the
        ' page.
        Assert.Empty(Rows(page))
        Assert.Contains("PCM2601", page.Html)
        Assert.Equal("0000000002", page.Fields("hidSicSlno"))
    End Sub

    <Fact>
    Public Sub SavedAmountKeepsItsThousands()
        Dim page = PageClient.SignedIn("U01", "ST01")
        Enter(page, "IT003", "CTN0715", "G0003", "1", "20")
        page.Post(Footer(page) & "imgAdd", True)
        Save(page, "ST03")
        ' 20 units give an amount above a thousand, so a group separator in the shown amount would
        ' change the stored value here.
        Assert.Equal(1400D, TestDb.Value("SELECT sin_amount FROM store_issue WHERE sic_slno = '0000000002'"))
    End Sub

    Public Shared Function MonthCheck(ByVal page As PageClient, ByVal day As String) As String
        ' The date goes as JSON {"paramData":"dd/MM/yyyy"} to the page method, and the raw JSON
        ' reply comes back as text.
        Dim request As New HttpRequestMessage(HttpMethod.Post, PageClient.ScreenPath & "/CheckMonthlyProcessexists") With {
            .Content = New StringContent("{""paramData"":""" & day & """}", Text.Encoding.UTF8, "application/json")}
        Return page.Http.SendAsync(request).Result.Content.ReadAsStringAsync().Result
    End Function

    <Fact>
    Public Sub MonthCheckAnswersClosedOpenAndInvalid()
        Dim page = PageClient.SignedIn("U01", "ST01")
        ' 1 for a closed month, 0 for an open one, and 2 for a date that does not exist (31
        ' February).
        Assert.Equal("{""d"":1}", MonthCheck(page, "15/11/2026"))
        Assert.Equal("{""d"":0}", MonthCheck(page, "15/12/2026"))
        Assert.Equal("{""d"":2}", MonthCheck(page, "31/02/2026"))
    End Sub

    <Fact>
    Public Sub EditRowThenAddReplacesItAndClearEmptiesTheEntryRow()
        Dim page = AddTwoRows("U01")
        ' ctl02 is the edit button of the second row (AMX2605). Adding after changing the quantity
        ' replaces that row instead of appending one, so the total becomes 10 + 6 = 16.
        page.Post("RptDirectIssue$ctl02$ImageButton1", True)
        Assert.Equal("AMX2605", page.Fields(Footer(page) & "hidFooterBatchCode"))
        Assert.Equal("4", page.Fields(Footer(page) & "txtFooterQty"))
        page.Fields(Footer(page) & "txtFooterQty") = "6"
        page.Post(Footer(page) & "imgAdd", True)
        Assert.Equal({"PCM2601", "AMX2605"}, Rows(page))
        Assert.Equal("16.00", page.Text("lbltotissue"))
        Enter(page, "IT003", "", "G0003", "1", "2")
        page.Post(Footer(page) & "imgbtnclear", True)
        Assert.Equal("", page.Fields(Footer(page) & "hidFooterItemCode"))
        Assert.Equal("", page.Fields(Footer(page) & "txtFooterQty"))
    End Sub

    <Fact>
    Public Sub RowChecksShowTheirMessages()
        Dim page = PageClient.SignedIn("U01", "ST01")
        ' The checks come in this order: item, batch, empty quantity, zero quantity. Each entry
        ' below clears only the first failure left.
        page.Post(Footer(page) & "imgAdd", True)
        Assert.Equal("Warning: Please select any item", page.Message())
        Enter(page, "IT001", "", "G0001", "1", "5")
        page.Post(Footer(page) & "imgAdd", True)
        Assert.Equal("Warning: Please select batch", page.Message())
        Enter(page, "IT001", "PCM2601", "G0001", "1", "")
        page.Post(Footer(page) & "imgAdd", True)
        Assert.Equal("Warning: Quantity cannot be Empty", page.Message())
        Enter(page, "IT001", "PCM2601", "G0001", "1", "0")
        page.Post(Footer(page) & "imgAdd", True)
        Assert.Equal("Warning: Quantity cannot be Zero", page.Message())
        ' IT003 with no batch is accepted where IT001 was refused, so the batch check depends on
        ' the item's row values, not on the batch alone.
        Enter(page, "IT003", "", "G0003", "1", "2")
        page.Post(Footer(page) & "imgAdd", True)
        Assert.Equal({""}, Rows(page))
        ' A second IT003 row with the same empty batch counts as a duplicate and leaves the single
        ' row in place.
        Enter(page, "IT003", "", "G0003", "1", "3")
        page.Post(Footer(page) & "imgAdd", True)
        Assert.Equal("Warning: Batch already added", page.Message())
        Assert.Single(Rows(page))
    End Sub

    <Fact>
    Public Sub SaveChecksTheHeaderAndTheRows()
        ' ST03 fills in no issued-by name, so the header checks fire in order: issued by, received
        ' by, store, and then the item rows.
        Dim page = PageClient.SignedIn("U01", "ST03")
        page.Post("btSavenew")
        Assert.Equal("Warning: Please enter issued by name", page.Message())
        page.Fields("txtIssuedBy") = "Chitra"
        page.Post("btSavenew")
        Assert.Equal("Warning: Please enter received by name", page.Message())
        page.Fields("txtReceivedBy") = "Ravi"
        page.Post("btSavenew")
        Assert.Equal("Warning: Please select a store", page.Message())
        Save(page, "ST03")
        Assert.Equal("Warning: Please add any item", page.Message())
    End Sub

    <Fact>
    Public Sub SaveThatLacksStockWritesNothing()
        Dim page = PageClient.SignedIn("U01", "ST01")
        Enter(page, "IT001", "PCM2601", "G0001", "1", "10")
        page.Post(Footer(page) & "imgAdd", True)
        Enter(page, "IT002", "AMX2605", "G0001", "2", "60")
        page.Post(Footer(page) & "imgAdd", True)
        Save(page, "ST03")
        Assert.Equal("Warning: Stock not available for item IT002 batch AMX2605", page.Message())
        ' The save is all or nothing: even the IT001 line, which had enough stock, is not written,
        ' and store_issue still holds only the seed row.
        Assert.Equal(100D, TestDb.Stock("ST01", "IT001", "G0001"))
        Assert.Equal(10D, TestDb.Stock("ST03", "IT001", "G0001"))
        Assert.Equal(1L, TestDb.Value("SELECT count(*) FROM store_issue"))
    End Sub

    <Fact>
    Public Sub UnmarkedIssueLeavesTheReceivingStoreAlone()
        ' Ward Store A needs the receiving store to acknowledge a direct issue.
        Dim page = PageClient.SignedIn("U01", "ST02")
        Enter(page, "IT001", "PCM2601", "G0001", "1", "5")
        page.Post(Footer(page) & "imgAdd", True)
        page.Fields("txtIssuedBy") = "Anita Rao"
        Save(page, "ST03")
        Assert.Equal("Info: Data Saved Successfully", page.Message())
        ' ST02's stock drops, but ST03 keeps its 10, and the issue is saved with sic_mark N.
        Assert.Equal(25D, TestDb.Stock("ST02", "IT001", "G0001"))
        Assert.Equal(10D, TestDb.Stock("ST03", "IT001", "G0001"))
        Assert.Equal("N", TestDb.Value("SELECT sic_mark FROM store_issue WHERE st_code = 'ST02'"))
    End Sub
End Class
