' STAND-IN: signing in belongs to the wider hospital program and is not rebuilt here. This page lets
' the user pick a user and a store, checks no password, fills the session values the pharmacy
' screens read (UserCode, UserName, HoCode, StoreCounter) and returns to the page that sent it.
Imports System.Web
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Domain

Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = context.Request("ReturnUrl")
        If String.IsNullOrEmpty(returnUrl) OrElse Not returnUrl.StartsWith("/") Then returnUrl = VirtualPathUtility.ToAbsolute("~/PharmacyStore/StoreToStoreItemIssue.aspx")
        If context.Request.HttpMethod = "POST" Then
            Dim user As DataTable = Db.Query("SELECT u.user_code, u.user_name, s.st_code, s.mh_code FROM app_user u JOIN ps_store s ON s.mh_code = u.mh_code WHERE u.user_code = @p0 AND s.st_code = @p1", context.Request.Form("user"), context.Request.Form("store"))
            If user.Rows.Count = 1 Then
                context.Session("UserCode") = user.Rows(0)("user_code")
                context.Session("UserName") = user.Rows(0)("user_name")
                context.Session("HoCode") = user.Rows(0)("mh_code")
                context.Session("StoreCounter") = user.Rows(0)("st_code")
                context.Response.Redirect(returnUrl, False)
                Return
            End If
        End If
        Dim html As New Text.StringBuilder("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h3>Sign in (stand-in)</h3>")
        html.Append("<form method=""post"" action=""Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(returnUrl) & """>")
        html.Append("<p><label>User <select name=""user"">")
        For Each row As DataRow In Db.Query("SELECT user_code, user_name, mh_code FROM app_user ORDER BY user_code").Rows
            html.Append("<option value=""" & HttpUtility.HtmlAttributeEncode(row("user_code")) & """>" & HttpUtility.HtmlEncode(row("user_name") & " (" & row("mh_code") & ")") & "</option>")
        Next
        html.Append("</select></label></p><p><label>Store <select name=""store"">")
        For Each row As DataRow In Db.Query("SELECT st_code, psc_desc, mh_code FROM ps_store ORDER BY st_code").Rows
            html.Append("<option value=""" & HttpUtility.HtmlAttributeEncode(row("st_code")) & """>" & HttpUtility.HtmlEncode(row("psc_desc") & " (" & row("mh_code") & ")") & "</option>")
        Next
        html.Append("</select></label></p><p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
        context.Response.ContentType = "text/html"
        context.Response.Write(html.ToString())
    End Sub
End Class
