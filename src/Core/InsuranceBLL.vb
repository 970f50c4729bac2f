Namespace Cylaza.Mediware.CAS.Core

    Public Class InsuranceBLL
        Public Function GetCounters(hoCode As String) As DataTable
            ' Lists counters of every type for the hospital, sorted by description.
            Return GetTable("SELECT cn_code, cnc_desc FROM counter WHERE ho_code = @p0 ORDER BY cnc_desc", hoCode)
        End Function
    End Class

End Namespace
