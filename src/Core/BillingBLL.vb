Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Each method here runs one parameterised query through the shared data-access module and
    ''' hands back its result.
    ''' </summary>
    Public Class BillingBLL

        Public Function GetAssameBillType(hoCode As String) As DataTable
            ' Returns the hospital's cash-shift, digital-bill and bill-print settings as one row,
            ' or an empty table when hoCode matches no hospital.
            Return GetTable("SELECT mhc_usercashshift, mhc_digitalbill, mhc_billprintcollection FROM hospital WHERE ho_code = @p0", hoCode)
        End Function

        ' "0" when the user has a shift open at that hospital at that time, else the message the page shows.
        Public Function CheckUserShift(dNow As Date, userCode As String, hoCode As String) As String
            ' A shift counts as open when it began at or before dNow and has no end or ends after
            ' dNow, so a shift ending exactly at dNow does not count.
            Dim dt = GetTable("SELECT 1 FROM user_shift WHERE us_code = @p0 AND ho_code = @p1 AND sh_from <= @p2 AND (sh_to IS NULL OR sh_to > @p2)", userCode, hoCode, dNow)
            Return If(dt.Rows.Count > 0, "0", "No cash shift is open for this user, please open a shift")
        End Function

        Public Function GetOutlets(hoCode As String) As DataTable
            ' Only 'LB' outlets are listed, and their name comes back under the column bcc_desc.
            Return GetTable("SELECT ou_code, ou_name AS bcc_desc FROM outlet WHERE ho_code = @p0 AND ou_type = 'LB' ORDER BY ou_name", hoCode)
        End Function

    End Class

End Namespace
