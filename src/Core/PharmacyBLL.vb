Namespace Cylaza.Mediware.CAS.Core

    Public Class PharmacyBLL
        Public Function GetOutlets(hoCode As String) As DataTable
            ' Lists only pharmacy outlets, with the name returned under the column phc_name.
            Return GetTable("SELECT ou_code, ou_name AS phc_name FROM outlet WHERE ho_code = @p0 AND ou_type = 'PH' ORDER BY ou_name", hoCode)
        End Function
    End Class

End Namespace
