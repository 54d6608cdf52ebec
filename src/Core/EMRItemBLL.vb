Namespace Cylaza.Sysatro.CAS.Core

    Public Class EMRItemBLL

        ''' <summary>The special care templates of the doctor, or of every doctor when bShowAll is True.</summary>
        Public Function LoadSpecialcareTemplates(ByVal sDoCode As String, ByVal bShowAll As Boolean) As DataTable
            Return Db.GetDataTable("SELECT SCC_CODE, SCC_DESC FROM SPECIAL_CARE_TEMPLATE" &
                                   " WHERE @ShowAll = 1 OR DO_CODE = @DoCode ORDER BY SCC_DESC",
                                   "@ShowAll", If(bShowAll, 1, 0), "@DoCode", sDoCode)
        End Function

    End Class

End Namespace
