Imports System.Text.RegularExpressions

' The jobs of the Cash Collection page, over HTTP on the running host, signed in through the sign-in stand-in.
Public Class PageTests

    <Fact>
    Public Sub OpensSignedInWithThePendingBillsAndModules()
        ' A new session carries no cookies, so it is not signed in.
        Dim anonymous As New WebSession
        anonymous.Request(WebSession.PagePath)
        ' The redirect isn't followed, so the 302 itself and its Location can be checked.
        Assert.Equal(Net.HttpStatusCode.Found, anonymous.Status)
        Assert.Equal("/Login.aspx", anonymous.Location)

        ' Signs in as CASH1 and opens the page.
        Dim web = WebSession.OnPage()
        Assert.Equal(Net.HttpStatusCode.OK, web.Status)
        ' Bills are listed by date and then serial, so 000101 comes first.
        Assert.StartsWith("000101,", web.BillNos())
        Assert.Contains(",000201,", web.BillNos())
        Assert.Contains(",000301", web.BillNos())
        ' 000099 is older than the default two-day range.
        Assert.DoesNotContain("000099", web.BillNos())
        ' In the module list, All is selected and LB and PH are shown as BILLING and PHARMACY.
        Assert.Matches("<option selected=""selected"" value=""All"">All</option>\s*<option value=""OP"">OP</option>\s*<option value=""LB"">BILLING</option>\s*<option value=""PH"">PHARMACY</option>", web.Html)
        ' The hidden fields carry the hospital's bill-print setting and its number of decimals.
        Assert.Equal("Y", web.Value("hdnBillPrint"))
        Assert.Equal("2", web.Value("hdnDecimal"))
        Assert.Contains("ChangeOutlet();", web.Html)
        ' What the page's head links is served: the script its dialogs run on, and the icon.
        For Each linked In {"node_modules/jquery/dist/jquery.min.js", "node_modules/jquery-ui/dist/jquery-ui.min.js", "Img/favicon.ico"}
            ' Linked paths are requested relative to the host's root.
            web.Request(linked)
            Assert.Equal(Net.HttpStatusCode.OK, web.Status)
        Next
    End Sub

    <Fact>
    Public Sub ChoosesTheCounter()
        Dim web = WebSession.SignedIn()
        ' The page method returns option markup, and the doubled space inside "<option  value" is
        ' matched literally.
        Dim list As String = web.PageMethod("SelectCounter", New With {.sMhCode = "HO1"})
        Assert.Contains("<option  value='OPC1'>OP Counter 1</option>", list)
        Assert.Contains("<option  value='IPC1'>IP Counter</option>", list)
        ' HO2 has no counters, so the method answers with a message instead of options.
        Assert.Contains("No Counter found", web.PageMethod("SelectCounter", New With {.sMhCode = "HO2"}))

        ' An unknown counter code gets an empty body.
        Assert.Equal("", web.Request("OP/OPAjaxRequest.aspx?ReqType=OP_SetMHCode&MH_Code=HO1&cncode=NONE"))
        Assert.Equal("OP Counter 1", web.Request("OP/OPAjaxRequest.aspx?ReqType=OP_SetMHCode&MH_Code=HO1&cncode=OPC1"))
        web.Request(WebSession.PagePath)
        ' Reopening the page shows the counter name that OPAjaxRequest stored in the session.
        Assert.Matches("<span id=""lblCounter""[^>]*>OP Counter 1</span>", web.Html)
    End Sub

    <Fact>
    Public Sub SearchesByDatesAndBillNo()
        Dim web = WebSession.OnPage()
        Dim fields = web.FormFields()
        ' A from date after today is rejected against the to date.
        fields("txtFDate") = Date.Today.AddDays(1).ToString("dd/MM/yyyy")
        web.PostBack("btnShow", fields)
        Assert.Equal("Please enter valid from date. To date cannot be less than from date", web.ShownMessage())

        fields = web.FormFields()
        ' 31 February fails the dd/MM/yyyy parse.
        fields("txtFDate") = "31/02/2026"
        web.PostBack("btnShow", fields)
        Assert.Equal("Please enter valid from date", web.ShownMessage())

        fields = web.FormFields()
        fields("txtFDate") = Date.Today.ToString("dd/MM/yyyy")
        ' The short bill number "201" is padded to six digits, both for the search and in the
        ' textbox shown back.
        fields("txtbillno") = "201"
        web.PostBack("btnShow", fields)
        Assert.Equal("000201", web.BillNos())
        Assert.Equal("000201", web.Value("txtbillno"))
    End Sub

    <Fact>
    Public Sub ModuleChoiceFillsItsOutletsAndFiltersByOutlet()
        Dim web = WebSession.OnPage()
        Dim fields = web.FormFields()
        fields("ddlModl") = "PH"
        ' Posting with ddlModl as the event target raises the module change, which refills the
        ' outlet list.
        web.PostBack("ddlModl", fields)
        Assert.Matches("<label id=""subLbl""[^>]*>Pharmacy</label>", web.Html)
        Assert.Matches("<option value="""">ALL</option>\s*<option value=""PH1"">Main Pharmacy</option>\s*<option value=""PH2"">Ward Pharmacy</option>", web.Html)

        fields = web.FormFields()
        ' The outlet is set in both cmbSub and hdnCode.
        fields("cmbSub") = "PH2"
        fields("hdnCode") = "PH2"
        web.PostBack("btnShow", fields)
        Assert.Equal("000202", web.BillNos())
    End Sub

    <Fact>
    Public Sub ClearResetsTheFilters()
        Dim web = WebSession.OnPage()
        Dim fields = web.FormFields()
        fields("txtbillno") = "301"
        fields("txtPatientName") = "anil"
        fields("ddlModl") = "LB"
        web.PostBack("btnShow", fields)
        Assert.Equal("000301", web.BillNos())

        ' Posts the page as it stands after the search, so the clear has to reset those filters
        ' itself.
        web.PostBack("btnClear", web.FormFields())
        Assert.Equal("", web.Value("txtbillno"))
        Assert.Equal("", web.Value("txtPatientName"))
        ' After the clear, the from date returns to two days back.
        Assert.Equal(Date.Today.AddDays(-2).ToString("dd/MM/yyyy"), web.Value("txtFDate"))
        Assert.Contains("<option selected=""selected"" value=""All"">All</option>", web.Html)
        Assert.Contains("000101", web.BillNos())
    End Sub

    ' What the payment entry posts for bill 000102, paid 750 in cash, on the page the user opened at counter OPC1.
    Private Function CashPaymentOf000102(web As WebSession) As Dictionary(Of String, String)
        ' Puts counter OPC1 into the session before the page is opened.
        web.Request("OP/OPAjaxRequest.aspx?ReqType=OP_SetMHCode&MH_Code=HO1&cncode=OPC1")
        web.Request(WebSession.PagePath)
        ' The tempered token stops the match from starting in a row that ends before 000102, so
        ' only that bill's row is captured.
        Dim row = Regex.Match(web.Html, "<tr title=""Click to collect cash"">(?:(?!</tr>)[\s\S])*000102[\s\S]*?</tr>").Value
        Dim fields = web.FormFields()
        ' Reads the bill serial from the hidden input in that row.
        fields("hdnBMC_SLNO") = WebSession.Attributes(Regex.Match(row, "<input [^>]*class=""hdnBMCSlNo""[^>]*>").Value)("value")
        fields("hdnModule") = "OP Billing"
        fields("hdnCollected") = "750.00"
        ' Cash given, settled and collected are all 750, and every other amount is 0.
        For Each name In {"hfbmncash", "hfCashSettled", "hfbmncollectedcash"}
            fields(name) = "750"
        Next
        For Each name In {"hfbalancecashreturn", "hfbmncheque", "hfbmncard", "hdnSwipeCode"}
            fields(name) = "0"
        Next
        Return fields
    End Function

    <Fact>
    Public Sub CollectsABillOnce()
        ' The save button posted by a user without the add right, whose page disables it, collects nothing.
        Dim clerk = WebSession.SignedIn("CLERK1")
        ' CLERK1 has no add right, so the save is refused.
        clerk.PostBack("btnSave", CashPaymentOf000102(clerk))
        Assert.Equal("User has no rights to collect cash", clerk.ShownMessage())

        Dim web = WebSession.SignedIn()
        Dim fields = CashPaymentOf000102(web)
        ' The copy lets the blank cash amount leave fields untouched for the valid post that
        ' follows.
        Dim unreadable As New Dictionary(Of String, String)(fields)
        ' A blank cash amount makes the save fail.
        unreadable("hfbmncash") = ""
        web.PostBack("btnSave", unreadable)
        Assert.Equal("Failed to save data", web.ShownMessage())

        ' PostBack adds event keys to the dictionary it gets, so a copy is passed here.
        web.PostBack("btnSave", New Dictionary(Of String, String)(fields))
        Assert.Equal("Cash collected successfully", web.ShownMessage())
        ' After saving, the page calls the print dialog with the bill serial and the hospital's
        ' 'Y' print setting.
        Assert.Contains("ShowPrintDialogwithDigital('" & fields("hdnBMC_SLNO") & "','Y'", web.Html)
        ' The collected bill drops out of the pending list.
        Assert.DoesNotContain("000102", web.BillNos())

        ' Posting the same payment again is refused with this message.
        web.PostBack("btnSave", fields)
        Assert.Equal("Bill edited, please check", web.ShownMessage())
    End Sub

    <Fact>
    Public Sub CancelAnswersItsWarning()
        Dim web = WebSession.OnPage()
        Dim fields = web.FormFields()
        fields("hfreason") = "Duplicate bill"
        web.PostBack("btDeleteBillDetl", fields)
        ' The cancel button answers with its warning message.
        Assert.Equal("Deletion.", web.ShownMessage())
    End Sub

    <Fact>
    Public Sub CloseButtonClosesInsteadOfPosting()
        Dim web = WebSession.OnPage()
        Assert.Contains("name=""CloseButton""", web.Html)
        ' A client script replaces the Close button's onclick so that clicking it runs CloseWindow
        ' and does not post.
        Assert.Contains("$('#CloseButton').attr('onclick', 'CloseWindow(); return false;');", web.Html)
        Assert.Contains("function CloseWindow() {", web.Html)
    End Sub

    <Fact>
    Public Sub CheckCashlimitAnswersWithinAndOver()
        Dim web = WebSession.SignedIn()
        ' Builds the page method's argument: a paramData string dictionary with IP0001 at HO1 and
        ' no previous cash.
        Dim args = Function(cash As String) New With {.paramData = New Dictionary(Of String, String) From {{"cash", cash}, {"ipno", "IP0001"}, {"hocode", "HO1"}, {"prevcash", "0"}}}
        ' 4000 is within the 5000 limit, so msg is empty.
        Assert.Equal("", web.PageMethod("CheckCashlimit", args("4000"))("msg"))
        Assert.Contains("Cash limit of 5000.00", web.PageMethod("CheckCashlimit", args("6000"))("msg"))
    End Sub

End Class
