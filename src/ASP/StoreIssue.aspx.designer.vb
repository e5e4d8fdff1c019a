Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Public Class pharmacystore_storeissue_aspx
        Inherits Global.PharmacyStore_StoreIssue
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/PharmacyStore/StoreIssue.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/StoreIssue.aspx"
                dependencies(1) = "~/PharmacyStore/StoreIssue.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As HtmlMeta
            Dim ctrl As HtmlMeta = New HtmlMeta()
            CType(ctrl, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
            ctrl.Content = "text/html; charset=utf-8"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("Ellíder :: Pharmacy Store - Easy Billing Hosptial Management System"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/OPStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlHead1() As HtmlHead
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Me.Head1 = ctrl
            ctrl.ID = "Head1"
            Dim metaCtrl As HtmlMeta = Me.__BuildControl__control2()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(metaCtrl)
            Dim titleCtrl As HtmlTitle = Me.__BuildControl__control3()
            parser.AddParsedSubObject(titleCtrl)
            Dim styleLink As HtmlLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(styleLink)
            Dim recordLink As HtmlLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(recordLink)
            Dim jqueryUiLink As HtmlLink = Me.__BuildControl__control6()
            parser.AddParsedSubObject(jqueryUiLink)
            Dim opStyleLink As HtmlLink = Me.__BuildControl__control7()
            parser.AddParsedSubObject(opStyleLink)
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderHead1))
            Return ctrl
        End Function

        Private Sub __RenderHead1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 349, True)
            parameterContainer.Controls(4).RenderControl(__w)
            parameterContainer.Controls(5).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 349, 3182, True)
            __w.Write(Session("HoCode"))
            __w.Write("' + ""&searchval="" + escape(sCurWord);" & vbCrLf & "                             break;" & vbCrLf & "                         case ""txtCustomer"":" & vbCrLf & "                             RequestUrl = ""../OP/OPAjaxRequest.aspx?ReqType=OP_RPCustomer&MhCode="" + '")
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 3531, 1142, True)
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 4673, 319, True)
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 4992, 4086, True)
            __w.Write(Session("StoreCounter"))
            Me.WriteUTF8ResourceString(__w, 9078, 12682, True)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divNormalMessage"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            ctrl.ID = "divLoadMessage"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblissueno() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblissueno = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblissueno"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "HighlightValue")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 5%;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("000165 "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnratetype() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnratetype = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnratetype"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnoucstock() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnoucstock = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnoucstock"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblissuedate() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblissuedate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblissuedate"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "HValue")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("22/1/2015"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllbloutlet() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lbloutlet = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lbloutlet"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "HValue")
            ctrl.Visible = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnoucode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnoucode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnoucode"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnfinyear() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnfinyear = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnfinyear"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnreqfull() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnreqfull = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnreqfull"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnsislno() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnsislno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnsislno"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtreqno() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtreqno = ctrl
            ctrl.Name = "txtreqno"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtreqno"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 12%;margin-right: 1%;margin-left: 1%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnsrslno() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnsrslno = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnsrslno"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtreqdate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtreqdate = ctrl
            ctrl.Name = "txtreqdate"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtreqdate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 8%;margin: 1% 7% 1% 0%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.Disabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtindent() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtindent = ctrl
            ctrl.Name = "txtindent"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtindent"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 19%;margin: 1% 2% 1% 1%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblcancel() As Label
            Dim ctrl As Label = New Label()
            Me.lblcancel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblcancel"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: red;font-size: 16px;")
            ctrl.Text = "Cancelled"
            ctrl.Visible = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllbltotissue() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lbltotissue = ctrl
            ctrl.ID = "lbltotissue"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "lblRefundSumaryHdr")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size: 25px;color: red;font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("0"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblamount() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblamount = ctrl
            ctrl.ID = "lblamount"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "lblRefundSumaryHdr")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size: 25px;color: red;font-weight: bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("0.0"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtrecieve() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtrecieve = ctrl
            ctrl.Name = "txtrecieve"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtrecieve"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 26%;margin: 0% 5% 1% 2%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory ")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtissuedby() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtissuedby = ctrl
            ctrl.Name = "txtissuedby"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtissuedby"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 13%;margin-left: 3.5%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory ")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlPatientDataDiv() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.PatientDataDiv = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "PatientDataDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "               <label style=""margin-left: 3%;margin-right: 1%;"">  Req#</label>" & vbCrLf & "                  "))
            Dim reqNoText As HtmlInputText = Me.__BuildControltxtreqno()
            parser.AddParsedSubObject(reqNoText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   "))
            Dim reqSlnoHidden As HtmlInputHidden = Me.__BuildControlhdnsrslno()
            parser.AddParsedSubObject(reqSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 Req.date" & vbCrLf & "                                "))
            Dim reqDateText As HtmlInputText = Me.__BuildControltxtreqdate()
            parser.AddParsedSubObject(reqDateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    Manual Indent#" & vbCrLf & "                                 "))
            Dim indentText As HtmlInputText = Me.__BuildControltxtindent()
            parser.AddParsedSubObject(indentText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                               " & vbCrLf & "                                    <div id=""dvNetRefundable"" >" & vbCrLf & "                                        "))
            Dim cancelLabel As Label = Me.__BuildControllblcancel()
            parser.AddParsedSubObject(cancelLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <table style=""width:100%;border:none;"" align=""left"">" & vbCrLf & "            <tr>" & vbCrLf & "                <td>" & vbCrLf & "               Issued Qty" & vbCrLf & "                    "))
            Dim totalIssueLabel As HtmlGenericControl = Me.__BuildControllbltotissue()
            parser.AddParsedSubObject(totalIssueLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td id=""NetPatientRefundable"">" & vbCrLf & "               Amount" & vbCrLf & "                    "))
            Dim amountLabel As HtmlGenericControl = Me.__BuildControllblamount()
            parser.AddParsedSubObject(amountLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & vbCrLf & "            </table> " & vbCrLf & vbCrLf & "                " & vbCrLf & "                </div>" & vbCrLf & "                                <br />" & vbCrLf & "                                Recieved By" & vbCrLf & "                                 "))
            Dim receiveText As HtmlInputText = Me.__BuildControltxtrecieve()
            parser.AddParsedSubObject(receiveText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                     <label style=""margin-left: 2%;"">Issued By</label> " & vbCrLf & "                                      "))
            Dim issuedByText As HtmlInputText = Me.__BuildControltxtissuedby()
            parser.AddParsedSubObject(issuedByText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                  " & vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtbarcode() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtbarcode = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtbarcode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtbarcode"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtitems() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtitems = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtitems"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtitems"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 66%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.Disabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlspprevqty() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.spprevqty = ctrl
            ctrl.ID = "spprevqty"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlspbalqty() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.spbalqty = ctrl
            ctrl.ID = "spbalqty"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlspqtpack() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.spqtpack = ctrl
            ctrl.ID = "spqtpack"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlspqtbox() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.spqtbox = ctrl
            ctrl.ID = "spqtbox"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control13() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                 ")
            ctrl.SetStaticString(1, vbCrLf & "                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control13
            Return ctrl
        End Function

        Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim slnoLiteral As DataBoundLiteralControl = Me.__BuildControl__control13()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(slnoLiteral)
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control14(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control11() As TemplateField
            Dim ctrl As TemplateField = New TemplateField()
            ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12), Nothing)
            ctrl.HeaderText = "Slno#"
            Me.__BuildControl__control14(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control15() As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "barcode"
            ctrl.HeaderText = "Barcode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control16() As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "ITC_DESC"
            ctrl.HeaderText = "Item"
            ctrl.HtmlEncode = False
            ctrl.HtmlEncodeFormatString = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control18(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control19(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control17() As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "batch"
            ctrl.HeaderText = "Batch#"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            Me.__BuildControl__control18(ctrl.HeaderStyle)
            Me.__BuildControl__control19(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control21(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control22(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control20() As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "expiry"
            ctrl.HeaderText = "Expiry Date"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            Me.__BuildControl__control21(ctrl.HeaderStyle)
            Me.__BuildControl__control22(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control24(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control25(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control23() As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "qoh"
            ctrl.HeaderText = "QOH"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            Me.__BuildControl__control24(ctrl.HeaderStyle)
            Me.__BuildControl__control25(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control27(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control28(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control26() As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "pqoh"
            ctrl.HeaderText = "P QOH"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            Me.__BuildControl__control27(ctrl.HeaderStyle)
            Me.__BuildControl__control28(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control30(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control31(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control29() As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "SRN_QTY"
            ctrl.HeaderText = "Req.Qty"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            Me.__BuildControl__control30(ctrl.HeaderStyle)
            Me.__BuildControl__control31(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control34() As TextBox
            Dim ctrl As TextBox = New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtrefundqty"
            ctrl.CssClass = "itemalign "
            ctrl.AutoPostBack = True
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control34
            AddHandler ctrl.TextChanged, AddressOf Me.txtrefundqty_TextChanged
            Return ctrl
        End Function

        Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As TextBox = CType(sender, TextBox)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Text = Convert.ToString(Container.DataItem("issueqty"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnitemcode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control35
            Return ctrl
        End Function

        Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Container.DataItem("IT_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control36() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnsupqty"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control36
            Return ctrl
        End Function

        Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Container.DataItem("SRN_SUPQTY"), CultureInfo.CurrentCulture)
            CType(target, IAttributeAccessor).SetAttribute("data-supqty", Convert.ToString(Me.Eval("SRN_SUPQTY"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdndoctype"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control37
            Return ctrl
        End Function

        Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Container.DataItem("ITC_DOCTYPE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control38() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdndocdt"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control38
            Return ctrl
        End Function

        Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Container.DataItem("ITD_DOCDT"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control39() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnitnstrip"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control39
            Return ctrl
        End Function

        Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Container.DataItem("ITN_STRIP"), CultureInfo.CurrentCulture)
            CType(target, IAttributeAccessor).SetAttribute("data-qtstrip", Convert.ToString(Me.Eval("ITN_STRIP"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control40() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnitcslno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control40
            Return ctrl
        End Function

        Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Container.DataItem("ITC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control41() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnitcdocno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control41
            Return ctrl
        End Function

        Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Container.DataItem("ITC_DOCNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control42() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnsucode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control42
            Return ctrl
        End Function

        Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Container.DataItem("SU_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control43() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnitnpack"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control43
            Return ctrl
        End Function

        Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Container.DataItem("ITN_PACK"), CultureInfo.CurrentCulture)
            CType(target, IAttributeAccessor).SetAttribute("data-qtpack", Convert.ToString(Me.Eval("ITN_PACK"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control44() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdntxcode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control44
            Return ctrl
        End Function

        Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Container.DataItem("TX_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control45() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnitcpurtype"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control45
            Return ctrl
        End Function

        Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Container.DataItem("ITC_PURTYPE"), CultureInfo.CurrentCulture)
            CType(target, IAttributeAccessor).SetAttribute("data-itpurtype", Convert.ToString(Me.Eval("ITC_PURTYPE"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control46() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnitcmrptype"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control46
            Return ctrl
        End Function

        Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Container.DataItem("ITC_MRPTYPE"), CultureInfo.CurrentCulture)
            CType(target, IAttributeAccessor).SetAttribute("data-itmrptype", Convert.ToString(Me.Eval("ITC_MRPTYPE"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control33(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
            Dim issueQtyBox As TextBox = Me.__BuildControl__control34()
            parser.AddParsedSubObject(issueQtyBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim itemCodeHidden As HtmlInputHidden = Me.__BuildControl__control35()
            parser.AddParsedSubObject(itemCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
            Dim supQtyHidden As HtmlInputHidden = Me.__BuildControl__control36()
            parser.AddParsedSubObject(supQtyHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   "))
            Dim docTypeHidden As HtmlInputHidden = Me.__BuildControl__control37()
            parser.AddParsedSubObject(docTypeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     "))
            Dim docDateHidden As HtmlInputHidden = Me.__BuildControl__control38()
            parser.AddParsedSubObject(docDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      "))
            Dim stripHidden As HtmlInputHidden = Me.__BuildControl__control39()
            parser.AddParsedSubObject(stripHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                       "))
            Dim slnoHidden As HtmlInputHidden = Me.__BuildControl__control40()
            parser.AddParsedSubObject(slnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
            Dim docNoHidden As HtmlInputHidden = Me.__BuildControl__control41()
            parser.AddParsedSubObject(docNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         "))
            Dim suCodeHidden As HtmlInputHidden = Me.__BuildControl__control42()
            parser.AddParsedSubObject(suCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                          "))
            Dim packHidden As HtmlInputHidden = Me.__BuildControl__control43()
            parser.AddParsedSubObject(packHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                           "))
            Dim taxCodeHidden As HtmlInputHidden = Me.__BuildControl__control44()
            parser.AddParsedSubObject(taxCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             "))
            Dim purTypeHidden As HtmlInputHidden = Me.__BuildControl__control45()
            parser.AddParsedSubObject(purTypeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             "))
            Dim mrpTypeHidden As HtmlInputHidden = Me.__BuildControl__control46()
            parser.AddParsedSubObject(mrpTypeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control47(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control48(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control32() As TemplateField
            Dim ctrl As TemplateField = New TemplateField()
            ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control33), Nothing)
            ctrl.HeaderText = "Iss Qty"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            Me.__BuildControl__control47(ctrl.HeaderStyle)
            Me.__BuildControl__control48(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control50(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control51(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control49() As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "RKC_DESC"
            ctrl.HeaderText = "Rack"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            Me.__BuildControl__control50(ctrl.HeaderStyle)
            Me.__BuildControl__control51(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control53(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control54(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control52() As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "mrp"
            ctrl.HeaderText = "MRP"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            Me.__BuildControl__control53(ctrl.HeaderStyle)
            Me.__BuildControl__control54(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control56(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control57(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control55() As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "pmrp"
            ctrl.HeaderText = "Pur.Rate"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            Me.__BuildControl__control56(ctrl.HeaderStyle)
            Me.__BuildControl__control57(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control59(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control60(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "itemalign "
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control58() As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "orgmrp"
            ctrl.HeaderText = "Org MRP"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            Me.__BuildControl__control59(ctrl.HeaderStyle)
            Me.__BuildControl__control60(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control10(ByVal __ctrl As DataControlFieldCollection)
            Dim slnoField As TemplateField = Me.__BuildControl__control11()
            __ctrl.Add(slnoField)
            Dim barcodeField As BoundField = Me.__BuildControl__control15()
            __ctrl.Add(barcodeField)
            Dim itemField As BoundField = Me.__BuildControl__control16()
            __ctrl.Add(itemField)
            Dim batchField As BoundField = Me.__BuildControl__control17()
            __ctrl.Add(batchField)
            Dim expiryField As BoundField = Me.__BuildControl__control20()
            __ctrl.Add(expiryField)
            Dim qohField As BoundField = Me.__BuildControl__control23()
            __ctrl.Add(qohField)
            Dim pqohField As BoundField = Me.__BuildControl__control26()
            __ctrl.Add(pqohField)
            Dim reqQtyField As BoundField = Me.__BuildControl__control29()
            __ctrl.Add(reqQtyField)
            Dim issueQtyField As TemplateField = Me.__BuildControl__control32()
            __ctrl.Add(issueQtyField)
            Dim rackField As BoundField = Me.__BuildControl__control49()
            __ctrl.Add(rackField)
            Dim mrpField As BoundField = Me.__BuildControl__control52()
            __ctrl.Add(mrpField)
            Dim purRateField As BoundField = Me.__BuildControl__control55()
            __ctrl.Add(purRateField)
            Dim orgMrpField As BoundField = Me.__BuildControl__control58()
            __ctrl.Add(orgMrpField)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlgvStoreitem() As GridView
            Dim ctrl As GridView = New GridView()
            Me.gvStoreitem = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "gvStoreitem"
            ctrl.CssClass = "CommonTable dataTable"
            ctrl.AllowSorting = True
            ctrl.AutoGenerateColumns = False
            Dim gridWidth As Unit = New Unit(100.0R, UnitType.Percentage)
            ctrl.Width = gridWidth
            ctrl.CellPadding = 4
            ctrl.GridLines = GridLines.None
            Me.__BuildControl__control10(ctrl.Columns)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlBillingGridDiv() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.BillingGridDiv = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "BillingGridDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <h1>Requested Items  <span class =""spItemqty "" style =""margin-left :32%;"">Prev.Issued Qty:"))
            Dim prevQtySpan As HtmlGenericControl = Me.__BuildControlspprevqty()
            parser.AddParsedSubObject(prevQtySpan)
            parser.AddParsedSubObject(New LiteralControl("</span><span class =""spItemqty "">Balance Qty:"))
            Dim balanceQtySpan As HtmlGenericControl = Me.__BuildControlspbalqty()
            parser.AddParsedSubObject(balanceQtySpan)
            parser.AddParsedSubObject(New LiteralControl("</span><span class =""spItemqty "">Qty in Pack:"))
            Dim packQtySpan As HtmlGenericControl = Me.__BuildControlspqtpack()
            parser.AddParsedSubObject(packQtySpan)
            parser.AddParsedSubObject(New LiteralControl("</span><span class =""spItemqty "">Qty in Box:"))
            Dim boxQtySpan As HtmlGenericControl = Me.__BuildControlspqtbox()
            parser.AddParsedSubObject(boxQtySpan)
            parser.AddParsedSubObject(New LiteralControl("</span></h1>" & vbCrLf & "                 " & vbCrLf & vbCrLf & "                    "))
            Dim storeItemGrid As GridView = Me.__BuildControlgvStoreitem()
            parser.AddParsedSubObject(storeItemGrid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnsearch() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnsearch = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnsearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "button"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display :none ;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtissudate() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtissudate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtissudate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin :2%;")
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtissueno() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtissueno = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtissueno"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin :2%;")
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnshow() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnshow = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnshow"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "Show"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin: 2%;width: 9%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnView() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnView = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnView"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "Show"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", " display :none ;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtCancel() As Button
            Dim ctrl As Button = New Button()
            Me.btCancel = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btCancel"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Cancel "
            ctrl.ToolTip = "Cancel StoreIssue"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 1%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnPrint() As Button
            Dim ctrl As Button = New Button()
            Me.btnPrint = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnPrint"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Print "
            ctrl.ToolTip = "Print [Alt+P]"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", " margin-right: 61%; margin-top: 1px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtSave() As Button
            Dim ctrl As Button = New Button()
            Me.btSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btSave"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Save "
            ctrl.ToolTip = "Save [Alt+S]"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnadvsav() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnadvsav = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnadvsav"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "button"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display :none ;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlCloseButton() As Button
            Dim ctrl As Button = New Button()
            Me.CloseButton = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CloseButton"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Close "
            ctrl.ToolTip = "Save [Alt+S]"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 40px")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21760, 411, True))
            Dim issueNoLabel As HtmlGenericControl = Me.__BuildControllblissueno()
            parser.AddParsedSubObject(issueNoLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim rateTypeHidden As HtmlInputHidden = Me.__BuildControlhdnratetype()
            parser.AddParsedSubObject(rateTypeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   "))
            Dim outletStockHidden As HtmlInputHidden = Me.__BuildControlhdnoucstock()
            parser.AddParsedSubObject(outletStockHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Issue Date :" & vbCrLf & "                    "))
            Dim issueDateLabel As HtmlGenericControl = Me.__BuildControllblissuedate()
            parser.AddParsedSubObject(issueDateLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     Outlet :" & vbCrLf & "                    "))
            Dim outletLabel As HtmlGenericControl = Me.__BuildControllbloutlet()
            parser.AddParsedSubObject(outletLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     "))
            Dim outletCodeHidden As HtmlInputHidden = Me.__BuildControlhdnoucode()
            parser.AddParsedSubObject(outletCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      "))
            Dim finYearHidden As HtmlInputHidden = Me.__BuildControlhdnfinyear()
            parser.AddParsedSubObject(finYearHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      "))
            Dim reqFullHidden As HtmlInputHidden = Me.__BuildControlhdnreqfull()
            parser.AddParsedSubObject(reqFullHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      "))
            Dim issueSlnoHidden As HtmlInputHidden = Me.__BuildControlhdnsislno()
            parser.AddParsedSubObject(issueSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & vbCrLf & "                      <!-- Patient Informations !--->" & vbCrLf & "                "))
            Dim patientDiv As HtmlGenericControl = Me.__BuildControlPatientDataDiv()
            parser.AddParsedSubObject(patientDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22171, 452, True))
            Dim barcodeText As HtmlInputText = Me.__BuildControltxtbarcode()
            parser.AddParsedSubObject(barcodeText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                     <td style =""width :5%;"">" & vbCrLf & "                    item" & vbCrLf & "                    </td>" & vbCrLf & "                     <td>" & vbCrLf & "                     "))
            Dim itemsText As HtmlInputText = Me.__BuildControltxtitems()
            parser.AddParsedSubObject(itemsText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </div>" & vbCrLf & "              " & vbCrLf & "                <!-- Billing Grid Information !--->" & vbCrLf & "                "))
            Dim gridDiv As HtmlGenericControl = Me.__BuildControlBillingGridDiv()
            parser.AddParsedSubObject(gridDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
            Dim searchButton As HtmlInputButton = Me.__BuildControlbtnsearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22623, 561, True))
            Dim issueDateText As TextBox = Me.__BuildControltxtissudate()
            parser.AddParsedSubObject(issueDateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Issue # " & vbCrLf & "            "))
            Dim issueNoText As TextBox = Me.__BuildControltxtissueno()
            parser.AddParsedSubObject(issueNoText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           " & vbCrLf & "           " & vbCrLf & "             "))
            Dim showButton As HtmlInputButton = Me.__BuildControlbtnshow()
            parser.AddParsedSubObject(showButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23184, 321, True))
            Dim viewButton As HtmlInputButton = Me.__BuildControlbtnView()
            parser.AddParsedSubObject(viewButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23505, 319, True))
            Dim cancelButton As Button = Me.__BuildControlbtCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   " & vbCrLf & vbCrLf & "                        <div id=""divSearch"" class=""AddButton SmallButton FLR MT10"">Search</div>" & vbCrLf & "                   " & vbCrLf & "                        "))
            Dim printButton As Button = Me.__BuildControlbtnPrint()
            parser.AddParsedSubObject(printButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim saveButton As Button = Me.__BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim advanceSaveButton As HtmlInputButton = Me.__BuildControlbtnadvsav()
            parser.AddParsedSubObject(advanceSaveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         " & vbCrLf & "                    " & vbCrLf & "                    "))
            Dim closeCtrl As Button = Me.__BuildControlCloseButton()
            parser.AddParsedSubObject(closeCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   " & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control62() As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btnadvsav"
            ctrl.EventName = "ServerClick"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control63() As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btnsearch"
            ctrl.EventName = "ServerClick"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control64() As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btnView"
            ctrl.EventName = "ServerClick"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control61(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim advanceSaveTrigger As AsyncPostBackTrigger = Me.__BuildControl__control62()
            __ctrl.Add(advanceSaveTrigger)
            Dim searchTrigger As AsyncPostBackTrigger = Me.__BuildControl__control63()
            __ctrl.Add(searchTrigger)
            Dim viewTrigger As AsyncPostBackTrigger = Me.__BuildControl__control64()
            __ctrl.Add(viewTrigger)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
            ctrl.ID = "UpdatePanel1"
            Me.__BuildControl__control61(ctrl.Triggers)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim scriptManagerCtrl As ScriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManagerCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf & "    "))
            Dim loadMessage As UpdateProgress = Me.__BuildControldivLoadMessage()
            parser.AddParsedSubObject(loadMessage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divMessage"" class=""divNormalMessage"" style=""display: none"">" & vbCrLf & "        </div>" & vbCrLf & "           "))
            Dim updatePanelCtrl As UpdatePanel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(updatePanelCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_storeissue_aspx)
            Me.InitializeCulture()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim headCtrl As HtmlHead = Me.__BuildControlHead1()
            parser.AddParsedSubObject(headCtrl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23824, 341, True))
            Dim pageForm As HtmlForm = Me.__BuildControlform1()
            parser.AddParsedSubObject(pageForm)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return -639684699
        End Function

        <DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
