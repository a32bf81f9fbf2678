Imports System.Net
Imports System.Net.Http
Imports System.Web.Script.Serialization

''' <summary>The stores and items the screen's script looks up in PharmacyStoreAjaxRequest.aspx.</summary>
Public Class LookupTests
    Private Const LookupPath As String = "/PharmacyStore/PharmacyStoreAjaxRequest.aspx?"

    Public Sub New()
        ' Every test starts from the seed data.
        TestDb.Reset()
    End Sub

    ''' <summary>The entries of the {"d":[...]} answer to the lookup.</summary>
    Private Shared Function Lookup(ByVal client As PageClient, ByVal query As String) As List(Of Dictionary(Of String, Object))
        ' The request goes through the client's own HttpClient, so the session cookie from sign-in
        ' goes with it.
        Dim response As HttpResponseMessage = client.Http.GetAsync(LookupPath & query).Result
        Assert.Equal("application/json", response.Content.Headers.ContentType.MediaType)
        Dim answer = CType(New JavaScriptSerializer().DeserializeObject(response.Content.ReadAsStringAsync().Result), Dictionary(Of String, Object))
        ' The deserializer gives "d" as an object array whose entries are dictionaries.
        Return CType(answer("d"), IEnumerable).Cast(Of Dictionary(Of String, Object))().ToList()
    End Function

    <Fact>
    Public Sub StoreSearchFindsTheHospitalsOtherStores()
        Dim stores = Lookup(PageClient.SignedIn("U01", "ST01"), "ReqType=ST_GetStores&Word=store&MhCode=H01&St_Code=ST01")
        ' The signed-in store ST01 is left out of H01's stores. The "stock" key holds the
        ' description with the code in brackets.
        Assert.Equal({"ST04", "ST03", "ST02"}, stores.Select(Function(s) CStr(s("code"))))
        Assert.Equal("Operation Theatre Store", stores(1)("desc"))
        Assert.Equal("Operation Theatre Store (ST03)", stores(1)("stock"))
    End Sub

    <Fact>
    Public Sub ItemSearchReturnsTheItemsBatchesInStockWithTheirRates()
        Dim batches = Lookup(PageClient.SignedIn("U01", "ST01"), "ReqType=PS_GetMedicineSingleBatchDetails&Word=PARA&stcode=ST01")
        ' The keys are partly lower and partly upper case, as the columns are named. Dates come
        ' back as dd/MM/yyyy strings.
        Assert.Equal({"PCM2601", "PCM2609"}, batches.Select(Function(b) CStr(b("batchdesc"))))
        Assert.Equal({"IT001", "PARACETAMOL 500MG TABLET", "31/05/2027", "G0001", "10/06/2026"}, {"code", "desc", "expdate", "ITC_DOCNO", "ITD_DOCDT"}.Select(Function(k) CStr(batches(0)(k))))
        ' In the second batch, stock matches ITN_QTY (200), rate matches ITN_LPRATE (1.25) and mrp
        ' matches ITN_MRP (2.1).
        Assert.Equal({200D, 1.25D, 2.1D, 1.25D, 2.1D, 200D}, {"stock", "rate", "mrp", "ITN_LPRATE", "ITN_MRP", "ITN_QTY"}.Select(Function(k) CDec(batches(1)(k))))
        ' The purchase-order request type answers from the same lookup, and the lower-case word
        ' still finds the item.
        Dim selected = Lookup(PageClient.SignedIn("U02", "ST02"), "ReqType=INPN_GetPurchaseorderMedicineDetails&Word=amox&stcode=ST02")
        Assert.Equal(20D, CDec(selected.Single()("stock")))
    End Sub

    <Fact>
    Public Sub UnknownRequestTypeIsRefused()
        Dim response = PageClient.SignedIn("U01", "ST01").Http.GetAsync(LookupPath & "ReqType=ST_GetAll&Word=store").Result
        Assert.Equal(HttpStatusCode.BadRequest, response.StatusCode)
        Assert.Equal("", response.Content.ReadAsStringAsync().Result)
    End Sub

    <Fact>
    Public Sub WordThatMatchesNothingAnswersAnEmptyList()
        Dim response = PageClient.SignedIn("U01", "ST01").Http.GetAsync(LookupPath & "ReqType=PS_GetMedicineSingleBatchDetails&Word=INSULIN&stcode=ST01").Result
        Assert.Equal("{""d"":[]}", response.Content.ReadAsStringAsync().Result)
    End Sub

    <Fact>
    Public Sub BatchWithNoStockLeftIsNotOffered()
        Dim batches = Lookup(PageClient.SignedIn("U01", "ST01"), "ReqType=PS_GetMedicineSingleBatchDetails&Word=TABLET&stcode=ST01")
        ' TABLET matches items beyond IT001, yet only IT001's two batches come back.
        Assert.Equal({"IT001", "IT001"}, batches.Select(Function(b) CStr(b("code"))))
    End Sub

    <Fact>
    Public Sub WithoutSessionNothingIsAnswered()
        ' This client has never signed in, so it has no session values.
        Dim response = New PageClient().Http.GetAsync(LookupPath & "ReqType=ST_GetStores&Word=store&MhCode=H01&St_Code=ST01").Result
        Assert.Equal(HttpStatusCode.Unauthorized, response.StatusCode)
        Assert.Equal("", response.Content.ReadAsStringAsync().Result)
    End Sub
End Class
