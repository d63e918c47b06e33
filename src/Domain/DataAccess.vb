Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' Runs the Domain classes' queries against the database named by the InventoryDB connection
    ''' string in the site's web.config.
    ''' </summary>
    Friend Class DataAccess

        Public Shared Function GetDataTable(ByVal strSql As String, ByVal ParamArray objParams() As MySqlParameter) As DataTable
            Dim dt As New DataTable
            Using con As New MySqlConnection(ConfigurationManager.ConnectionStrings("InventoryDB").ConnectionString)
                Using cmd As New MySqlCommand(strSql, con)
                    cmd.Parameters.AddRange(objParams)
                    con.Open()
                    Using rdr As MySqlDataReader = cmd.ExecuteReader()
                        dt.Load(rdr)
                    End Using
                End Using
            End Using
            Return dt
        End Function

    End Class

End Namespace
