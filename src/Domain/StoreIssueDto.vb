Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>A store-to-store issue as the screen saves it; SIC_DETL holds its lines.</summary>
    Public Class StoreIssueMasterDto
        Public Property MultiHospitalCode As String
        Public Property UserCode As String
        Public Property ST_CODE As String
        Public Property OU_CODE As String
        Public Property OUC_STOCK As String
        Public Property SIC_DESTSTCODE As String
        Public Property SIC_DESTMHCODE As String
        Public Property SIC_ISSUEDBY As String
        Public Property SIC_RECVDBY As String
        Public Property SIC_MANINNO As String
        Public Property SIC_MARK As String
        Public Property SID_DATE As Date
        Public Property SRD_DATE As Date
        Public Property SR_NO As String
        Public Property SIN_AMOUNT As Double
        Public Property SIC_DETL As List(Of StoreIssueDetailDTO)
    End Class

    ''' <summary>One line of an issue: a quantity of one batch, named by the document it came in on.</summary>
    Public Class StoreIssueDetailDTO
        Public Property MultiHospitalCode As String
        Public Property UserCode As String
        Public Property SIC_DESTSTCODE As String
        Public Property SIC_DESTMHCODE As String
        Public Property IT_CODE As String
        Public Property ITC_BATCHNO As String
        Public Property ITC_DOCNO As String
        Public Property ITC_DOCTYPE As String
        Public Property ITC_SLNO As String
        Public Property SIC_ITCSLNO As String
        Public Property ITC_MRPTYPE As String
        Public Property ITC_PURTYPE As String
        Public Property ITD_DOCDT As Date
        Public Property ITD_EXPDATE As Date
        Public Property ITN_MRP As Decimal
        Public Property ITN_ORIGINALMRP As Decimal
        Public Property ITN_PACK As Decimal
        Public Property ITN_PRATE As Decimal
        Public Property ITN_STRIP As Decimal
        Public Property PDN_BARCODE As String
        Public Property SIN_ORDER As String
        Public Property SIN_QTY As Decimal
        Public Property SU_CODE As String
        Public Property TX_CODE As String
    End Class

    ''' <summary>The common parameters of a store in a hospital.</summary>
    Public Class StoreCommonParameters
        ''' <summary>Y: Issued By starts as the signed-in user's name.</summary>
        Public Property IssueByLoginUser As String
    End Class
End Namespace
