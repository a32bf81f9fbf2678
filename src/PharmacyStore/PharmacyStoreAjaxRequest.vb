Imports System.Collections.Specialized
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Domain

''' <summary>
''' ~/PharmacyStore/PharmacyStoreAjaxRequest.aspx: the stores and items the screen's script looks up
''' as the user types, answered as {"d":[...]}. A request without a signed-in session gets 401, an
''' unknown ReqType 400, both with an empty body.
''' </summary>
Public Class PharmacyStore_PharmacyStoreAjaxRequest
    Implements IHttpHandler, IRequiresSessionState

    ''' <summary>
    ''' The handler keeps no fields, so ASP.NET may hand one instance to many requests; anything per
    ''' request has to stay local to ProcessRequest.
    ''' </summary>
    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        ' Both session values must be present: a request with either one missing is refused.
        If context.Session("UserCode") Is Nothing OrElse context.Session("StoreCounter") Is Nothing Then
            context.Response.StatusCode = 401
            ' This keeps forms authentication from turning the 401 into a redirect to the sign-in
            ' page, so the script gets the status itself.
            context.Response.SuppressFormsAuthenticationRedirect = True
            Return
        End If
        Dim query As NameValueCollection = context.Request.QueryString
        Dim rows As DataTable
        Select Case query("ReqType")
            Case "ST_GetStores"
                rows = New PharmacyStoreBLL().GetStores(query("Word"), query("MhCode"), query("St_Code"))
            Case "PS_GetMedicineSingleBatchDetails", "INPN_GetPurchaseorderMedicineDetails"
                rows = New PharmacyStoreBLL().GetItemBatchesInStock(query("Word"), query("stcode"))
            Case Else
                ' Returning here writes no body, and the empty rows are never read.
                context.Response.StatusCode = 400
                Return
        End Select
        Dim list As New List(Of Dictionary(Of String, Object))
        For Each row As DataRow In rows.Rows
            ' Each row becomes a dictionary keyed by the column names exactly as the BLL's query
            ' gives them, so those names become the JSON keys the script reads.
            list.Add(rows.Columns.Cast(Of DataColumn)().ToDictionary(Function(column) column.ColumnName, Function(column) row(column)))
        Next
        context.Response.ContentType = "application/json"
        ' The list goes under "d"; a table with no rows gives {"d":[]}.
        context.Response.Write(New JavaScriptSerializer().Serialize(New Dictionary(Of String, Object) From {{"d", list}}))
    End Sub
End Class
