Namespace Cylaza.Mediware.CAS.Core

    Public Class MenuBLL
        Public Function GetUserMenuData(hoCode As String, userCode As String, userName As String, sModule As String, menuType As String, parent As String) As DataTable
            ' Only hoCode, userCode and sModule filter the rows, and each row gives one menu id
            ' the user may use.
            Return GetTable("SELECT cmenu_uniqueid FROM user_menu_rights WHERE ho_code = @p0 AND us_code = @p1 AND cmenu_module = @p2", hoCode, userCode, sModule)
        End Function
    End Class

End Namespace
