Imports Cylaza.Mediware.CAS.Core

' ~/OP/OPAjaxRequest.aspx: ReqType=OP_SetMHCode stores the chosen hospital and counter in the session and answers the counter's name.
Public Class OP_OPAjaxRequest
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        If Request.QueryString("ReqType") = "OP_SetMHCode" Then
            ' Looks up the counter by the hospital and counter codes from the query string.
            Dim dtCounter = New CollectionBLL().GetCounter(Request.QueryString("MH_Code"), Request.QueryString("cncode"))
            ' An unknown counter leaves the session unchanged and sends an empty body.
            If dtCounter.Rows.Count > 0 Then
                Session("HoCode") = Request.QueryString("MH_Code")
                Session("OpCounter") = Request.QueryString("cncode")
                Session("CounterName") = dtCounter.Rows(0)("CNC_DESC")
                ' The response body is only the counter's name.
                Response.Write(Session("CounterName"))
            End If
        End If
    End Sub

End Class
