Namespace ASP

    ' ~/UIComponents/Alerts.ascx: the dialog in which the page's ShowError(type, message) shows its messages.
    Public Class uicomponents_alerts_ascx
        Inherits System.Web.UI.UserControl

        Public Property CurrentModule As String

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            writer.Write("<div id=""divAlert"" class=""AlertDialog"" data-module=""" & HttpUtility.HtmlAttributeEncode(CurrentModule) & """ style=""display: none;""><p id=""pAlertMessage""></p></div>")
        End Sub

    End Class

End Namespace
