Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    Public Class SettingsBLL
        ''' <summary>The signed-in hospital's settings.</summary>
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim settings As New HospitalSettingsDto
            settings.CentralStore = CStr(Scalar("SELECT mh_centralstore FROM hospital WHERE mh_code = @p0", SessionHospital())) = "Y"
            Return settings
        End Function
    End Class

    Public Class MultiHospitalBLL
        ''' <summary>The hospitals of the group (MH_Code, MultiHospitalName).</summary>
        Public Function RetrieveAsDt(ByVal criteria As Criteria) As DataTable
            Return Query("SELECT mh_code AS ""MH_Code"", mh_name AS ""MultiHospitalName"" FROM hospital ORDER BY mh_code")
        End Function
    End Class

    Public Class MenuBLL
        ''' <summary>The menu rights (CMENU_UNIQUEID) the user holds in the hospital for a module and menu type.</summary>
        Public Function GetUserMenuData(ByVal hospitalCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal menuType As String, ByVal parentMenu As String) As DataTable
            Return Query("SELECT cmenu_uniqueid AS ""CMENU_UNIQUEID"" FROM user_menu WHERE mh_code = @p0 AND user_code = @p1 AND module = @p2 AND menu_type = @p3", hospitalCode, userCode, moduleCode, menuType)
        End Function
    End Class
End Namespace
