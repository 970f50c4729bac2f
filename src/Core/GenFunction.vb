Imports System.Globalization
Imports System.IO

Namespace Cylaza.Mediware.CAS.Core

    Public Class GenFunction

        ' Sends a browser that has not signed in to the hospital system's sign-in.
        Public Sub CheckSession()
            Dim context = HttpContext.Current
            ' Appending "" turns a missing session value into "", so a missing or empty UserCode
            ' both count as not signed in.
            If context.Session("UserCode") & "" = "" Then
                ' Passing True ends the current response, so nothing after this call runs for that
                ' request.
                context.Response.Redirect("~/Login.aspx", True)
            End If
        End Sub

        Public Sub AddToLogFile(message As String, ex As Exception, sModule As String, sUser As String)
            Dim folder = HttpContext.Current.Server.MapPath("~/App_Data")
            ' CreateDirectory does nothing when the folder already exists.
            Directory.CreateDirectory(folder)
            ' Each entry is an invariant-culture timestamp and the message, followed by the
            ' exception's full text on the next line when ex is given.
            File.AppendAllText(Path.Combine(folder, "CashCollection.log"),
                               DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & Environment.NewLine & If(ex Is Nothing, "", ex.ToString() & Environment.NewLine))
        End Sub

        Public Function ConvertToDate(text As String, ByRef value As Date, format As String) As Boolean
            ' Only the exact format in the invariant culture is accepted, so "31/02/2026" and
            ' "2026-12-16" both fail for "dd/MM/yyyy". On failure, value is overwritten with
            ' Date.MinValue.
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        Public Sub RunScript(page As Page, script As String, addScriptTag As Boolean)
            If addScriptTag Then
                ' Wraps the script in a jQuery ready handler so it runs after the DOM has loaded.
                ' Script tags are added in either case.
                script = "$(document).ready(function() {   " & script & "});"
            End If
            ' A key built from the timestamp and a random number lets several blocks register in
            ' one request, because blocks with a repeated key and type are ignored.
            ScriptManager.RegisterClientScriptBlock(page, page.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), script, True)
        End Sub

        Public Function GetDateString(value As Date, format As String) As String
            ' With the invariant culture, "/" in the format always stays "/", whatever the
            ' server's culture.
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
