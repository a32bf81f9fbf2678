' Wraps the store-to-store item issue page in a class that only adds a fixed type hash and passes
' requests to its base page; a separate factory class builds that class with a plain constructor
' call.
Imports DatamateFx40.Mediware.CAS.Domain
Imports DatamateFx40.Mediware.CAS.Domain.Nursing

Namespace ASP
Public Partial Class pharmacystore_storetostoreitemissue_aspx

    Inherits Global.PharmacyStore_StoreToStoreItemIssue

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1288095766
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' All request handling is left to the base page.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace

Namespace __ASP

Friend Class FastObjectFactory_app_web_storetostoreitemissue_aspx_90240c59

    ''' <summary>
    ''' The private constructor means the factory is never instantiated, so only its shared method
    ''' is used.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function Create_ASP_pharmacystore_storetostoreitemissue_aspx() As Object
        Return New ASP.pharmacystore_storetostoreitemissue_aspx()
    End Function

End Class
End Namespace
