' STAND-IN for the hospital system's sign-in, which is not part of this project: no password.
' It lists the users; choosing one sets Session UserCode, UserName and HoCode and opens the Cash Collection page.
Imports Cylaza.Mediware.CAS.Core

Public Class Login
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dtUsers = GetTable("SELECT us_code, us_name, ho_code FROM users ORDER BY us_code")
        For Each row As DataRow In dtUsers.Rows
            If row("us_code") = Request("user") Then
                Session("UserCode") = row("us_code")
                Session("UserName") = row("us_name")
                Session("HoCode") = row("ho_code")
                Response.Redirect("~/Collection/CashCollection.aspx", True)
            End If
        Next
        Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body><h3>Sign in (stand-in)</h3><form method=""post"" action=""Login.aspx""><select name=""user"">")
        For Each row As DataRow In dtUsers.Rows
            Response.Write("<option value=""" & HttpUtility.HtmlAttributeEncode(row("us_code")) & """>" & HttpUtility.HtmlEncode(row("us_code") & " - " & row("us_name")) & "</option>")
        Next
        Response.Write("</select> <input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub

End Class
