Namespace Cylaza.Sysatro.CAS.Domain

    Public Class InsuranceBLL

        ''' <summary>
        ''' The report header (hoc_name, Address, hoc_phone) of the signed-in clinic, Session("HoCode").
        ''' </summary>
        Public Function GetHospitalDetails() As DataTable
            Return DataAccess.GetDataTable("SELECT hoc_name, hoc_address AS Address, hoc_phone FROM clinic WHERE mh_code = @mhcode",
                New MySqlParameter("@mhcode", HttpContext.Current.Session("HoCode")))
        End Function

    End Class

End Namespace
