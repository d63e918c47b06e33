Namespace Cylaza.Sysatro.CAS.Domain

    Public Class MenuBLL

        ''' <summary>
        ''' The menu rights (CMENU_UNIQUEID) that the user holds in the clinic for the module and
        ''' menu type.
        ''' </summary>
        Public Function GetUserMenuData(ByVal strMhCode As String, ByVal strUserCode As String, ByVal strUserName As String, ByVal strModule As String, ByVal strMenuType As String, ByVal strExtra As String) As DataTable
            Return DataAccess.GetDataTable("SELECT cmenu_uniqueid AS CMENU_UNIQUEID FROM user_menu" &
                " WHERE mh_code = @mhcode AND user_code = @usercode AND module = @module AND menu_type = @menutype",
                New MySqlParameter("@mhcode", strMhCode), New MySqlParameter("@usercode", strUserCode),
                New MySqlParameter("@module", strModule), New MySqlParameter("@menutype", strMenuType))
        End Function

    End Class

End Namespace
