Namespace Cylaza.Mediware.CAS.Core

    Public Class IPAdmissionBLL

        Public Function GetCounter(hoCode As String) As DataTable
            ' Lists only the hospital's IP counters, sorted by description.
            Return GetTable("SELECT cn_code, cnc_desc FROM counter WHERE ho_code = @p0 AND cn_type = 'IP' ORDER BY cnc_desc", hoCode)
        End Function

        ' "" while the cash taken for the admission, with prevCash and this cash, stays within the hospital's cash limit.
        Public Function CheckCashLimit(cash As Double, sType As String, ipNo As String, hoCode As String, prevCash As Double) As String
            ' Returns one row holding the hospital's limit and the cash already collected for this
            ' IP number, which is 0 when there is none.
            Dim dt = GetTable("SELECT h.mhc_cashlimit, (SELECT COALESCE(SUM(c.cashamt), 0) FROM collection c WHERE c.ipno = @p1) AS taken FROM hospital h WHERE h.ho_code = @p0", hoCode, ipNo)
            ' The hospital row must exist; otherwise Rows(0) throws.
            Dim limit As Decimal = dt.Rows(0)("mhc_cashlimit")
            ' The limit may be reached but not passed. With a limit of 5000 and nothing taken, 0 +
            ' 2500 + 2500 = 5000 passes, while 0 + 2500 + 2501 = 5001 fails.
            If dt.Rows(0)("taken") + CDec(prevCash) + CDec(cash) > limit Then
                Return "Cash limit of " & limit.ToString("0.00") & " for this admission exceeded, please take the rest by cheque or card"
            End If
            Return ""
        End Function

    End Class

End Namespace
