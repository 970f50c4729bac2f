Imports System.Text
Imports System.Web.Services
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.SqlDataLayer

''' <summary>
''' Lists bills awaiting collection within a date range and records a cash, cheque or card
''' settlement for one chosen bill. Page_Load copies hospital flags into hidden fields,
''' EditDelRights fills the module list, and FillData binds the repeater from those filters.
''' btnSave_ServerClick reads the payment details that client script wrote into the hidden fields,
''' re-queries the bill to confirm its amount, saves, and then rebinds through FillData. The two
''' shared web methods answer client script calls without a postback.
''' </summary>
Public Class Collection_CashCollection
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents alert1 As Global.ASP.uicomponents_alerts_ascx
    Protected WithEvents updateProgress1 As Global.System.Web.UI.UpdateProgress
    Protected WithEvents hdnUserShift As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents name As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtCancelRemarks As Global.System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents Hidden1 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdoutletname As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents DdlCounter As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents hdhocod As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdcounter As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdblcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdopdcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtGDRPtID As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtGDRPtNAme As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtAgeGender As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtHDRBillNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtModuleType As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents spnHDRPtAmt As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnTSave As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnSave As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btDeleteBillDetl As Global.System.Web.UI.WebControls.Button
    Protected WithEvents CloseButton As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lblCounter As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtFDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtTDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtbillno As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtPatientNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtPatientName As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents ddlModl As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents subLbl As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents cmbSub As Global.System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents btnShow As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnClear As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents rptCollection As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents hdnDecimal As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnModule As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnBMC_SLNO As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnOu_Code As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnCn_Code As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnCollected As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfCashSettled As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfbmncredit As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfbmncash As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfbmncheque As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfbmncard As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfbmnchequeno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfbmdcexpiry As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfbmccardno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfbmccardname As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfbmncollectedcash As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfbalancecashreturn As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfccauthcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfbmccardappcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfaccountno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfbank As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfcardexpiry As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnReceiptNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnCounterName As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfreason As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnScrollBodyHeight As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnSwipeCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnSwipeID As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnBatchNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnInvoiceNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnInvoiceDate As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdipno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfBpcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfBkccode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfBanktrantype As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnBillPrint As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnMobileNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnEmail As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnBill_Serial As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnDigitalPrint As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents updPanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Set when the page instance is created, and each request creates a new instance, so this is
    ''' today's date for that request. It gives the default range of two days ago through today,
    ''' both on first load and in btnClear_ServerClick.
    ''' </summary>
    Dim dStartDate As Date = Date.Today
    ''' <summary>
    ''' Shared helper for this page instance, used for the session check, dd/MM/yyyy parsing and
    ''' exception logging.
    ''' </summary>
    Dim genFun As New GenFunction


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Registered on every request, first load or postback, so the client date pickers are set
        ' up again after each postback. With addScriptTag False, the call is not wrapped in a
        ' document-ready handler.
        RunScript("calender();", False)
        ' The session check runs before any of the Session lookups that follow.
        genFun.CheckSession()
        ' With no operating counter in the session, the client is asked to choose one through
        ' ChangeOutlet() once the DOM is ready. Otherwise the counter label and hidden counter
        ' field are filled. Processing continues in both cases.
        If Session("OpCounter") = Nothing Then
            RunScript("ChangeOutlet();", True)
        Else
            lblCounter.InnerText = Session("CounterName")
            hdnCounterName.Value = Session("OpCounter")
        End If
        Try
            If Not IsPostBack Then
                Dim dtBillType As New DataTable
                Dim objBilling As New BillingBLL

                ' Reads three hospital-level flags: user cash shift, digital bill, and bill print
                ' on collection. Concatenating with "" turns a DBNull column into an empty string,
                ' so later tests such as hdnUserShift.Value = "Y" just come out false instead of
                ' throwing.
                dtBillType = objBilling.GetAssameBillType(Session("HoCode").ToString())
                If dtBillType.Rows.Count > 0 Then
                    hdnUserShift.Value = dtBillType.Rows(0)("MHC_USERCASHSHIFT") & ""
                    hdnDigitalPrint.Value = dtBillType.Rows(0)("MHC_DIGITALBILL") & ""
                    hdnBillPrint.Value = dtBillType.Rows(0)("MHC_BILLPRINTCOLLECTION") & ""
                End If

                ' EditDelRights must run before FillData, because FillData reads
                ' ddlModl.SelectedValue to pick the module filter. Rebuilding the list leaves its
                ' first item selected.
                EditDelRights()
                ' The from date is today minus two days and the to date is today. Both use the
                ' invariant culture, so the slashes match the dd/MM/yyyy pattern that FillData
                ' parses back.
                txtFDate.Value = dStartDate.AddDays(-2).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                txtTDate.Value = dStartDate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                Dim IndentDtl As New IndentBLL
                ' The number of decimal places, which btnSave_ServerClick uses to round both sides
                ' of its amount comparison.
                hdnDecimal.Value = IndentDtl.GetHospitalSettings().HospitalDecimal()
                FillData()
                ' An empty list means none of the three collection menu entries matched in
                ' EditDelRights, so there is no module to search.
                If ddlModl.Items.Count = 0 Then
                    RunScript("ShowError('Warning','User has no rights to collect cash');", False)
                End If
            Else
                ' On postback the start-date picker is re-created with maxDate 0, so it offers no
                ' future dates.
                RunScript("$('#txtStartDate').datepicker({dateFormat: 'dd/mm/yy',maxDate:0 }).show();", True)


                ' With no module selected, the sub-filter label and list are hidden on the client
                ' once the DOM is ready.
                If ddlModl.SelectedValue = "" Then
                    RunScript("$('#subLbl').hide();", True)
                    RunScript("$('#cmbSub').hide();", True)
                End If
            End If

            ' Refreshes the counter label on every request, including postbacks.
            lblCounter.InnerHtml = Session("CounterName")
        Catch ex As Exception
            ' The log entry carries the method name and request URL. The user sees only a generic
            ' load error.
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to load page');", False)
        End Try
    End Sub

    ''' <summary>
    ''' Encodes a value so it can sit inside a quoted JavaScript string literal. The print call in
    ''' btnSave_ServerClick uses it so that quotes, backslashes or line breaks in bill or patient
    ''' values cannot end the literal early.
    ''' </summary>
    Private Shared Function JsText(ByVal value As String) As String
        Return System.Web.HttpUtility.JavaScriptStringEncode(value)
    End Function

    ''' <summary>
    ''' Registers through ScriptManager so the script also runs after partial UpdatePanel postbacks.
    ''' When addScriptTag is True, the script is wrapped in jQuery document-ready. The key joins a
    ''' timestamp in seconds with Rnd, so several scripts registered in one request get different
    ''' keys; ScriptManager registers a given type and key pair only once.
    ''' </summary>
    Private Sub RunScript(Script As String, Optional addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' Reruns the search with whatever filters are currently entered.
    ''' </summary>
    Protected Sub btnShow_ServerClick(sender As Object, e As EventArgs) Handles btnShow.ServerClick
        FillData()
    End Sub

    ''' <summary>
    ''' Checks the filter inputs, turns the module and sub-filter into GetBills arguments, and binds
    ''' the result to rptCollection. It needs ddlModl already filled by EditDelRights.
    ''' </summary>
    Private Sub FillData()
        Dim objCollection As New CollectionBLL
        Dim dtBillColl As DataTable
        Dim sBillNo As String
        Dim bResult As Boolean

        Dim dtStartDate As Date
        Dim sModule As String = ""
        Dim sPatientname As String
        Dim sMRNO As String
        Dim strSQLQueryWhere As String = ""
        Dim dtToDate As Date

        dtBillColl = New DataTable
        sBillNo = ""
        sPatientname = ""
        sMRNO = ""
        ' Single quotes and surrounding spaces are removed from the three search boxes. The
        ' cleaned text is written back, so it is what the user sees after the postback.
        txtbillno.Value = txtbillno.Value.Replace("'", "").Trim()
        txtPatientNo.Value = txtPatientNo.Value.Replace("'", "").Trim()
        txtPatientName.Value = txtPatientName.Value.Replace("'", "").Trim()

        Try
            If txtPatientNo.Value.Trim.Length > 0 Then
                Dim objPatientNumberConvert As New PatientBLL
                ' The typed patient number is replaced by PatientNumberConvert's result. That
                ' result is shown back in the box and passed to GetBills as the MR number.
                txtPatientNo.Value = objPatientNumberConvert.PatientNumberConvert(txtPatientNo.Value.Trim())
                sMRNO = txtPatientNo.Value.Trim()
            End If


            ' Both dates are required and must parse as dd/MM/yyyy. On failure a warning is shown,
            ' focus moves to the box, and the method returns before binding, so the repeater keeps
            ' the rows from its previous bind.
            If txtFDate.Value <> "" Then
                bResult = genFun.ConvertToDate(txtFDate.Value, dtStartDate, "dd/MM/yyyy")
                If bResult = False Then
                    RunScript("ShowError('Warning','Please enter valid from date');", False)
                    txtFDate.Focus()
                    Exit Sub
                End If
            Else
                RunScript("ShowError('Warning','Please enter valid from date');", False)
                txtFDate.Focus()
                Exit Sub
            End If


            If txtTDate.Value <> "" Then
                bResult = genFun.ConvertToDate(txtTDate.Value, dtToDate, "dd/MM/yyyy")
                If bResult = False Then
                    RunScript("ShowError('Warning','Please enter valid to date');", False)
                    txtTDate.Focus()
                    Exit Sub
                End If
            Else
                RunScript("ShowError('Warning','Please enter valid to date');", False)
                txtTDate.Focus()
                Exit Sub

            End If

            ' Date.Compare returns more than zero only when the from date is later than the to
            ' date. Equal dates pass and search a single day.
            If Date.Compare(dtStartDate, dtToDate) > 0 Then
                RunScript("ShowError('Warning','Please enter valid from date. To date cannot be less than from date');", False)
                txtFDate.Focus()
                Exit Sub

            End If

            If txtPatientName.Value <> "" Then
                ' The patient name is passed in upper case.
                sPatientname = txtPatientName.Value.Trim().ToUpper
            End If

            If txtbillno.Value <> "" Then
                ' Normalises the bill number to exactly six characters: shorter input is
                ' left-padded with zeros and longer input is cut to its first six. For example,
                ' "123" becomes "000123" and "12345678" becomes "123456".
                txtbillno.Value = txtbillno.Value.PadLeft(6, "0").Substring(0, 6)
                sBillNo = txtbillno.Value.Trim()
            End If

            ' "All" sends an empty module to GetBills and hides the sub-filter on the server side.
            If ddlModl.SelectedValue = "All" Then
                sModule = ""
                subLbl.Visible = False
                cmbSub.Visible = False
            End If

            ' For OP and IP the extra clause filters on a counter code; for PH and LB it filters
            ' on an outlet code. The clause is added only when cmbSub has a non-empty value, and
            ' the inserted "ALL" item has an empty value. The code is taken from hdnCode, not from
            ' cmbSub, and single quotes in it are doubled before it is placed inside the SQL
            ' literal.
            If ddlModl.SelectedValue = "OP" Or ddlModl.SelectedValue = "IP" Then
                If cmbSub.Value <> "" Then
                    strSQLQueryWhere = " AND CN_CODE = '" & hdnCode.Value.Replace("'", "''") & "' "
                End If
                sModule = ddlModl.SelectedValue
            ElseIf ddlModl.SelectedValue = "PH" Then
                If cmbSub.Value <> "" Then
                    strSQLQueryWhere = " AND OU_CODE =  '" & hdnCode.Value.Replace("'", "''") & "' "
                End If
                sModule = ddlModl.SelectedValue
            ElseIf ddlModl.SelectedValue = "LB" Then
                If cmbSub.Value <> "" Then
                    strSQLQueryWhere = " AND OU_CODE =  '" & hdnCode.Value.Replace("'", "''") & "' "
                End If
                sModule = ddlModl.SelectedValue
            End If

            ' The arguments are, in order: from date, to date, module, bill number, patient name,
            ' an empty serial slot (btnSave_ServerClick passes the bill serial there), the extra
            ' where clause, and the MR number.
            dtBillColl = objCollection.GetBills(dtStartDate, dtToDate, sModule, sBillNo, sPatientname, "", strSQLQueryWhere, sMRNO)
            ' When the result is Nothing or has no rows, an empty DataTable is bound so the
            ' repeater drops the old rows. SetHeight runs after the DOM is ready in both branches.
            If IsNothing(dtBillColl) OrElse dtBillColl.Rows.Count = 0 Then
                rptCollection.DataSource = New DataTable
                rptCollection.DataBind()
                txtbillno.Focus()
                RunScript("SetHeight();", True)
            Else
                rptCollection.DataSource = dtBillColl
                rptCollection.DataBind()
                RunScript("SetHeight();", True)
                txtbillno.Focus()
            End If

        Catch ex As Exception
            ' Logged with the method name and URL. The user sees a generic load error.
            Dim gen As New GenFunction
            gen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to load data');", False)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the sub-filter list that matches the chosen module into cmbSub, or hides it for any
    ''' other value. This is the same dispatch that EditDelRights performs for the first item.
    ''' </summary>
    Protected Sub ddlModl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlModl.SelectedIndexChanged
        If ddlModl.SelectedValue = "OP" Then
            LoadOPCounter()
        ElseIf ddlModl.SelectedValue = "PH" Then
            LoadPharmacyOutlet()
        ElseIf ddlModl.SelectedValue = "LB" Then
            LoadBillingOutlet()
        ElseIf ddlModl.SelectedValue = "IP" Then
            LoadIPCounter()
        Else
            subLbl.Visible = False
            cmbSub.Visible = False
        End If

        ddlModl.Focus()
    End Sub

    ''' <summary>
    ''' Binds the hospital's OP counters, showing CNC_DESC with CN_CODE as the value. It then puts
    ''' "ALL" with an empty value first; FillData treats that empty value as no counter filter.
    ''' </summary>
    Private Sub LoadOPCounter()
        Dim dtCounter As New DataTable
        Dim _objOPAdvance As New OPAdvanceBLL

        dtCounter = _objOPAdvance.GetCounter(Session("HoCode"))
        cmbSub.DataSource = dtCounter
        cmbSub.DataTextField = "CNC_DESC"
        cmbSub.DataValueField = "CN_CODE"
        cmbSub.DataBind()
        cmbSub.Items.Insert(0, New System.Web.UI.WebControls.ListItem("ALL", ""))
        subLbl.InnerText = "OP Counter"
        subLbl.Visible = True
        cmbSub.Visible = True
    End Sub

    ''' <summary>
    ''' Same pattern as LoadOPCounter, but the counters come from IPAdmissionBLL and the label reads
    ''' IP Counter.
    ''' </summary>
    Private Sub LoadIPCounter()
        Dim dtCounter As New DataTable
        Dim _objIpAdmission As New IPAdmissionBLL
        dtCounter = _objIpAdmission.GetCounter(Session("HoCode"))
        cmbSub.DataSource = dtCounter
        cmbSub.DataTextField = "CNC_DESC"
        cmbSub.DataValueField = "CN_CODE"
        cmbSub.DataBind()
        cmbSub.Items.Insert(0, New System.Web.UI.WebControls.ListItem("ALL", ""))
        subLbl.InnerText = "IP Counter"
        subLbl.Visible = True
        cmbSub.Visible = True
    End Sub

    ''' <summary>
    ''' Binds pharmacy outlets, showing PHC_NAME with OU_CODE as the value, with "ALL" (empty value)
    ''' first. FillData turns a chosen outlet into an OU_CODE clause.
    ''' </summary>
    Private Sub LoadPharmacyOutlet()
        Dim dtoutlet As New DataTable
        Dim _objPharmacy As New PharmacyBLL
        dtoutlet = _objPharmacy.GetOutlets(Session("HoCode"))
        cmbSub.DataSource = dtoutlet
        cmbSub.DataTextField = "PHC_NAME"
        cmbSub.DataValueField = "OU_CODE"
        cmbSub.DataBind()
        cmbSub.Items.Insert(0, New System.Web.UI.WebControls.ListItem("ALL", ""))
        subLbl.InnerText = "Pharmacy"
        subLbl.Visible = True
        cmbSub.Visible = True
    End Sub

    ''' <summary>
    ''' Binds billing outlets, showing BCC_DESC with OU_CODE as the value, with "ALL" (empty value)
    ''' first.
    ''' </summary>
    Private Sub LoadBillingOutlet()
        Dim DtBillingOutlet As New DataTable
        Dim objBilling As New BillingBLL
        DtBillingOutlet = objBilling.GetOutlets(Session("HoCode"))
        cmbSub.DataSource = DtBillingOutlet
        cmbSub.DataTextField = "BCC_DESC"
        cmbSub.DataValueField = "OU_CODE"
        cmbSub.DataBind()
        cmbSub.Items.Insert(0, New System.Web.UI.WebControls.ListItem("ALL", ""))
        subLbl.InnerText = "Billing Outlet"
        subLbl.Visible = True
        cmbSub.Visible = True
    End Sub

    ''' <summary>
    ''' Called from client script. It returns an HTML fragment holding a select with id ddlCounter,
    ''' filled from InsuranceBLL.GetCounters for the given hospital code, or a "No Counter found"
    ''' message when there are no rows. Any exception is logged and an empty string is returned, so
    ''' the caller receives no markup.
    ''' </summary>
    <WebMethod()>
    Public Shared Function SelectCounter(ByVal sMhCode As String) As String
        Dim dtcounters As New DataTable()
        Dim Sb As New StringBuilder
        Sb.Append("")
        Try
            Dim objInsurance As New InsuranceBLL
            dtcounters = objInsurance.GetCounters("" & sMhCode & "")
            If dtcounters.Rows.Count > 0 Then
                Sb.AppendLine("<div style='margin-top:15px'>")
                Sb.AppendLine("<table class='W100'>")

                Sb.AppendLine("<tr>")
                Sb.AppendLine("<select id='ddlCounter' style='width:100%'>")

                ' One option per counter row, with CN_CODE as the value and CNC_DESC as the text,
                ' in the order the rows were returned.
                For i As Integer = 0 To dtcounters.Rows.Count - 1
                    Sb.AppendLine(" <option  value='" & dtcounters.Rows(i)("CN_CODE") & "'>" & dtcounters.Rows(i)("CNC_DESC") & "</option>")
                Next

                Sb.AppendLine("  </select>")
                Sb.AppendLine(" </td>")
                Sb.AppendLine(" </tr>")

                Sb.AppendLine("  </table>")
            Else
                Sb.AppendLine("<br /><div style='width: 68%;' >No Counter found .</div>")

            End If

            Sb.AppendLine("</div>")
            Return Sb.ToString

        Catch ex As Exception
            Dim genfun1 As New GenFunction
            genfun1.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The save runs in a fixed order: session check, Add-right check, optional shift check,
    ''' re-query of the bill by serial, comparison of its payable with the client amount, filling
    ''' the DTO from hidden fields, then the save. Any failed check exits before anything is
    ''' written. On success it shows a message, may open the print dialog, and refreshes the list.
    ''' </summary>
    Protected Sub btnSave_ServerClick(sender As Object, e As EventArgs) Handles btnSave.ServerClick

        Dim objCollection As New CollectionBLL
        Dim dtCollection As DataTable

        Dim dCollected As Double
        Dim bResult As Boolean

        Dim dtFromDate As Date
        Dim dChequedate As Date
        Dim sCode() As String
        Dim dtToDate As Date
        Dim sModule As String = ""
        Dim objColl As New BillCollectionDto
        ' Counter and user come from the session. In VB, Nothing = "" is True, so a missing
        ' session key also ends the save with the session-expired warning, before any database
        ' call.
        Dim sCNCode = CType(Session("OpCounter"), String)
        Dim sUSCode = CType(Session("UserCode"), String)
        Dim dCashcollected As Double
        Dim sCardexpdate As Date
        If sCNCode = "" Or sUSCode = "" Then
            RunScript("ShowError('Warning','Session Expired');", False)
            Exit Sub
        End If

        Try
            Dim userprofileDAL As New UserProfileDAL
            ' The rights are read again on every save. Without the Add right nothing is saved,
            ' whatever state the save button has on the client.
            If Not userprofileDAL.GetUserRightsByUniqueid(sUSCode, "CL", "CASHCOLLECTION", Session("HoCode")).Add Then
                RunScript("ShowError('Warning','User has no rights to collect cash');", False)
                Exit Sub
            End If
            ' The shift check runs only when the hospital's cash-shift flag is "Y". CheckUserShift
            ' returns "0" when saving may go ahead; any other text is shown as the warning with
            ' its quotes removed, and the save button is enabled again so the user can retry.
            If hdnUserShift.Value = "Y" Then
                Dim checkUserShift As String = ""
                Dim objBilling As New BillingBLL
                Dim generic As New GenFunction
                checkUserShift = objBilling.CheckUserShift(Date.Now, Session("UserCode"), Session("HoCode"))
                If checkUserShift <> "0" Then
                    generic.RunScript(Me, "ShowError('Warning','" & checkUserShift.Replace("'", "") & "');$('#btnSave').removeAttr('disabled');", False)
                    Exit Sub
                End If
            End If

            ' The bill is looked up again with the same from and to dates the list was searched
            ' with.
            bResult = genFun.ConvertToDate(txtFDate.Value, dtFromDate, "dd/MM/yyyy")
            bResult = genFun.ConvertToDate(txtTDate.Value, dtToDate, "dd/MM/yyyy")


            ' Maps the module label of the chosen row to the module code GetBills expects. Labels
            ' not listed here, such as "OP Consolidate", leave sModule empty.
            If hdnModule.Value = "OP Billing" Or hdnModule.Value = "OP Return" Then
                sModule = "OP"
            ElseIf hdnModule.Value = "Pharmacy Billing" Or hdnModule.Value = "Pharmacy Return" Then
                sModule = "PH"
            ElseIf hdnModule.Value = "Billing" Or hdnModule.Value = "Billing Return" Then
                sModule = "LB"
            ElseIf hdnModule.Value = "IP Refund" Then
                sModule = "IP"
            End If
            ' Re-queries only this bill by passing its serial in the sixth argument. When no row
            ' comes back for that serial, range and module, the save stops with the "Bill edited"
            ' warning.
            dtCollection = objCollection.GetBills(dtFromDate, dtToDate, sModule, "", "", hdnBMC_SLNO.Value, "", "")
            If IsNothing(dtCollection) Then
                RunScript("ShowError('Warning','Bill edited, please check');", False)
                Exit Sub
            Else
                If dtCollection.Rows.Count = 0 Then
                    RunScript("ShowError('Warning','Bill edited, please check');", False)
                    Exit Sub
                End If
            End If
            ' The stored payable is taken as an absolute value, and both amounts are formatted to
            ' the hospital's decimals before being compared as text. For example, with 2 decimals,
            ' -150.004 from the database gives "150.00"; a client amount of 150 matches it, but
            ' 150.01 does not, so the save is refused.
            dCollected = Math.Abs(dtCollection.Rows(0)("ptpayable"))
            ' The hidden field's text is converted to Double here. Text that cannot be converted
            ' throws, and the save ends in the generic error.
            dCashcollected = hdnCollected.Value
            If FormatNumber(dCollected, hdnDecimal.Value) <> FormatNumber(dCashcollected, hdnDecimal.Value) Then
                RunScript("ShowError('Warning','Bill edited, please check');", False)
                Exit Sub
            End If


            ' Every payment field is copied from hidden inputs that the client payment dialog
            ' filled: serial, cash paid, cash settled and change returned.
            objColl.BMC_SLNO = hdnBMC_SLNO.Value
            objColl.CASHAMT = hfbmncash.Value
            objColl.CASHSETTLED = hfCashSettled.Value
            objColl.CASHRET = hfbalancecashreturn.Value

            objColl.CHEQUEAMT = hfbmncheque.Value
            ' Cheque number, date, bank and account are set only when the cheque amount is above
            ' zero. Bank transaction type and the two bank codes are additionally set only when
            ' they are non-empty; otherwise the DTO keeps its own values for them.
            If objColl.CHEQUEAMT > 0 Then
                objColl.CHEQUENO = hfbmnchequeno.Value

                ' The cheque date is read from hfbmdcexpiry in dd/MM/yyyy form.
                bResult = genFun.ConvertToDate(hfbmdcexpiry.Value, dChequedate, "dd/MM/yyyy")

                objColl.CHEQUEDATE = dChequedate
                If hfBanktrantype.Value <> "" Then
                    objColl.BMC_BANKTRANSTYPE = hfBanktrantype.Value
                End If
                If hfBpcode.Value <> "" Then
                    objColl.BP_CODE = hfBpcode.Value
                End If
                If hfBkccode.Value <> "" Then
                    objColl.BKC_CODE = hfBkccode.Value
                End If
                objColl.CHEQUEBANK = hfbank.Value
                objColl.CHEQUEBANKACNO = hfaccountno.Value

            End If


            objColl.CARDAMT = hfbmncard.Value
            ' Card expiry, name, number, receipt number and authority code are recorded only when
            ' the card amount is above zero.
            If objColl.CARDAMT > 0 Then
                bResult = genFun.ConvertToDate(hfcardexpiry.Value, sCardexpdate, "dd/MM/yyyy")
                objColl.CARDEXPDATE = sCardexpdate
                objColl.NAMEONCARD = hfbmccardname.Value
                objColl.CARDNO = hfbmccardno.Value
                objColl.RECEIPTNO = hdnReceiptNo.Value
                objColl.AUTHORITYCODE = hfccauthcode.Value
                ' "0" in hdnSwipeCode skips the swipe details. Any other value is split on commas:
                ' the first part goes to BMC_SWBKCODE and the second to SW_CODE, so "A,B" stores A
                ' and B respectively.
                If hdnSwipeCode.Value <> "0" Then
                    sCode = hdnSwipeCode.Value.Trim().Split(",")
                    objColl.SW_CODE = sCode(1)
                    objColl.BMC_SWBKCODE = sCode(0)
                End If

            End If

            ' The counter and user recorded with the collection are the session's, not values sent
            ' from the client.
            objColl.CN_CODE = Session("OpCounter").ToString()
            objColl.US_CODE = Session("UserCode").ToString()
            objColl.IPNO = hdipno.Value

            ' SaveCollectionEntry receives the full module label, not the short code. The four
            ' labels listed below get the "collected" message; any other label, including the
            ' return labels and "IP Refund", gets "returned".
            If objCollection.SaveCollectionEntry(hdnModule.Value.Trim, objColl) Then
                If hdnModule.Value.Trim = "Pharmacy Billing" Or hdnModule.Value.Trim = "OP Billing" Or hdnModule.Value.Trim = "Billing" Or hdnModule.Value.Trim = "OP Consolidate" Then
                    RunScript("ShowError('Info','Cash collected successfully');", False)
                Else
                    RunScript("ShowError('Info','Cash returned successfully');", False)
                End If
                ' The print dialog opens only when the module is not "IP Refund" and the
                ' hospital's print-on-collection flag is "Y". Every argument is passed through
                ' JsText, and the patient name also has its quotes removed first.
                If hdnModule.Value <> "IP Refund" Then
                    If hdnBillPrint.Value = "Y" Then
                        RunScript("ShowPrintDialogwithDigital('" + JsText(hdnBMC_SLNO.Value) + "','Y','" + JsText(txtPatientNo.Value) + "','" + JsText(txtPatientName.Value.Trim().Replace("'", "")) + "','" + JsText(hdnMobileNo.Value) + "','" + JsText(hdnEmail.Value) + "','" + JsText(hdnModule.Value) + "','" + JsText(hdnBill_Serial.Value) + "');", True)
                    End If

                End If
                ' Rebinds the list with the current filters after a successful save.
                FillData()
            Else
                RunScript("ShowError('Error','Failed to save data');", False)
            End If
            ' Shows the parent dialog's close button after a success or a reported save failure.
            ' It is not reached when an exception goes to the catch block.
            RunScript("window.parent.$('.ui-dialog-titlebar-close').css('display', 'block');", False)
        Catch ex As Exception
            Dim gen As New GenFunction
            gen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to save data');", False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the CNC_DESC of the session's counter for the session's hospital, or "" when the
    ''' lookup gives Nothing or no rows. The return value is set by assigning to the function name.
    ''' </summary>
    Public Function GetCounterName() As String
        Dim objCollection As New CollectionBLL
        Dim dtCounter As DataTable

        dtCounter = New DataTable
        dtCounter = objCollection.GetCounter(Session("HoCode"), Session("OpCounter"))
        If IsNothing(dtCounter) Then
            GetCounterName = ""
        Else
            If dtCounter.Rows.Count = 0 Then
                GetCounterName = ""
            Else
                GetCounterName = dtCounter.Rows(0)("CNC_DESC")
            End If
        End If
    End Function


    ''' <summary>
    ''' Only shows a warning; no data is changed.
    ''' </summary>
    Protected Sub btDeleteBillDetl_Click(sender As Object, e As EventArgs) Handles btDeleteBillDetl.Click
        RunScript("ShowError('Warning','Deletion.');", False)

    End Sub

    ''' <summary>
    ''' Turns a bound value into dd/MM/yyyy text. DBNull, an empty string and any type other than
    ''' DateTime or String give "". A string is parsed with the "dd/MM/yyyy hh:mm:ss tt" pattern; if
    ''' parsing fails, a warning is shown and "" is returned. It is Protected, so binding
    ''' expressions in the page markup can call it.
    ''' </summary>
    Protected Function DateNullCheck(ByVal ObjDate As Object) As String
        Dim objGen As New GenFunction
        Dim result As Boolean
        Dim dexpDate As Date

        If IsDBNull(ObjDate) Then
            DateNullCheck = ""
        Else
            If TypeOf (ObjDate) Is DateTime Then
                DateNullCheck = objGen.GetDateString(ObjDate, "dd/MM/yyyy")
            ElseIf TypeOf (ObjDate) Is String Then
                If ObjDate <> "" Then
                    Dim strExpDt As String
                    strExpDt = ObjDate
                    result = objGen.ConvertToDate(strExpDt, dexpDate, "dd/MM/yyyy hh:mm:ss tt")
                    If result = False Then
                        objGen.RunScript(Me, "ShowError('Warning','Error in Expiry Date')", False)
                        DateNullCheck = ""
                    Else
                        DateNullCheck = objGen.GetDateString(dexpDate, "dd/MM/yyyy")
                    End If
                Else
                    DateNullCheck = ""
                End If

            Else
                DateNullCheck = ""

            End If
        End If
        Return DateNullCheck
    End Function

    ''' <summary>
    ''' Restores the first-load defaults: empty search boxes, the first module, the sub-filter
    ''' hidden and the default two-day range. It then searches again.
    ''' </summary>
    Protected Sub btnClear_ServerClick(sender As Object, e As EventArgs) Handles btnClear.ServerClick
        txtbillno.Value = ""
        txtPatientName.Value = ""
        txtPatientNo.Value = ""
        ddlModl.SelectedIndex = 0
        cmbSub.Visible = False
        subLbl.Visible = False
        txtFDate.Value = dStartDate.AddDays(-2).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        txtTDate.Value = dStartDate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        FillData()
    End Sub

    ''' <summary>
    ''' Called from client script with the keys cash, ipno, hocode and prevcash. Val keeps only the
    ''' leading numeric part, so "1200.50abc" becomes 1200.5 and "abc" becomes 0. The answer is
    ''' returned under "msg". A missing "cash" key throws, and the catch returns "msg" as "". A null
    ''' cash value returns an empty dictionary with no "msg" key.
    ''' </summary>
    <WebMethod()>
    Public Shared Function CheckCashlimit(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        Dim genfun As New GenFunction
        Try

            If Not IsNothing(paramData("cash")) Then
                Dim cashmessage As String = ""
                Dim _objIPAdmissionBLL As New IPAdmissionBLL
                cashmessage = _objIPAdmissionBLL.CheckCashLimit(Val(paramData("cash")), "B", paramData("ipno"), paramData("hocode"), Val(paramData("prevcash")))
                result.Add("msg", cashmessage)
            End If
            Return result
        Catch ex As Exception
            result.Add("msg", "")
            genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return result
        End Try
    End Function

    ''' <summary>
    ''' Reads the user's cash-collection rights and collection menu entries, sets btnTSave from the
    ''' Add right, and builds ddlModl from the entries found. For example, with only the OP and PH
    ''' entries the list is OP then PHARMACY, OP is selected and OP counters are loaded. "All" is
    ''' added only when all three entries are present.
    ''' </summary>
    Private Sub EditDelRights()
        Try
            ' Clearing first means repeated calls never duplicate items.
            ddlModl.Items.Clear()

            Dim bopbillcoll As String = "N"
            Dim bblbillcoll As String = "N"
            Dim bphbillcoll As String = "N"

            Dim objmenu As New MenuBLL

            Dim dtUserRights As New DataTable
            Dim userprofileDAL As New UserProfileDAL
            Dim rights As New UserRightsDto
            rights = userprofileDAL.GetUserRightsByUniqueid(Session("UserCode"), "CL", "CASHCOLLECTION", Session("HoCode"))
            dtUserRights = objmenu.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "CL", "S", "")
            'check for the user edit and delete rights
            If rights.Add = True Then
                'enable save buttton
                btnTSave.Disabled = False

            Else
                btnTSave.Disabled = True
            End If

            ' With no menu rows the list stays empty and the sub-filter is left unchanged;
            ' Page_Load then shows the no-rights warning.
            If dtUserRights.Rows.Count > 0 Then


                ' Each of the three flags becomes "Y" if its CMENU_UNIQUEID appears in any row.
                ' Repeated rows do no harm.
                For i As Integer = 0 To dtUserRights.Rows.Count - 1
                    If dtUserRights.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_OP_BILL_COLLECTION" Then
                        bopbillcoll = "Y"
                    End If

                    If dtUserRights.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_BL_BILL_COLLECTION" Then
                        bblbillcoll = "Y"
                    End If

                    If dtUserRights.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_PH_BILL_COLLECTION" Then
                        bphbillcoll = "Y"
                    End If
                Next

                If bopbillcoll = "Y" And bblbillcoll = "Y" And bphbillcoll = "Y" Then
                    ddlModl.Items.Add(New ListItem("All", "All"))
                End If

                If bopbillcoll = "Y" Then
                    ddlModl.Items.Add(New ListItem("OP", "OP"))
                End If

                If bblbillcoll = "Y" Then
                    ddlModl.Items.Add(New ListItem("BILLING", "LB"))
                End If

                If bphbillcoll = "Y" Then
                    ddlModl.Items.Add(New ListItem("PHARMACY", "PH"))
                End If

                ddlModl.DataBind()
                ' A DropDownList with no explicit selection reports its first item's value, so the
                ' sub-filter shown is the one for the first item added.
                If ddlModl.SelectedValue = "OP" Then
                    LoadOPCounter()
                ElseIf ddlModl.SelectedValue = "PH" Then
                    LoadPharmacyOutlet()
                ElseIf ddlModl.SelectedValue = "LB" Then
                    LoadBillingOutlet()
                ElseIf ddlModl.SelectedValue = "IP" Then
                    LoadIPCounter()
                Else
                    subLbl.Visible = False
                    cmbSub.Visible = False
                End If

            End If
        Catch ex As Exception
            ' Errors are only logged, so the page goes on with whatever list and button state were
            ' set before the exception.
            Dim gen As New GenFunction
            gen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
