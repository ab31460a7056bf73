Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Medicine masters: categories and racks.
    ''' </summary>
    Public Class MedicineBLL

        ''' <summary>
        ''' Categories (MEDCATCODE, MEDCATDESC) whose description starts with the given text; ""
        ''' gives all of them.
        ''' </summary>
        Public Function GetMedCategory(ByVal description As String) As DataTable
            Return GetDataTable("SELECT medcatcode, medcatdesc FROM med_category WHERE medcatdesc ILIKE @description || '%' ORDER BY medcatdesc", New NpgsqlParameter("description", description))
        End Function

        ''' <summary>
        ''' Racks (RK_CODE, RKC_DESC).
        ''' </summary>
        Public Function GetRackList() As DataTable
            Return GetDataTable("SELECT rk_code, rkc_desc FROM rack ORDER BY rkc_desc")
        End Function

    End Class

End Namespace
