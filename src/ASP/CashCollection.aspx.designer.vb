Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Public Class collection_cashcollection_aspx
        Inherits Global.Collection_CashCollection
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Collection/CashCollection.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies As String() = New String(3) {}
                dependencies(0) = "~/Collection/CashCollection.aspx"
                dependencies(1) = "~/Collection/CashCollection.aspx.vb"
                dependencies(2) = "~/UIComponents/Alerts.ascx"
                dependencies(3) = "~/UIComponents/Alerts.ascx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode>
        Private Function __BuildControl__control3() As HtmlMeta
            Dim ctrl As HtmlMeta = New HtmlMeta()
            CType(ctrl, IAttributeAccessor).SetAttribute("charset", "utf-8")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Cash Collection"))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "Css/CollectionStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            ctrl.Href = "../Img/favicon.ico"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Dim meta As HtmlMeta = __BuildControl__control3()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(meta)
            Dim title As HtmlTitle = __BuildControl__control4()
            parser.AddParsedSubObject(title)
            Dim collectionStyleLink As HtmlLink = __BuildControl__control5()
            parser.AddParsedSubObject(collectionStyleLink)
            Dim iconLink As HtmlLink = __BuildControl__control6()
            parser.AddParsedSubObject(iconLink)
            Dim emrStyleLink As HtmlLink = __BuildControl__control7()
            parser.AddParsedSubObject(emrStyleLink)
            Dim jqueryUiLink As HtmlLink = __BuildControl__control8()
            parser.AddParsedSubObject(jqueryUiLink)
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
            Return ctrl
        End Function

        Private Sub __Render__control2(__w As HtmlTextWriter, parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            parameterContainer.Controls(5).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 1359, True)
            __w.Write(Session("OpCounter"))
            __w.Write("'){" & vbCrLf & "               ChangeOutlet();" & vbCrLf & "            }" & vbCrLf & "            //  SetHeight();" & vbCrLf & "           // SelectCounter('")
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 1359, 2785, True)
            __w.Write(Session("countername"))
            __w.Write("';" & vbCrLf & "              //SelectCounter('")
            __w.Write(Session("HoCode"))
            __w.Write("');" & vbCrLf & "              //$('#ddlCounter').text('")
            __w.Write(Session("countername"))
            Me.WriteUTF8ResourceString(__w, 4144, 351, True)
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 4495, 1513, True)
            __w.Write(Session("HoCode"))
            __w.Write("' + '&cncode=' + '")
            __w.Write(Session("OpCounter"))
            Me.WriteUTF8ResourceString(__w, 6008, 12490, True)
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 18498, 426, True)
            __w.Write(Session("HoCode"))
            __w.Write("'.length != 0 && Counter != 0) {" & vbCrLf & "              var url = '../OP/OPAjaxRequest.aspx?ReqType=OP_SetMHCode' + '&MH_Code=' + '")
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 18924, 760, True)
            __w.Write(Session("OpCounter"))
            Me.WriteUTF8ResourceString(__w, 19684, 1240, True)
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 20924, 10880, True)
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 31804, 10167, True)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlalert1() As uicomponents_alerts_ascx
            Dim ctrl As uicomponents_alerts_ascx = New uicomponents_alerts_ascx()
            alert1 = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "alert1"
            ctrl.CurrentModule = "CL"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control9(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style="""">" & vbCrLf & "                Working...Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            updateProgress1 = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
            ctrl.ID = "updateProgress1"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnUserShift() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnUserShift = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnUserShift"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlname() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("b")
            name = ctrl
            ctrl.ID = "name"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 10px")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Reason for cancellation : "))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtCancelRemarks() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            txtCancelRemarks = ctrl
            ctrl.ID = "txtCancelRemarks"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "")
            ctrl.Rows = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin: 5px; width: 90%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlHidden1() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Hidden1 = ctrl
            ctrl.ID = "Hidden1"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdoutletname() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdoutletname = ctrl
            ctrl.ID = "hdoutletname"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control11() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Text = "--Select--"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control10(__ctrl As ListItemCollection)
            Dim selectItem As ListItem = __BuildControl__control11()
            __ctrl.Add(selectItem)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlDdlCounter() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            DdlCounter = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DdlCounter"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chooseCombo")
            ctrl.Width = New Unit(181.0R, UnitType.Pixel)
            __BuildControl__control10(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdhocod() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdhocod = ctrl
            ctrl.ID = "hdhocod"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdcounter() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdcounter = ctrl
            ctrl.ID = "hdcounter"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdblcode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdblcode = ctrl
            ctrl.ID = "hdblcode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdopdcode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdopdcode = ctrl
            ctrl.ID = "hdopdcode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control13() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Patient ID"))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtGDRPtID() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtGDRPtID = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtGDRPtID"
            ctrl.Name = "txtGDRPtID"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; font-weight: bold;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
            ctrl.Disabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control14() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default; white-space: initial;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Patient Name"))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtGDRPtNAme() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtGDRPtNAme = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtGDRPtNAme"
            ctrl.Name = "txtGDRPtNAme"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; font-weight: bold;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
            ctrl.Disabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control15() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default; white-space: initial;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Age/Gender"))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtAgeGender() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtAgeGender = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtAgeGender"
            ctrl.Name = "txtAgeGender"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 120px; font-weight: bold;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
            ctrl.Disabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control16() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default; white-space: initial;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Bill No"))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtHDRBillNo() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtHDRBillNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtHDRBillNo"
            ctrl.Name = "txtHDRBillNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; font-weight: bold;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("align", "left")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control17() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Module"))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtModuleType() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtModuleType = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtModuleType"
            ctrl.Name = "txtModuleType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; font-weight: bold;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("align", "left")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control18() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default;")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Payable Amount")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Amount"))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlspnHDRPtAmt() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            spnHDRPtAmt = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "spnHDRPtAmt"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size: 15px; color: rgb(226, 41, 7); cursor: default; font-weight: bold;")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlbtnTSave() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            btnTSave = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnTSave"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "s")
            ctrl.Value = "Save [Alt+S]"
            CType(ctrl, IAttributeAccessor).SetAttribute("tooltip", "Save")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 0%; width: 100px; height: 30px; top: 0px; left: 0px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "ValidateAmount();")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlbtnSave() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            btnSave = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnSave"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.Value = "Save"
            CType(ctrl, IAttributeAccessor).SetAttribute("tooltip", "Save")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 0%; width: 100px; top: 0px; left: 0px; display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlbtDeleteBillDetl() As Button
            Dim ctrl As Button = New Button()
            btDeleteBillDetl = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btDeleteBillDetl"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Cancel "
            ctrl.ToolTip = "Cancel"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlCloseButton() As Button
            Dim ctrl As Button = New Button()
            CloseButton = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CloseButton"
            ctrl.AccessKey = "O"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Close [Alt+O]"
            ctrl.ToolTip = "Close"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 0%; width: 100px; height: 30px;")
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblCounter() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            lblCounter = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblCounter"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "line-height: 22px !important")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "DropDownPanel")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click here to change outLet")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "ChangeOutlet();")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Select An Outlet"))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtFDate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtFDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtFDate"
            ctrl.Name = "txtFDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "1")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtTDate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtTDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtTDate"
            ctrl.Name = "txtTDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtbillno() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtbillno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtbillno"
            ctrl.Name = "txtbillno"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "3")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "srchfield")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtPatientNo() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtPatientNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPatientNo"
            ctrl.Name = "txtPatientNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "4")
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "srchfield")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtPatientName() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtPatientName = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPatientName"
            ctrl.Name = "txtPatientName"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            ctrl.MaxLength = 50
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "srchfield")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlddlModl() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlModl = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlModl"
            CType(ctrl, IAttributeAccessor).SetAttribute("name", "ddlBill")
            CType(ctrl, IAttributeAccessor).SetAttribute("size", "1")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 90%;")
            ctrl.AutoPostBack = True
            ctrl.TabIndex = 6
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlsubLbl() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            subLbl = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "subLbl"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default; color: black;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlcmbSub() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            cmbSub = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single2")
            ctrl.Name = "cmbSub"
            ctrl.ID = "cmbSub"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlbtnShow() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            btnShow = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnShow"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "r")
            ctrl.Value = "Search [Alt+R]"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 0px; white-space: initial;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "8")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlbtnClear() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            btnClear = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnClear"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 0px; white-space: initial;")
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "c")
            ctrl.Value = "Clear [Alt+C]"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "9")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control19(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(41971, 2869, True))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <body>" & vbCrLf & "                                        <tr title=""Click to collect cash"">" & vbCrLf & "                                            <td style=""padding-right: 7px;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control21
            Return ctrl
        End Function

        Public Sub __DataBind__control21(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnBMCSlNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "hdnBMCSlNo")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control22
            Return ctrl
        End Function

        Public Sub __DataBinding__control22(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("BMC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnOUCOde"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "hdnOUCOde")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control23
            Return ctrl
        End Function

        Public Sub __DataBinding__control23(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("ou_code"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control24() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCNCODE"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "hdnCNCODE")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control24
            Return ctrl
        End Function

        Public Sub __DataBinding__control24(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("cn_code"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdipno"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control25
            Return ctrl
        End Function

        Public Sub __DataBinding__control25(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("IP_NO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnBillSerial"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "hdnBillSerial")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control26
            Return ctrl
        End Function

        Public Sub __DataBinding__control26(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("BillSerial"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control27() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""padding-right: 7px;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                <span class=""spnPatientName"">" & vbCrLf & "                                                    ")
            ctrl.SetStaticString(2, vbCrLf & "                                                </span>" & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""padding-right: 7px;"">" & vbCrLf & "                                                " & vbCrLf & "                                                " & vbCrLf & "                                                ")
            ctrl.SetStaticString(3, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control27
            Return ctrl
        End Function

        Public Sub __DataBind__control27(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("Module"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(container.DataItem("OUNAME"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(CDate(container.DataItem("BMD_DATE")).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnBillDate"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control28
            Return ctrl
        End Function

        Public Sub __DataBinding__control28(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(CDate(container.DataItem("BMD_DATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control29() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(10, 9)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""padding-right: 7px;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""padding-right: 7px;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""padding-right: 7px;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                <span class=""spnPatientName"">" & vbCrLf & "                                                    ")
            ctrl.SetStaticString(4, vbCrLf & "                                                </span>" & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                ")
            ctrl.SetStaticString(5, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: right;"">" & vbCrLf & "                                                " & vbCrLf & "                                                ")
            ctrl.SetStaticString(6, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: right; display: none;"">" & vbCrLf & "                                                " & vbCrLf & "                                                ")
            ctrl.SetStaticString(7, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: right;"">" & vbCrLf & "                                                " & vbCrLf & "                                                ")
            ctrl.SetStaticString(8, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                ")
            ctrl.SetStaticString(9, vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    </body>" & vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control29
            Return ctrl
        End Function

        Public Sub __DataBind__control29(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("BillNo"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(container.DataItem("BillMode"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(container.DataItem("ptno"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(container.DataItem("ptname"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, Convert.ToString(container.DataItem("age") & "/ " & container.DataItem("gender"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, Convert.ToString(If(Not IsDBNull(container.DataItem("net")), FormatNumber(CDbl(container.DataItem("net")), CInt(hdnDecimal.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False), ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(6, Convert.ToString(If(Not IsDBNull(container.DataItem("advance")), FormatNumber(CDbl(container.DataItem("advance")), CInt(hdnDecimal.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False), "0.00"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(7, Convert.ToString(If(Not IsDBNull(container.DataItem("ptpayable")), FormatNumber(CDbl(container.DataItem("ptpayable")), CInt(hdnDecimal.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False), "0.00"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(8, Convert.ToString(container.DataItem("USNAME"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control20(__ctrl As Control)
            Dim rowStartLiteral As DataBoundLiteralControl = __BuildControl__control21()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStartLiteral)
            Dim bmcSlNoHidden As HtmlInputHidden = __BuildControl__control22()
            parser.AddParsedSubObject(bmcSlNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim ouCodeHidden As HtmlInputHidden = __BuildControl__control23()
            parser.AddParsedSubObject(ouCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim cnCodeHidden As HtmlInputHidden = __BuildControl__control24()
            parser.AddParsedSubObject(cnCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim ipNoHidden As HtmlInputHidden = __BuildControl__control25()
            parser.AddParsedSubObject(ipNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim billSerialHidden As HtmlInputHidden = __BuildControl__control26()
            parser.AddParsedSubObject(billSerialHidden)
            Dim moduleLiteral As DataBoundLiteralControl = __BuildControl__control27()
            parser.AddParsedSubObject(moduleLiteral)
            Dim billDateHidden As HtmlInputHidden = __BuildControl__control28()
            parser.AddParsedSubObject(billDateHidden)
            Dim billLiteral As DataBoundLiteralControl = __BuildControl__control29()
            parser.AddParsedSubObject(billLiteral)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlrptCollection() As Repeater
            Dim ctrl As Repeater = New Repeater()
            rptCollection = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control19))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control20))
            ctrl.ID = "rptCollection"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnDecimal() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnDecimal = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDecimal"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnModule() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnModule = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnModule"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnBMC_SLNO() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnBMC_SLNO = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnBMC_SLNO"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnOu_Code() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnOu_Code = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnOu_Code"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnCn_Code() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnCn_Code = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCn_Code"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnCollected() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnCollected = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCollected"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfCashSettled() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfCashSettled = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfCashSettled"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfbmncredit() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfbmncredit = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfbmncredit"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfbmncash() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfbmncash = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfbmncash"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfbmncheque() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfbmncheque = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfbmncheque"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfbmncard() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfbmncard = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfbmncard"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfbmnchequeno() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfbmnchequeno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfbmnchequeno"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfbmdcexpiry() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfbmdcexpiry = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfbmdcexpiry"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfbmccardno() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfbmccardno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfbmccardno"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfbmccardname() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfbmccardname = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfbmccardname"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfbmncollectedcash() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfbmncollectedcash = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfbmncollectedcash"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfbalancecashreturn() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfbalancecashreturn = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfbalancecashreturn"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfccauthcode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfccauthcode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfccauthcode"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfbmccardappcode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfbmccardappcode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfbmccardappcode"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfaccountno() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfaccountno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfaccountno"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfbank() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfbank = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfbank"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfcardexpiry() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfcardexpiry = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfcardexpiry"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnReceiptNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnReceiptNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnReceiptNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnCounterName() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnCounterName = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCounterName"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfreason() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfreason = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfreason"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnScrollBodyHeight() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnScrollBodyHeight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnScrollBodyHeight"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnSwipeCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnSwipeCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSwipeCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnSwipeID() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnSwipeID = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSwipeID"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnBatchNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnBatchNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnBatchNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnInvoiceNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnInvoiceNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnInvoiceNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnInvoiceDate() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnInvoiceDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnInvoiceDate"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdipno() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdipno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdipno"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfBpcode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfBpcode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfBpcode"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfBkccode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfBkccode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfBkccode"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhfBanktrantype() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hfBanktrantype = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfBanktrantype"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnBillPrint() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnBillPrint = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnBillPrint"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnMobileNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnMobileNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMobileNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnEmail() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnEmail = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnEmail"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnBill_Serial() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnBill_Serial = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnBill_Serial"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnDigitalPrint() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnDigitalPrint = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDigitalPrint"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control12(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(44840, 499, True))
            Dim patientIdLabel As HtmlGenericControl = __BuildControl__control13()
            parser.AddParsedSubObject(patientIdLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 12%;"">" & vbCrLf & "                                        "))
            Dim patientIdText As HtmlInputText = __BuildControltxtGDRPtID()
            parser.AddParsedSubObject(patientIdText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 6%;"">" & vbCrLf & "                                        "))
            Dim patientNameLabel As HtmlGenericControl = __BuildControl__control14()
            parser.AddParsedSubObject(patientNameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 16%;"">" & vbCrLf & "                                        "))
            Dim patientNameText As HtmlInputText = __BuildControltxtGDRPtNAme()
            parser.AddParsedSubObject(patientNameText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        "))
            Dim ageGenderLabel As HtmlGenericControl = __BuildControl__control15()
            parser.AddParsedSubObject(ageGenderLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 12%;"">" & vbCrLf & "                                        "))
            Dim ageGenderText As HtmlInputText = __BuildControltxtAgeGender()
            parser.AddParsedSubObject(ageGenderText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        "))
            Dim billNoLabel As HtmlGenericControl = __BuildControl__control16()
            parser.AddParsedSubObject(billNoLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 12%;"">" & vbCrLf & "                                        "))
            Dim billNoText As HtmlInputText = __BuildControltxtHDRBillNo()
            parser.AddParsedSubObject(billNoText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        "))
            Dim moduleLabel As HtmlGenericControl = __BuildControl__control17()
            parser.AddParsedSubObject(moduleLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 12%;"">" & vbCrLf & "                                        "))
            Dim moduleText As HtmlInputText = __BuildControltxtModuleType()
            parser.AddParsedSubObject(moduleText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        <span style=""float: right"">"))
            Dim amountLabel As HtmlGenericControl = __BuildControl__control18()
            parser.AddParsedSubObject(amountLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        "))
            Dim amountSpan As HtmlGenericControl = __BuildControlspnHDRPtAmt()
            parser.AddParsedSubObject(amountSpan)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(45339, 547, True))
            Dim tSaveButton As HtmlInputButton = __BuildControlbtnTSave()
            parser.AddParsedSubObject(tSaveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim saveButton As HtmlInputButton = __BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <input type=""button"" id=""btnCancel"" class=""NewButton"" value=""Cancel"" style=""margin-right: 0%; height: 30px; width: 100px; margin-left: 0%; display: none;"" onclick=""ShowDialogForCancel();"" />" & vbCrLf & "                            "))
            Dim deleteBillButton As Button = __BuildControlbtDeleteBillDetl()
            parser.AddParsedSubObject(deleteBillButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(45886, 273, True))
            Dim closeButtonCtrl As Button = __BuildControlCloseButton()
            parser.AddParsedSubObject(closeButtonCtrl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(46159, 489, True))
            Dim counterLabel As HtmlGenericControl = __BuildControllblCounter()
            parser.AddParsedSubObject(counterLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(46648, 258, True))
            Dim fromDateText As HtmlInputText = __BuildControltxtFDate()
            parser.AddParsedSubObject(fromDateText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(46906, 256, True))
            Dim toDateText As HtmlInputText = __BuildControltxtTDate()
            parser.AddParsedSubObject(toDateText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47162, 278, True))
            Dim searchBillNoText As HtmlInputText = __BuildControltxtbillno()
            parser.AddParsedSubObject(searchBillNoText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47440, 282, True))
            Dim searchPatientNoText As HtmlInputText = __BuildControltxtPatientNo()
            parser.AddParsedSubObject(searchPatientNoText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47722, 284, True))
            Dim searchPatientNameText As HtmlInputText = __BuildControltxtPatientName()
            parser.AddParsedSubObject(searchPatientNameText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(48006, 277, True))
            Dim moduleList As DropDownList = __BuildControlddlModl()
            parser.AddParsedSubObject(moduleList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            Dim subLabel As HtmlGenericControl = __BuildControlsubLbl()
            parser.AddParsedSubObject(subLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            Dim subSelect As HtmlSelect = __BuildControlcmbSub()
            parser.AddParsedSubObject(subSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 8%"">" & vbCrLf & "                                        "))
            Dim showButton As HtmlInputButton = __BuildControlbtnShow()
            parser.AddParsedSubObject(showButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 7%"">" & vbCrLf & "                                        "))
            Dim clearButton As HtmlInputButton = __BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(48283, 284, True))
            Dim collectionRepeater As Repeater = __BuildControlrptCollection()
            parser.AddParsedSubObject(collectionRepeater)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(48567, 451, True))
            Dim decimalHidden As HtmlInputHidden = __BuildControlhdnDecimal()
            parser.AddParsedSubObject(decimalHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim codeHidden As HtmlInputHidden = __BuildControlhdnCode()
            parser.AddParsedSubObject(codeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim moduleHidden As HtmlInputHidden = __BuildControlhdnModule()
            parser.AddParsedSubObject(moduleHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim bmcSlNoHidden As HtmlInputHidden = __BuildControlhdnBMC_SLNO()
            parser.AddParsedSubObject(bmcSlNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim ouCodeHidden As HtmlInputHidden = __BuildControlhdnOu_Code()
            parser.AddParsedSubObject(ouCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim cnCodeHidden As HtmlInputHidden = __BuildControlhdnCn_Code()
            parser.AddParsedSubObject(cnCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim collectedHidden As HtmlInputHidden = __BuildControlhdnCollected()
            parser.AddParsedSubObject(collectedHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim cashSettledHidden As HtmlInputHidden = __BuildControlhfCashSettled()
            parser.AddParsedSubObject(cashSettledHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim creditHidden As HtmlInputHidden = __BuildControlhfbmncredit()
            parser.AddParsedSubObject(creditHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim cashHidden As HtmlInputHidden = __BuildControlhfbmncash()
            parser.AddParsedSubObject(cashHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim chequeHidden As HtmlInputHidden = __BuildControlhfbmncheque()
            parser.AddParsedSubObject(chequeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim cardHidden As HtmlInputHidden = __BuildControlhfbmncard()
            parser.AddParsedSubObject(cardHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim chequeNoHidden As HtmlInputHidden = __BuildControlhfbmnchequeno()
            parser.AddParsedSubObject(chequeNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim chequeExpiryHidden As HtmlInputHidden = __BuildControlhfbmdcexpiry()
            parser.AddParsedSubObject(chequeExpiryHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim cardNoHidden As HtmlInputHidden = __BuildControlhfbmccardno()
            parser.AddParsedSubObject(cardNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim cardNameHidden As HtmlInputHidden = __BuildControlhfbmccardname()
            parser.AddParsedSubObject(cardNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim collectedCashHidden As HtmlInputHidden = __BuildControlhfbmncollectedcash()
            parser.AddParsedSubObject(collectedCashHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim balanceCashReturnHidden As HtmlInputHidden = __BuildControlhfbalancecashreturn()
            parser.AddParsedSubObject(balanceCashReturnHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim ccAuthCodeHidden As HtmlInputHidden = __BuildControlhfccauthcode()
            parser.AddParsedSubObject(ccAuthCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim cardAppCodeHidden As HtmlInputHidden = __BuildControlhfbmccardappcode()
            parser.AddParsedSubObject(cardAppCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim accountNoHidden As HtmlInputHidden = __BuildControlhfaccountno()
            parser.AddParsedSubObject(accountNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim bankHidden As HtmlInputHidden = __BuildControlhfbank()
            parser.AddParsedSubObject(bankHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim cardExpiryHidden As HtmlInputHidden = __BuildControlhfcardexpiry()
            parser.AddParsedSubObject(cardExpiryHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim receiptNoHidden As HtmlInputHidden = __BuildControlhdnReceiptNo()
            parser.AddParsedSubObject(receiptNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim counterNameHidden As HtmlInputHidden = __BuildControlhdnCounterName()
            parser.AddParsedSubObject(counterNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim reasonHidden As HtmlInputHidden = __BuildControlhfreason()
            parser.AddParsedSubObject(reasonHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim scrollBodyHeightHidden As HtmlInputHidden = __BuildControlhdnScrollBodyHeight()
            parser.AddParsedSubObject(scrollBodyHeightHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim swipeCodeHidden As HtmlInputHidden = __BuildControlhdnSwipeCode()
            parser.AddParsedSubObject(swipeCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim swipeIdHidden As HtmlInputHidden = __BuildControlhdnSwipeID()
            parser.AddParsedSubObject(swipeIdHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim batchNoHidden As HtmlInputHidden = __BuildControlhdnBatchNo()
            parser.AddParsedSubObject(batchNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim invoiceNoHidden As HtmlInputHidden = __BuildControlhdnInvoiceNo()
            parser.AddParsedSubObject(invoiceNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim invoiceDateHidden As HtmlInputHidden = __BuildControlhdnInvoiceDate()
            parser.AddParsedSubObject(invoiceDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim ipNoHidden As HtmlInputHidden = __BuildControlhdipno()
            parser.AddParsedSubObject(ipNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim bpCodeHidden As HtmlInputHidden = __BuildControlhfBpcode()
            parser.AddParsedSubObject(bpCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim bkcCodeHidden As HtmlInputHidden = __BuildControlhfBkccode()
            parser.AddParsedSubObject(bkcCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim bankTranTypeHidden As HtmlInputHidden = __BuildControlhfBanktrantype()
            parser.AddParsedSubObject(bankTranTypeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim billPrintHidden As HtmlInputHidden = __BuildControlhdnBillPrint()
            parser.AddParsedSubObject(billPrintHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim mobileNoHidden As HtmlInputHidden = __BuildControlhdnMobileNo()
            parser.AddParsedSubObject(mobileNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim emailHidden As HtmlInputHidden = __BuildControlhdnEmail()
            parser.AddParsedSubObject(emailHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim billSerialHidden As HtmlInputHidden = __BuildControlhdnBill_Serial()
            parser.AddParsedSubObject(billSerialHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim digitalPrintHidden As HtmlInputHidden = __BuildControlhdnDigitalPrint()
            parser.AddParsedSubObject(digitalPrintHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control31() As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btnShow"
            ctrl.EventName = "ServerClick"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control30(__ctrl As UpdatePanelTriggerCollection)
            Dim showTrigger As AsyncPostBackTrigger = __BuildControl__control31()
            __ctrl.Add(showTrigger)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlupdPanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            updPanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
            ctrl.ID = "updPanel1"
            __BuildControl__control30(ctrl.Triggers)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim scriptManagerCtrl As ScriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManagerCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim alertCtrl As uicomponents_alerts_ascx = __BuildControlalert1()
            parser.AddParsedSubObject(alertCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim progressCtrl As UpdateProgress = __BuildControlupdateProgress1()
            parser.AddParsedSubObject(progressCtrl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(49018, 539, True))
            Dim userShiftHidden As HtmlInputHidden = __BuildControlhdnUserShift()
            parser.AddParsedSubObject(userShiftHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <!-- Section for cancel -->" & vbCrLf & "            <div id=""DivCancel"" style=""height: auto; display: none; box-sizing: border-box;"">" & vbCrLf & "                "))
            Dim reasonLabel As HtmlGenericControl = __BuildControlname()
            parser.AddParsedSubObject(reasonLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim cancelRemarksText As HtmlTextArea = __BuildControltxtCancelRemarks()
            parser.AddParsedSubObject(cancelRemarksText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim hidden1Ctrl As HtmlInputHidden = __BuildControlHidden1()
            parser.AddParsedSubObject(hidden1Ctrl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(49557, 316, True))
            Dim outletNameHidden As HtmlInputHidden = __BuildControlhdoutletname()
            parser.AddParsedSubObject(outletNameHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(49873, 355, True))
            Dim counterList As DropDownList = __BuildControlDdlCounter()
            parser.AddParsedSubObject(counterList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim hoCodeHidden As HtmlInputHidden = __BuildControlhdhocod()
            parser.AddParsedSubObject(hoCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim counterHidden As HtmlInputHidden = __BuildControlhdcounter()
            parser.AddParsedSubObject(counterHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim blCodeHidden As HtmlInputHidden = __BuildControlhdblcode()
            parser.AddParsedSubObject(blCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim opdCodeHidden As HtmlInputHidden = __BuildControlhdopdcode()
            parser.AddParsedSubObject(opdCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "                <table id=""tbloutlet"" width=""100%"">" & vbCrLf & "                </table>" & vbCrLf & "            </div>" & vbCrLf & "            "))
            Dim updatePanelCtrl As UpdatePanel = __BuildControlupdPanel1()
            parser.AddParsedSubObject(updatePanelCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    " & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControlTree(__ctrl As collection_cashcollection_aspx)
            InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim head As HtmlHead = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim form As HtmlForm = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 601841500
        End Function

        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
