Namespace Cylaza.Mediware.CAS.Core

    Public Class OPAdvanceBLL
        Public Function GetCounter(hoCode As String) As DataTable
            ' Lists only the hospital's OP counters, sorted by description.
            Return GetTable("SELECT cn_code, cnc_desc FROM counter WHERE ho_code = @p0 AND cn_type = 'OP' ORDER BY cnc_desc", hoCode)
        End Function
    End Class

End Namespace
