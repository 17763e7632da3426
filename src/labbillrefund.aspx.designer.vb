Partial Public Class Billing_LabBillRefund

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''divLoadMessage control.
    '''</summary>
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''ddlrefundtype control.
    '''</summary>
    Protected WithEvents ddlrefundtype As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlbilltype control.
    '''</summary>
    Protected WithEvents ddlbilltype As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtBill control.
    '''</summary>
    Protected WithEvents txtBill As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btSearch control.
    '''</summary>
    Protected WithEvents btSearch As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hdnfinyear control.
    '''</summary>
    Protected WithEvents hdnfinyear As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnbmcslno control.
    '''</summary>
    Protected WithEvents hdnbmcslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnrfcslno control.
    '''</summary>
    Protected WithEvents hdnrfcslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnfrom control.
    '''</summary>
    Protected WithEvents hdnfrom As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdncancel control.
    '''</summary>
    Protected WithEvents hdncancel As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnopddate control.
    '''</summary>
    Protected WithEvents hdnopddate As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnoptype control.
    '''</summary>
    Protected WithEvents hdnoptype As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnopno control.
    '''</summary>
    Protected WithEvents hdnopno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnedit control.
    '''</summary>
    Protected WithEvents hdnedit As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtBillDate control.
    '''</summary>
    Protected WithEvents txtBillDate As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblBillNo control.
    '''</summary>
    Protected WithEvents lblBillNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblBillDate control.
    '''</summary>
    Protected WithEvents lblBillDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtPatientno control.
    '''</summary>
    Protected WithEvents txtPatientno As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''hdptno control.
    '''</summary>
    Protected WithEvents hdptno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtSalutat control.
    '''</summary>
    Protected WithEvents txtSalutat As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''hidSalutation control.
    '''</summary>
    Protected WithEvents hidSalutation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtpatientnam control.
    '''</summary>
    Protected WithEvents txtpatientnam As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtDoctorname control.
    '''</summary>
    Protected WithEvents txtDoctorname As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''hdndocode control.
    '''</summary>
    Protected WithEvents hdndocode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtcustomername control.
    '''</summary>
    Protected WithEvents txtcustomername As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''hdncucode control.
    '''</summary>
    Protected WithEvents hdncucode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtpattype control.
    '''</summary>
    Protected WithEvents txtpattype As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''hdnptcode control.
    '''</summary>
    Protected WithEvents hdnptcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtoutlet control.
    '''</summary>
    Protected WithEvents txtoutlet As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblcancel control.
    '''</summary>
    Protected WithEvents lblcancel As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblPatientRefundable control.
    '''</summary>
    Protected WithEvents lblPatientRefundable As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblNetAmount control.
    '''</summary>
    Protected WithEvents lblNetAmount As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblCredit control.
    '''</summary>
    Protected WithEvents lblCredit As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblGross control.
    '''</summary>
    Protected WithEvents lblGross As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblDiscount control.
    '''</summary>
    Protected WithEvents lblDiscount As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblNet control.
    '''</summary>
    Protected WithEvents lblNet As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblNonInsured control.
    '''</summary>
    Protected WithEvents lblNonInsured As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblCoPayment control.
    '''</summary>
    Protected WithEvents lblCoPayment As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblDuduct control.
    '''</summary>
    Protected WithEvents lblDuduct As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblRefundable control.
    '''</summary>
    Protected WithEvents lblRefundable As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblCreditAmount control.
    '''</summary>
    Protected WithEvents lblCreditAmount As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''hdnbeforecr control.
    '''</summary>
    Protected WithEvents hdnbeforecr As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''gvBillRefund control.
    '''</summary>
    Protected WithEvents gvBillRefund As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''BillingGridDiv control.
    '''</summary>
    Protected WithEvents BillingGridDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''PatientDataDiv control.
    '''</summary>
    Protected WithEvents PatientDataDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''btCancel control.
    '''</summary>
    Protected WithEvents btCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnSearch control.
    '''</summary>
    Protected WithEvents btnSearch As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnadvsav control.
    '''</summary>
    Protected WithEvents btnadvsav As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnPrint control.
    '''</summary>
    Protected WithEvents btnPrint As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btSave control.
    '''</summary>
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''CloseButton control.
    '''</summary>
    Protected WithEvents CloseButton As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnCancel control.
    '''</summary>
    Protected WithEvents btnCancel As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''txtreason control.
    '''</summary>
    Protected WithEvents txtreason As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DdlAuthority control.
    '''</summary>
    Protected WithEvents DdlAuthority As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnView control.
    '''</summary>
    Protected WithEvents btnView As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''txtrfddate control.
    '''</summary>
    Protected WithEvents txtrfddate As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtrefund control.
    '''</summary>
    Protected WithEvents txtrefund As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtpatient control.
    '''</summary>
    Protected WithEvents txtpatient As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnshow control.
    '''</summary>
    Protected WithEvents btnshow As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''form1 control.
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
