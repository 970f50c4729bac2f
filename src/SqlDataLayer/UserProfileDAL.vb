Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.SqlDataLayer

    Public Class UserProfileDAL

        ' The user's rights on a screen; Add is False when the user has no row for it.
        Public Function GetUserRightsByUniqueid(userCode As String, sModule As String, uniqueId As String, hoCode As String) As UserRightsDto
            Dim dt = GetTable("SELECT ur_add FROM user_screen_rights WHERE us_code = @p0 AND ur_module = @p1 AND ur_uniqueid = @p2 AND ho_code = @p3", userCode, sModule, uniqueId, hoCode)
            Return New UserRightsDto With {.Add = dt.Rows.Count > 0 AndAlso CBool(dt.Rows(0)("ur_add"))}
        End Function

    End Class

End Namespace
