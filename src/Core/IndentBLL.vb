Namespace Cylaza.Mediware.CAS.Core

    Public Class HospitalSettings
        Public Property HospitalDecimal As Integer
    End Class

    Public Class IndentBLL

        ' The settings of the signed-in user's hospital.
        Public Function GetHospitalSettings() As HospitalSettings
            ' A missing HoCode in the session becomes "", which matches no hospital, and Rows(0)
            ' then throws.
            Dim dt = GetTable("SELECT mhc_decimal FROM hospital WHERE ho_code = @p0", HttpContext.Current.Session("HoCode") & "")
            ' mhc_decimal is converted to Integer on assignment.
            Return New HospitalSettings With {.HospitalDecimal = dt.Rows(0)("mhc_decimal")}
        End Function

    End Class

End Namespace
