Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>Search criteria handed to a BLL's Retrieve methods; empty criteria select all rows.</summary>
    Public Class Criteria
    End Class

    Public Class HospitalSettingsDto
        ''' <summary>True when the signed-in hospital is a central store that issues to other hospitals.</summary>
        Public Property CentralStore As Boolean
    End Class
End Namespace
