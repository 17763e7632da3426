Imports System.Collections.Specialized
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class op_labbillrefund_aspx
        Inherits Global.Billing_LabBillRefund
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/OP/LabBillRefund.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/OP/LabBillRefund.aspx"
                dependencies(1) = "~/OP/LabBillRefund.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Dim result As Boolean = False
                Return result
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim result As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlLoadMessageTemplate(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divNormalMessage"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim result As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlLoadMessageTemplate))
            ctrl.ID = "divLoadMessage"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRefundTypeCash() As ListItem
            Dim result As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "C"
            ctrl.Text = "Cash"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRefundTypeCredit() As ListItem
            Dim result As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "R"
            ctrl.Text = "Credit"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRefundTypeComplimentary() As ListItem
            Dim result As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "M"
            ctrl.Text = "Complimentary"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRefundTypeInPatient() As ListItem
            Dim result As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "I"
            ctrl.Text = "InPatient"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRefundTypeOpCredit() As ListItem
            Dim result As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "O"
            ctrl.Text = "OpCredit"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlRefundTypeItems(ByVal __ctrl As ListItemCollection)
            Dim cashItem As ListItem = Me.__BuildControlRefundTypeCash()
            __ctrl.Add(cashItem)
            Dim creditItem As ListItem = Me.__BuildControlRefundTypeCredit()
            __ctrl.Add(creditItem)
            Dim complimentaryItem As ListItem = Me.__BuildControlRefundTypeComplimentary()
            __ctrl.Add(complimentaryItem)
            Dim inPatientItem As ListItem = Me.__BuildControlRefundTypeInPatient()
            __ctrl.Add(inPatientItem)
            Dim opCreditItem As ListItem = Me.__BuildControlRefundTypeOpCredit()
            __ctrl.Add(opCreditItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlddlrefundtype() As DropDownList
            Dim result As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.ddlrefundtype = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlrefundtype"
            ctrl.CssClass = "Mandatory"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 10%;margin-right: 1%;margin-left: 2%;")
            ctrl.Width = New Unit(80, UnitType.Pixel)
            Me.__BuildControlRefundTypeItems(ctrl.Items)
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBillTypeCash() As ListItem
            Dim result As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "C"
            ctrl.Text = "Cash"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBillTypeCredit() As ListItem
            Dim result As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "R"
            ctrl.Text = "Credit"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBillTypeComplimentary() As ListItem
            Dim result As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "M"
            ctrl.Text = "Complimentary"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBillTypeInPatient() As ListItem
            Dim result As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "I"
            ctrl.Text = "InPatient"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBillTypeOpCredit() As ListItem
            Dim result As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "O"
            ctrl.Text = "OpCredit"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlBillTypeItems(ByVal __ctrl As ListItemCollection)
            Dim cashItem As ListItem = Me.__BuildControlBillTypeCash()
            __ctrl.Add(cashItem)
            Dim creditItem As ListItem = Me.__BuildControlBillTypeCredit()
            __ctrl.Add(creditItem)
            Dim complimentaryItem As ListItem = Me.__BuildControlBillTypeComplimentary()
            __ctrl.Add(complimentaryItem)
            Dim inPatientItem As ListItem = Me.__BuildControlBillTypeInPatient()
            __ctrl.Add(inPatientItem)
            Dim opCreditItem As ListItem = Me.__BuildControlBillTypeOpCredit()
            __ctrl.Add(opCreditItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlddlbilltype() As DropDownList
            Dim result As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.ddlbilltype = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlbilltype"
            ctrl.CssClass = "Mandatory"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 1%;margin-right: 1%;")
            Me.__BuildControlBillTypeItems(ctrl.Items)
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtBill() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtBill = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtBill"
            ctrl.CssClass = "Mandatory"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 1%;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSearch() As HtmlInputButton
            Dim result As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btSearch = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnfinyear() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnfinyear = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnfinyear"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnbmcslno() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnbmcslno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnbmcslno"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnrfcslno() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnrfcslno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnrfcslno"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnfrom() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnfrom = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnfrom"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdncancel() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdncancel = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdncancel"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnopddate() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnopddate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnopddate"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnoptype() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnoptype = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnoptype"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnopno() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnopno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnopno"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnedit() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnedit = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnedit"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtBillDate() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtBillDate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtBillDate"
            ctrl.CssClass = "Mandatory"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right:1.5%;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblBillNo() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblBillNo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblBillNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "HighlightValue")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 2%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("000165 "))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblBillDate() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblBillDate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblBillDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "HValue")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("22/1/2015"))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientno() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtPatientno = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtPatientno"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:97%;")
            ctrl.ReadOnly = True
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdptno() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdptno = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdptno"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSalutat() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtSalutat = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtSalutat"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:8%;")
            ctrl.ReadOnly = True
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidSalutation() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidSalutation = ctrl
            ctrl.ID = "hidSalutation"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtpatientnam() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtpatientnam = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtpatientnam"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:86%;")
            ctrl.ReadOnly = True
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDoctorname() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtDoctorname = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtDoctorname"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:97%;")
            ctrl.ReadOnly = True
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdndocode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdndocode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdndocode"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtcustomername() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtcustomername = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtcustomername"
            ctrl.ReadOnly = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:97%")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdncucode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdncucode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdncucode"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtpattype() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtpattype = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtpattype"
            ctrl.ReadOnly = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:97%")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnptcode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnptcode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnptcode"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtoutlet() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtoutlet = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtoutlet"
            ctrl.ReadOnly = True
            ctrl.Width = New Unit(97, UnitType.Percentage)
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblcancel() As Label
            Dim result As Label
            Dim ctrl As Label = New Label()
            Me.lblcancel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblcancel"
            ctrl.Text = "Cancelled"
            ctrl.ForeColor = Global.System.Drawing.Color.Red
            ctrl.Visible = False
            ctrl.Font.Size = New FontUnit(New Unit(19, UnitType.Pixel))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblPatientRefundable() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblPatientRefundable = ctrl
            ctrl.ID = "lblPatientRefundable"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "lblRefundSumaryHdr")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size: 25px;color: red;font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("0.0"))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblNetAmount() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblNetAmount = ctrl
            ctrl.ID = "lblNetAmount"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color:Red;font-size:x-large;font-weight:bold;margin-left: 3%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("0.0"))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblCredit() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblCredit = ctrl
            ctrl.ID = "lblCredit"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color:Red;font-size:x-large;font-weight:bold;margin-left: 3%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("0.0"))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblGross() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblGross = ctrl
            ctrl.ID = "lblGross"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00"))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblDiscount() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblDiscount = ctrl
            ctrl.ID = "lblDiscount"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00"))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblNet() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblNet = ctrl
            ctrl.ID = "lblNet"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00"))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblNonInsured() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblNonInsured = ctrl
            ctrl.ID = "lblNonInsured"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00"))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblCoPayment() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblCoPayment = ctrl
            ctrl.ID = "lblCoPayment"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00"))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblDuduct() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblDuduct = ctrl
            ctrl.ID = "lblDuduct"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00"))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblRefundable() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblRefundable = ctrl
            ctrl.ID = "lblRefundable"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00"))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblCreditAmount() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblCreditAmount = ctrl
            ctrl.ID = "lblCreditAmount"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00"))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnbeforecr() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnbeforecr = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnbeforecr"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSlNoLiteral() As DataBoundLiteralControl
            Dim result As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                 ")
            ctrl.SetStaticString(1, vbCrLf & "            " & vbCrLf & "                    ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindSlNoLiteral
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindSlNoLiteral(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, Convert.ToString(container.DataItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnbmccnt() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnbmccnt"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindinghdnbmccnt
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindinghdnbmccnt(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, IDataItemContainer)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.Value = Convert.ToString(Me.Eval("bmc_cnt"), CultureInfo.CurrentCulture)
            End If
            CType(target, IAttributeAccessor).SetAttribute("data-bmccnt", Convert.ToString(Me.Eval("bmc_cnt"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnrlbcode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnrlbcode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindinghdnrlbcode
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindinghdnrlbcode(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Me.Eval("lb_code"), CultureInfo.CurrentCulture)
            CType(target, IAttributeAccessor).SetAttribute("data-lbcode", Convert.ToString(Me.Eval("lb_code"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlSlNoTemplate(ByVal __ctrl As Control)
            Dim slNoLiteral As DataBoundLiteralControl = Me.__BuildControlSlNoLiteral()
            Dim bmcCount As HtmlInputHidden
            Dim labCode As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(slNoLiteral)
            bmcCount = Me.__BuildControlhdnbmccnt()
            parser.AddParsedSubObject(bmcCount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            labCode = Me.__BuildControlhdnrlbcode()
            parser.AddParsedSubObject(labCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Public Function __ExtractValuesSlNoTemplate(ByVal __container As Control) As IOrderedDictionary
            Dim result As IOrderedDictionary
            Dim values As OrderedDictionary
            Dim bmcCount As HtmlInputHidden = CType(__container.FindControl("hdnbmccnt"), HtmlInputHidden)
            values = New OrderedDictionary()
            If bmcCount IsNot Nothing Then
                values("bmc_cnt") = bmcCount.Value
            End If
            result = values
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlSlNoItemStyle(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSlNoField() As TemplateField
            Dim result As TemplateField
            Dim ctrl As TemplateField = New TemplateField()
            ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlSlNoTemplate), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValuesSlNoTemplate))
            ctrl.HeaderText = "Sl#"
            Me.__BuildControlSlNoItemStyle(ctrl.ItemStyle)
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDescriptionField() As BoundField
            Dim result As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "pdc_desc"
            ctrl.HeaderText = "Description"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabField() As BoundField
            Dim result As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "LBC_DESC"
            ctrl.HeaderText = "Lab"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlUnitField() As BoundField
            Dim result As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "pdn_qty"
            ctrl.HeaderText = "Unit"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtrefundqty() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtrefundqty"
            ctrl.CssClass = "itemalign "
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindingtxtrefundqty
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindingtxtrefundqty(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As TextBox = CType(sender, TextBox)
            container = CType(target.BindingContainer, IDataItemContainer)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.Text = Convert.ToString(Me.Eval("rfn_qty"), CultureInfo.CurrentCulture)
            End If
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdncollect() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdncollect"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindinghdncollect
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindinghdncollect(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Me.Eval("bmc_coll"), CultureInfo.CurrentCulture)
            CType(target, IAttributeAccessor).SetAttribute("data-collect", Convert.ToString(Me.Eval("bmc_coll"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnpdcode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnpdcode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindinghdnpdcode
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindinghdnpdcode(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Me.Eval("pd_code"), CultureInfo.CurrentCulture)
            CType(target, IAttributeAccessor).SetAttribute("data-pdcode", Convert.ToString(Me.Eval("pd_code"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdndeductper() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdndeductper"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindinghdndeductper
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindinghdndeductper(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Me.Eval("BMN_DEDUCTPER"), CultureInfo.CurrentCulture)
            CType(target, IAttributeAccessor).SetAttribute("data-dedper", Convert.ToString(Me.Eval("BMN_DEDUCTPER"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdncopayper() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdncopayper"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindinghdncopayper
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindinghdncopayper(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Me.Eval("RPN_COPAYMENTPER"), CultureInfo.CurrentCulture)
            CType(target, IAttributeAccessor).SetAttribute("data-copayper", Convert.ToString(Me.Eval("RPN_COPAYMENTPER"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlRefundQtyTemplate(ByVal __ctrl As Control)
            Dim refundQty As TextBox
            Dim collect As HtmlInputHidden
            Dim procedureCode As HtmlInputHidden
            Dim deductPercent As HtmlInputHidden
            Dim coPayPercent As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
            refundQty = Me.__BuildControltxtrefundqty()
            parser.AddParsedSubObject(refundQty)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            collect = Me.__BuildControlhdncollect()
            parser.AddParsedSubObject(collect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            procedureCode = Me.__BuildControlhdnpdcode()
            parser.AddParsedSubObject(procedureCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            deductPercent = Me.__BuildControlhdndeductper()
            parser.AddParsedSubObject(deductPercent)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            coPayPercent = Me.__BuildControlhdncopayper()
            parser.AddParsedSubObject(coPayPercent)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Public Function __ExtractValuesRefundQtyTemplate(ByVal __container As Control) As IOrderedDictionary
            Dim result As IOrderedDictionary
            Dim values As OrderedDictionary
            Dim refundQty As TextBox = CType(__container.FindControl("txtrefundqty"), TextBox)
            values = New OrderedDictionary()
            If refundQty IsNot Nothing Then
                values("rfn_qty") = refundQty.Text
            End If
            result = values
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRefundQtyField() As TemplateField
            Dim result As TemplateField
            Dim ctrl As TemplateField = New TemplateField()
            ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlRefundQtyTemplate), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValuesRefundQtyTemplate))
            ctrl.HeaderText = "Refund Qty"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtrate() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtrate"
            ctrl.CssClass = "itemalign "
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindingtxtrate
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindingtxtrate(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As TextBox = CType(sender, TextBox)
            container = CType(target.BindingContainer, IDataItemContainer)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.Text = Convert.ToString(Me.Eval("pdn_rate"), CultureInfo.CurrentCulture)
            End If
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnrate() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnrate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindinghdnrate
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindinghdnrate(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Me.Eval("pdn_rate"), CultureInfo.CurrentCulture)
            CType(target, IAttributeAccessor).SetAttribute("data-rate", Convert.ToString(Me.Eval("pdn_rate"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlRateTemplate(ByVal __ctrl As Control)
            Dim rate As TextBox
            Dim rateHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
            rate = Me.__BuildControltxtrate()
            parser.AddParsedSubObject(rate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            rateHidden = Me.__BuildControlhdnrate()
            parser.AddParsedSubObject(rateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 " & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Public Function __ExtractValuesRateTemplate(ByVal __container As Control) As IOrderedDictionary
            Dim result As IOrderedDictionary
            Dim values As OrderedDictionary
            Dim rate As TextBox = CType(__container.FindControl("txtrate"), TextBox)
            values = New OrderedDictionary()
            If rate IsNot Nothing Then
                values("pdn_rate") = rate.Text
            End If
            result = values
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRateField() As TemplateField
            Dim result As TemplateField
            Dim ctrl As TemplateField = New TemplateField()
            ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlRateTemplate), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValuesRateTemplate))
            ctrl.HeaderText = "Rate"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDiscountPercentField() As BoundField
            Dim result As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "bmn_disper"
            ctrl.HeaderText = "Dis %"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlConcessionField() As BoundField
            Dim result As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "disamt"
            ctrl.HeaderText = "Concession"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRefundAmountField() As BoundField
            Dim result As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "refundamt"
            ctrl.HeaderText = "Refund Amt"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDeductField() As BoundField
            Dim result As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "deduct"
            ctrl.HeaderText = "Deduct"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCoPayField() As BoundField
            Dim result As BoundField
            Dim ctrl As BoundField = New BoundField()
            ctrl.DataField = "copay"
            ctrl.HeaderText = "Refund Co-Pay"
            ctrl.HeaderStyle.CssClass = "itemalign "
            ctrl.ItemStyle.CssClass = "itemalign "
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlimgscheme() As Image
            Dim result As Image
            Dim ctrl As Image = New Image()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgscheme"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindingimgscheme
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindingimgscheme(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As Image = CType(sender, Image)
            container = CType(target.BindingContainer, IDataItemContainer)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.ImageUrl = Convert.ToString(Me.Eval("img"), CultureInfo.CurrentCulture)
            End If
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnrpcscheme() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnrpcscheme"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindinghdnrpcscheme
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindinghdnrpcscheme(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, IDataItemContainer)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.Value = Convert.ToString(Me.Eval("RPC_SCHEME"), CultureInfo.CurrentCulture)
            End If
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlInsuredTemplate(ByVal __ctrl As Control)
            Dim schemeImage As Image
            Dim schemeHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "                    "))
            schemeImage = Me.__BuildControlimgscheme()
            parser.AddParsedSubObject(schemeImage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            schemeHidden = Me.__BuildControlhdnrpcscheme()
            parser.AddParsedSubObject(schemeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Public Function __ExtractValuesInsuredTemplate(ByVal __container As Control) As IOrderedDictionary
            Dim result As IOrderedDictionary
            Dim values As OrderedDictionary
            Dim schemeHidden As HtmlInputHidden
            Dim schemeImage As Image = CType(__container.FindControl("imgscheme"), Image)
            schemeHidden = CType(__container.FindControl("hdnrpcscheme"), HtmlInputHidden)
            values = New OrderedDictionary()
            If schemeImage IsNot Nothing Then
                values("img") = schemeImage.ImageUrl
            End If
            If schemeHidden IsNot Nothing Then
                values("RPC_SCHEME") = schemeHidden.Value
            End If
            result = values
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlInsuredField() As TemplateField
            Dim result As TemplateField
            Dim ctrl As TemplateField = New TemplateField()
            ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlInsuredTemplate), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValuesInsuredTemplate))
            ctrl.HeaderText = "Insured"
            ctrl.HeaderStyle.CssClass = "itemins "
            ctrl.ItemStyle.CssClass = "itemins "
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlimgpk() As Image
            Dim result As Image
            Dim ctrl As Image = New Image()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgpk"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindingimgpk
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindingimgpk(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As Image = CType(sender, Image)
            container = CType(target.BindingContainer, IDataItemContainer)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.ImageUrl = Convert.ToString(Me.Eval("pkimg"), CultureInfo.CurrentCulture)
            End If
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnpk() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnpk"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBindinghdnpk
            result = ctrl
            Return result
        End Function

        Public Sub __DataBindinghdnpk(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, IDataItemContainer)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.Value = Convert.ToString(Me.Eval("ipoppackage"), CultureInfo.CurrentCulture)
            End If
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlPackageTemplate(ByVal __ctrl As Control)
            Dim packageImage As Image
            Dim packageHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "                    "))
            packageImage = Me.__BuildControlimgpk()
            parser.AddParsedSubObject(packageImage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            packageHidden = Me.__BuildControlhdnpk()
            parser.AddParsedSubObject(packageHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Public Function __ExtractValuesPackageTemplate(ByVal __container As Control) As IOrderedDictionary
            Dim result As IOrderedDictionary
            Dim values As OrderedDictionary
            Dim packageHidden As HtmlInputHidden
            Dim packageImage As Image = CType(__container.FindControl("imgpk"), Image)
            packageHidden = CType(__container.FindControl("hdnpk"), HtmlInputHidden)
            values = New OrderedDictionary()
            If packageImage IsNot Nothing Then
                values("pkimg") = packageImage.ImageUrl
            End If
            If packageHidden IsNot Nothing Then
                values("ipoppackage") = packageHidden.Value
            End If
            result = values
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPackageField() As TemplateField
            Dim result As TemplateField
            Dim ctrl As TemplateField = New TemplateField()
            ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlPackageTemplate), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValuesPackageTemplate))
            ctrl.HeaderText = "PK"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlBillRefundColumns(ByVal __ctrl As DataControlFieldCollection)
            Dim slNoField As TemplateField = Me.__BuildControlSlNoField()
            __ctrl.Add(slNoField)
            Dim deductField As BoundField
            Dim coPayField As BoundField
            Dim insuredField As TemplateField
            Dim packageField As TemplateField
            Dim descriptionField As BoundField = Me.__BuildControlDescriptionField()
            __ctrl.Add(descriptionField)
            Dim labField As BoundField = Me.__BuildControlLabField()
            __ctrl.Add(labField)
            Dim unitField As BoundField = Me.__BuildControlUnitField()
            __ctrl.Add(unitField)
            Dim refundQtyField As TemplateField = Me.__BuildControlRefundQtyField()
            __ctrl.Add(refundQtyField)
            Dim rateField As TemplateField = Me.__BuildControlRateField()
            __ctrl.Add(rateField)
            Dim discountPercentField As BoundField = Me.__BuildControlDiscountPercentField()
            __ctrl.Add(discountPercentField)
            Dim concessionField As BoundField = Me.__BuildControlConcessionField()
            __ctrl.Add(concessionField)
            Dim refundAmountField As BoundField = Me.__BuildControlRefundAmountField()
            __ctrl.Add(refundAmountField)
            deductField = Me.__BuildControlDeductField()
            __ctrl.Add(deductField)
            coPayField = Me.__BuildControlCoPayField()
            __ctrl.Add(coPayField)
            insuredField = Me.__BuildControlInsuredField()
            __ctrl.Add(insuredField)
            packageField = Me.__BuildControlPackageField()
            __ctrl.Add(packageField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlgvBillRefund() As GridView
            Dim result As GridView
            Dim ctrl As GridView = New GridView()
            Me.gvBillRefund = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "gvBillRefund"
            ctrl.CssClass = "CommonTable dataTable"
            ctrl.AllowSorting = True
            ctrl.AutoGenerateColumns = False
            ctrl.Width = New Unit(100, UnitType.Percentage)
            ctrl.CellPadding = 4
            ctrl.GridLines = GridLines.None
            Me.__BuildControlBillRefundColumns(ctrl.Columns)
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBillingGridDiv() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.BillingGridDiv = ctrl
            ctrl.ID = "BillingGridDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            Dim grid As GridView
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <h1  style =""/*background-color: rgb(151, 118, 219);*/"">Procedure Details </h1>" & vbCrLf & "                "))
            grid = Me.__BuildControlgvBillRefund()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                "))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPatientDataDiv() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.PatientDataDiv = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "PatientDataDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            Dim patientNo As TextBox
            Dim patientType As TextBox
            Dim patientTypeCode As HtmlInputHidden
            Dim outlet As TextBox
            Dim cancelLabel As Label
            Dim patientRefundable As HtmlGenericControl
            Dim netAmount As HtmlGenericControl
            Dim credit As HtmlGenericControl
            Dim gross As HtmlGenericControl
            Dim discount As HtmlGenericControl
            Dim net As HtmlGenericControl
            Dim patientHidden As HtmlInputHidden
            Dim nonInsured As HtmlGenericControl
            Dim coPayment As HtmlGenericControl
            Dim deduct As HtmlGenericControl
            Dim refundable As HtmlGenericControl
            Dim creditAmount As HtmlGenericControl
            Dim beforeCredit As HtmlInputHidden
            Dim billingGrid As HtmlGenericControl
            Dim salutation As TextBox
            Dim salutationHidden As HtmlInputHidden
            Dim patientName As TextBox
            Dim doctorName As TextBox
            Dim doctorCode As HtmlInputHidden
            Dim customerName As TextBox
            Dim customerCode As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""dvCustomerData"" >" & vbCrLf & "   <table style=""width:97%;border:none"">" & vbCrLf & "   <tr>" & vbCrLf & "    <td>Patient Id" & vbCrLf & "                   </td>" & vbCrLf & "                   <td>" & vbCrLf & "                 " & vbCrLf & "                    "))
            patientNo = Me.__BuildControltxtPatientno()
            parser.AddParsedSubObject(patientNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            patientHidden = Me.__BuildControlhdptno()
            parser.AddParsedSubObject(patientHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   </td> " & vbCrLf & "   </tr>" & vbCrLf & "  " & vbCrLf & "           <tr>" & vbCrLf & "   " & vbCrLf & "                   <td>Patient Name" & vbCrLf & "                   </td>" & vbCrLf & "                   <td>" & vbCrLf & "                 " & vbCrLf & "                  "))
            salutation = Me.__BuildControltxtSalutat()
            parser.AddParsedSubObject(salutation)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            salutationHidden = Me.__BuildControlhidSalutation()
            parser.AddParsedSubObject(salutationHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                           " & vbCrLf & "                              "))
            patientName = Me.__BuildControltxtpatientnam()
            parser.AddParsedSubObject(patientName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                   </td>" & vbCrLf & "   " & vbCrLf & "           </tr>" & vbCrLf & "           <tr>" & vbCrLf & "                   <td>Doctor" & vbCrLf & "                   </td>" & vbCrLf & "                   <td>" & vbCrLf & "                       " & vbCrLf & "                        "))
            doctorName = Me.__BuildControltxtDoctorname()
            parser.AddParsedSubObject(doctorName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         "))
            doctorCode = Me.__BuildControlhdndocode()
            parser.AddParsedSubObject(doctorCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   </td>" & vbCrLf & "           </tr>" & vbCrLf & "          " & vbCrLf & "   </table>" & vbCrLf & "   " & vbCrLf & "   </div>" & vbCrLf & vbCrLf & vbCrLf & "   <div id=""dvRefundDetails"" >" & vbCrLf & vbCrLf & "   <table style=""width:97%;border:none"">" & vbCrLf & "   <tr>" & vbCrLf & "   <td>" & vbCrLf & "   Customer" & vbCrLf & "   </td>" & vbCrLf & "    <td>" & vbCrLf & "   "))
            customerName = Me.__BuildControltxtcustomername()
            parser.AddParsedSubObject(customerName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            customerCode = Me.__BuildControlhdncucode()
            parser.AddParsedSubObject(customerCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   </td>" & vbCrLf & "   </tr>" & vbCrLf & "   <tr>" & vbCrLf & "   <td>" & vbCrLf & "   Patient Type" & vbCrLf & "   </td>" & vbCrLf & "    <td>" & vbCrLf & "   "))
            patientType = Me.__BuildControltxtpattype()
            parser.AddParsedSubObject(patientType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            patientTypeCode = Me.__BuildControlhdnptcode()
            parser.AddParsedSubObject(patientTypeCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   </td>" & vbCrLf & "   </tr>" & vbCrLf & "   <tr>" & vbCrLf & "   <td>" & vbCrLf & "      <label  style =""margin-left :1%;""> Billed Outlet</label>" & vbCrLf & "  </td>" & vbCrLf & "    <td>" & vbCrLf & "     "))
            outlet = Me.__BuildControltxtoutlet()
            parser.AddParsedSubObject(outlet)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 320, True))
            cancelLabel = Me.__BuildControllblcancel()
            parser.AddParsedSubObject(cancelLabel)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td id=""NetPatientRefundable"">" & vbCrLf & "                 &nbsp;&nbsp;&nbsp; Patient Refundable&nbsp;&nbsp;&nbsp;&nbsp;" & vbCrLf & "                    "))
            patientRefundable = Me.__BuildControllblPatientRefundable()
            parser.AddParsedSubObject(patientRefundable)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(320, 298, True))
            netAmount = Me.__BuildControllblNetAmount()
            parser.AddParsedSubObject(netAmount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   &nbsp;&nbsp;&nbsp;&nbsp; Credit Amount" & vbCrLf & "                    "))
            credit = Me.__BuildControllblCredit()
            parser.AddParsedSubObject(credit)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(618, 1608, True))
            gross = Me.__BuildControllblGross()
            parser.AddParsedSubObject(gross)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            discount = Me.__BuildControllblDiscount()
            parser.AddParsedSubObject(discount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            net = Me.__BuildControllblNet()
            parser.AddParsedSubObject(net)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2226, 290, False))
            nonInsured = Me.__BuildControllblNonInsured()
            parser.AddParsedSubObject(nonInsured)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            coPayment = Me.__BuildControllblCoPayment()
            parser.AddParsedSubObject(coPayment)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            deduct = Me.__BuildControllblDuduct()
            parser.AddParsedSubObject(deduct)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2516, 289, True))
            refundable = Me.__BuildControllblRefundable()
            parser.AddParsedSubObject(refundable)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            creditAmount = Me.__BuildControllblCreditAmount()
            parser.AddParsedSubObject(creditAmount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            beforeCredit = Me.__BuildControlhdnbeforecr()
            parser.AddParsedSubObject(beforeCredit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </div>" & vbCrLf & "              " & vbCrLf & "                <!-- Billing Grid Information !--->" & vbCrLf & "                "))
            billingGrid = Me.__BuildControlBillingGridDiv()
            parser.AddParsedSubObject(billingGrid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "               "))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtCancel() As Button
            Dim result As Button
            Dim ctrl As Button = New Button()
            Me.btCancel = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btCancel"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Cancel "
            ctrl.ToolTip = "Cancel Bill"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", " text-align :left ; margin-left :5%;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As Button
            Dim result As Button
            Dim ctrl As Button = New Button()
            Me.btnSearch = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSearch"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Search "
            ctrl.ToolTip = "Search Bill"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "text-align :left ; margin-left :1%;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnadvsav() As HtmlInputButton
            Dim result As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnadvsav = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnadvsav"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "button"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display :none ;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnPrint() As Button
            Dim result As Button
            Dim ctrl As Button = New Button()
            Me.btnPrint = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnPrint"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Print "
            ctrl.ToolTip = "Print [Alt+P]"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align :left ; margin-left :1%;margin-right: 64%;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim result As Button
            Dim ctrl As Button = New Button()
            Me.btSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btSave"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Save "
            ctrl.ToolTip = "Save [Alt+S]"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCloseButton() As Button
            Dim result As Button
            Dim ctrl As Button = New Button()
            Me.CloseButton = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CloseButton"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Close "
            ctrl.ToolTip = "Close"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 40px")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnCancel() As HtmlInputButton
            Dim result As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnCancel = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnCancel"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "button"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display :none ;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtreason() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtreason = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtreason"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAuthoritySelectItem() As ListItem
            Dim result As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Text = "--Select--"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlAuthorityItems(ByVal __ctrl As ListItemCollection)
            Dim selectItem As ListItem = Me.__BuildControlAuthoritySelectItem()
            __ctrl.Add(selectItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlDdlAuthority() As DropDownList
            Dim result As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.DdlAuthority = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DdlAuthority"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chooseCombo")
            ctrl.Width = New Unit(88, UnitType.Percentage)
            Me.__BuildControlAuthorityItems(ctrl.Items)
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnView() As HtmlInputButton
            Dim result As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnView = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnView"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "Show"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", " display :none ;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtrfddate() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtrfddate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtrfddate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin :2%;")
            ctrl.Text = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtrefund() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtrefund = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtrefund"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin :2%;")
            ctrl.Text = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtpatient() As TextBox
            Dim result As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtpatient = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtpatient"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", " margin-left  :4%;")
            ctrl.Text = ""
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnshow() As HtmlInputButton
            Dim result As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnshow = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnshow"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "Show"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin: 2%;width: 9%;")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlUpdatePanelContent(ByVal __ctrl As Control)
            Dim refundType As DropDownList
            Dim opdDate As HtmlInputHidden
            Dim opType As HtmlInputHidden
            Dim opNo As HtmlInputHidden
            Dim edit As HtmlInputHidden
            Dim billDate As TextBox
            Dim billNo As HtmlGenericControl
            Dim refundDate As HtmlGenericControl
            Dim patientData As HtmlGenericControl
            Dim cancelButton As Button
            Dim searchButton As Button
            Dim billType As DropDownList
            Dim advanceSave As HtmlInputButton
            Dim printButton As Button
            Dim saveButton As Button
            Dim closeBtn As Button
            Dim cancelHtmlButton As HtmlInputButton
            Dim reason As TextBox
            Dim authority As DropDownList
            Dim viewButton As HtmlInputButton
            Dim refundDateText As TextBox
            Dim refundText As TextBox
            Dim bill As TextBox
            Dim patientText As TextBox
            Dim showButton As HtmlInputButton
            Dim searchHtmlButton As HtmlInputButton
            Dim finYear As HtmlInputHidden
            Dim bmcSlNo As HtmlInputHidden
            Dim rfcSlNo As HtmlInputHidden
            Dim fromHidden As HtmlInputHidden
            Dim cancelHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2805, 685, True))
            refundType = Me.__BuildControlddlrefundtype()
            parser.AddParsedSubObject(refundType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   " & vbCrLf & vbCrLf & "                    Bill Type" & vbCrLf & "       "))
            billType = Me.__BuildControlddlbilltype()
            parser.AddParsedSubObject(billType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "       Bill #"))
            bill = Me.__BuildControltxtBill()
            parser.AddParsedSubObject(bill)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            searchHtmlButton = Me.__BuildControlbtSearch()
            parser.AddParsedSubObject(searchHtmlButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         "))
            finYear = Me.__BuildControlhdnfinyear()
            parser.AddParsedSubObject(finYear)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         "))
            bmcSlNo = Me.__BuildControlhdnbmcslno()
            parser.AddParsedSubObject(bmcSlNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          "))
            rfcSlNo = Me.__BuildControlhdnrfcslno()
            parser.AddParsedSubObject(rfcSlNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          "))
            fromHidden = Me.__BuildControlhdnfrom()
            parser.AddParsedSubObject(fromHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          "))
            cancelHidden = Me.__BuildControlhdncancel()
            parser.AddParsedSubObject(cancelHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           "))
            opdDate = Me.__BuildControlhdnopddate()
            parser.AddParsedSubObject(opdDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           "))
            opType = Me.__BuildControlhdnoptype()
            parser.AddParsedSubObject(opType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             "))
            opNo = Me.__BuildControlhdnopno()
            parser.AddParsedSubObject(opNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              "))
            edit = Me.__BuildControlhdnedit()
            parser.AddParsedSubObject(edit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         &nbsp;Date :" & vbCrLf & "   " & vbCrLf & "   "))
            billDate = Me.__BuildControltxtBillDate()
            parser.AddParsedSubObject(billDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "     Refund#" & vbCrLf & "                    "))
            billNo = Me.__BuildControllblBillNo()
            parser.AddParsedSubObject(billNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                   Refund Date :" & vbCrLf & "                    "))
            refundDate = Me.__BuildControllblBillDate()
            parser.AddParsedSubObject(refundDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    </div>" & vbCrLf & vbCrLf & "                      <!-- Patient Informations !--->" & vbCrLf & "                "))
            patientData = Me.__BuildControlPatientDataDiv()
            parser.AddParsedSubObject(patientData)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3490, 317, True))
            cancelButton = Me.__BuildControlbtCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         " & vbCrLf & "                    "))
            searchButton = Me.__BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     " & vbCrLf & "                       "))
            advanceSave = Me.__BuildControlbtnadvsav()
            parser.AddParsedSubObject(advanceSave)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            printButton = Me.__BuildControlbtnPrint()
            parser.AddParsedSubObject(printButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         "))
            saveButton = Me.__BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      " & vbCrLf & "                    "))
            closeBtn = Me.__BuildControlCloseButton()
            parser.AddParsedSubObject(closeBtn)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            cancelHtmlButton = Me.__BuildControlbtnCancel()
            parser.AddParsedSubObject(cancelHtmlButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3807, 503, True))
            reason = Me.__BuildControltxtreason()
            parser.AddParsedSubObject(reason)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  " & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "          " & vbCrLf & "            <tr>" & vbCrLf & "                <td width=""20%"">" & vbCrLf & "                    Authority" & vbCrLf & "          </td>" & vbCrLf & "              <td>" & vbCrLf & "       "))
            authority = Me.__BuildControlDdlAuthority()
            parser.AddParsedSubObject(authority)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "             " & vbCrLf & "            </tr>" & vbCrLf & "            </table>" & vbCrLf & "      " & vbCrLf & "    </div>" & vbCrLf & vbCrLf & "     "))
            viewButton = Me.__BuildControlbtnView()
            parser.AddParsedSubObject(viewButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4310, 305, True))
            refundDateText = Me.__BuildControltxtrfddate()
            parser.AddParsedSubObject(refundDateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Refund # " & vbCrLf & "            "))
            refundText = Me.__BuildControltxtrefund()
            parser.AddParsedSubObject(refundText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           " & vbCrLf & "            Patient #" & vbCrLf & "             "))
            patientText = Me.__BuildControltxtpatient()
            parser.AddParsedSubObject(patientText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "             "))
            showButton = Me.__BuildControlbtnshow()
            parser.AddParsedSubObject(showButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4615, 506, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSearchTrigger() As AsyncPostBackTrigger
            Dim result As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btSearch"
            ctrl.EventName = "ServerClick"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSaveTrigger() As AsyncPostBackTrigger
            Dim result As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btSave"
            ctrl.EventName = "Click"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearchTrigger() As AsyncPostBackTrigger
            Dim result As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btnSearch"
            ctrl.EventName = "Click"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtCancelTrigger() As AsyncPostBackTrigger
            Dim result As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btCancel"
            ctrl.EventName = "Click"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnPrintTrigger() As AsyncPostBackTrigger
            Dim result As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btnPrint"
            ctrl.EventName = "Click"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnViewTrigger() As AsyncPostBackTrigger
            Dim result As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btnView"
            ctrl.EventName = "ServerClick"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnCancelTrigger() As AsyncPostBackTrigger
            Dim result As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btnCancel"
            ctrl.EventName = "ServerClick"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCloseButtonTrigger() As AsyncPostBackTrigger
            Dim result As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "CloseButton"
            ctrl.EventName = "Click"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlUpdatePanelTriggers(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim btSearchTrigger As AsyncPostBackTrigger = Me.__BuildControlbtSearchTrigger()
            __ctrl.Add(btSearchTrigger)
            Dim btSaveTrigger As AsyncPostBackTrigger = Me.__BuildControlbtSaveTrigger()
            __ctrl.Add(btSaveTrigger)
            Dim btnSearchTrigger As AsyncPostBackTrigger = Me.__BuildControlbtnSearchTrigger()
            __ctrl.Add(btnSearchTrigger)
            Dim btCancelTrigger As AsyncPostBackTrigger = Me.__BuildControlbtCancelTrigger()
            __ctrl.Add(btCancelTrigger)
            Dim btnPrintTrigger As AsyncPostBackTrigger = Me.__BuildControlbtnPrintTrigger()
            __ctrl.Add(btnPrintTrigger)
            Dim btnViewTrigger As AsyncPostBackTrigger = Me.__BuildControlbtnViewTrigger()
            __ctrl.Add(btnViewTrigger)
            Dim btnCancelTrigger As AsyncPostBackTrigger = Me.__BuildControlbtnCancelTrigger()
            __ctrl.Add(btnCancelTrigger)
            Dim closeButtonTrigger As AsyncPostBackTrigger = Me.__BuildControlCloseButtonTrigger()
            __ctrl.Add(closeButtonTrigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim result As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlUpdatePanelContent))
            ctrl.ID = "UpdatePanel1"
            Me.__BuildControlUpdatePanelTriggers(ctrl.Triggers)
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim result As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim scriptManager As ScriptManager
            Dim loadMessage As UpdateProgress
            Dim updatePanel As UpdatePanel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            scriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "      "))
            loadMessage = Me.__BuildControldivLoadMessage()
            parser.AddParsedSubObject(loadMessage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divMessage"" class=""divNormalMessage"" style=""display: none"">" & vbCrLf & "        </div>" & vbCrLf & "          "))
            updatePanel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(updatePanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As op_labbillrefund_aspx)
            Me.InitializeCulture()
            Dim pageForm As HtmlForm = Me.__BuildControlform1()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(pageForm)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderPage))
        End Sub

        Private Sub __RenderPage(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 5121, 28009, True)
            __w.Write(Session("UserCode"))
            __w.Write("'); //US_CODE" & vbCrLf & "                    LabRefundMast.push('")
            __w.Write(Session("OutletCode"))
            __w.Write("'); //OU_CODE check which outlet/counter taken" & vbCrLf & "                    LabRefundMast.push($('#lblBillNo').html()); //RF_NO" & vbCrLf & "                    LabRefundMast.push($('#lblBillDate').html()); //RFD_DATE" & vbCrLf & "                    LabRefundMast.push('")
            __w.Write(Session("CounterCode"))
            Me.WriteUTF8ResourceString(__w, 33130, 1036, True)
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 34166, 3225, True)
            __w.Write(Session("UserCode"))
            Me.WriteUTF8ResourceString(__w, 37391, 263, True)
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 37654, 16214, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Dim result As Integer = 844814018
            Return result
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
