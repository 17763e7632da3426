Imports System.Web.Services
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain
Imports System.Linq
Imports System.Reflection
Imports Cylaza.Mediware.CAS.Core

Partial Class Billing_LabBillRefund
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' One business-layer instance serves every server-side handler of this page for the request;
    ''' the shared web method cannot use it and creates its own.
    ''' </summary>
    Dim BillingBLL As New OPBillBLL
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Holds whichever of the outlet or counter code the billing configuration selects for refund
    ''' numbering; it is reassigned before each use, so nothing carries over between requests.
    ''' </summary>
    Dim countercode As String = ""
    ''' <summary>
    ''' Number of decimal places taken from the hospital record in Page_Load; LoadRefund passes it
    ''' to FormatNumber for every amount label, so it must be set before LoadRefund runs.
    ''' </summary>
    Dim decimalCount As Decimal

    ''' <summary>
    ''' Reads the hospital decimal setting on every request, including postbacks, so later handlers
    ''' format amounts the same way. On the first load it fills the form from query-string values or
    ''' an existing refund, then shows the next refund number and date.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim genFun As New GenFunction
            ' Runs before any database work so an expired session is handled before any Session
            ' values are read below.
            genFun.CheckSession()
            Dim HospitalDtoData As New Cylaza.Mediware.CAS.Core.HospitalDto
            Dim HospitalBllData As New Cylaza.Mediware.CAS.Domain.HospitalBLL
            Dim HospitalDtoDataCriteria As New Criteria

            ' Only the first hospital row is used; with no rows ElementAtOrDefault gives Nothing,
            ' the next line then throws, and the Catch only logs it.
            HospitalDtoData = HospitalBllData.Retrieve(HospitalDtoDataCriteria).ElementAtOrDefault(0)

            decimalCount = Convert.ToDecimal(HospitalDtoData.HospitalDecimal)
            If Not IsPostBack Then

                '---condition from OP refund screem
                If (Request.Item("from") = "opref") Then
                    Session("OutletCode") = Request.Item("OUCODE")
                    Session("CounterCode") = Request.Item("CNCODE")
                    hdnfrom.Value = Request.Item("from")
                    hdnopno.Value = Request.Item("opno")
                    hdnopddate.Value = Request.Item("opddate")
                    txtBill.Text = Request.Item("rpno")
                    ddlbilltype.SelectedValue = Request.Item("billtype")
                    Dim billdate As Date
                    ' The incoming bill date carries a time of day; it is parsed with its full
                    ' pattern and then cut down to the date-only text the search expects in
                    ' txtBillDate.
                    _genFun.ConvertToDate(Request.Item("rpdate"), billdate, "dd/MM/yyyy hh:mm:ss tt")
                    txtBillDate.Text = billdate.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
                    ' Refund type is set before the search because btSearch_ServerClick and the
                    ' refund-number call below both read ddlrefundtype.
                    ddlrefundtype.SelectedValue = Request.Item("reftype")
                    hdnoptype.Value = Request.Item("opbilltype")
                    _genFun.RunScript(Me, "PatientInfo();disablecontrols();", True)
                    ' The search handler is called directly with this page's sender and event
                    ' arguments, so it uses the bill number, date and type just placed in the
                    ' controls.
                    Call btSearch_ServerClick(sender, e)
                End If

                ' The billing configuration for the outlet gives both the refund date source
                ' (bc_code) and the numbering rule (BLC_BILLNO); with no rows the refund number
                ' and date labels stay unset.
                Dim dt1 As DataTable = BillingBLL.GetBCCode(Session("OutletCode"))
                If dt1.Rows.Count > 0 Then
                    ' The stored date is formatted to dd/MM/yyyy and parsed back, so only the date
                    ' part reaches the label.
                    Dim dtRefundDate As String = CDate(BillingBLL.GetRefundDate(dt1.Rows(0)("bc_code").ToString())).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)

                    Dim beforedate As Date
                    _genFun.ConvertToDate(dtRefundDate, beforedate, "dd/MM/yyyy")
                    lblBillDate.InnerText = beforedate.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)

                    ' When BLC_BILLNO is "O" refund numbers run per outlet; for any other value
                    ' they run per counter.
                    If dt1.Rows(0)("BLC_BILLNO").ToString = "O" Then
                        countercode = Session("OutletCode")
                    Else
                        countercode = Session("CounterCode")
                    End If
                    ' The preview number depends on the selected refund type, so a different type
                    ' selection yields a different sequence.
                    lblBillNo.InnerText = BillingBLL.GetLabRefundNo(ddlrefundtype.SelectedItem.Value, countercode, dt1.Rows(0)("BLC_BILLNO").ToString())

                End If
                ' The financial year is computed once on the first load and kept in a hidden field
                ' for the client to send back with the save data.
                hdnfinyear.Value = GetFinYear()
                ' A refund serial in the query string opens an existing refund; LoadRefund then
                ' overwrites the number, date and amounts set above with the saved values.
                If Request.Item("rfslno") <> "" Then
                    LoadRefund(Request.Item("rfslno"))
                End If
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the financial-year code from the working date and the configured first month of the
    ''' financial year. With a start month of 1 it returns the four-digit year; otherwise it joins
    ''' two two-digit years. For a start month of 4, a working date of 10/05/2024 gives "2425" and
    ''' 15/03/2024 gives "2324". Any failure is logged and Nothing is returned.
    ''' </summary>
    Private Function GetFinYear() As String
        Dim oPSetupBll As New OPBillBLL
        Dim fromdate As DateTime
        Dim fromdatestr As String
        Dim currentmonth As Integer
        Dim retFinYear As String = ""


        Try
            ' The working date is read from the first row of GetDate; an empty table throws here
            ' and ends in the Catch.
            fromdatestr = CDate(oPSetupBll.GetDate().Rows(0)("opd_wdate")).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)

            ' A date that cannot be parsed back is turned into an exception so the function
            ' returns Nothing rather than a code built from a default date.
            If Not _genFun.ConvertToDate(fromdatestr, fromdate, "dd/MM/yyyy") Then
                Throw New Exception("Invalid Date Conversion")
            End If
            currentmonth = oPSetupBll.GetHON_FMONTH()

            If currentmonth = 1 Then
                retFinYear = fromdate.Year
            Else
                ' A month at or after the start month belongs to the year that begins in this
                ' calendar year; earlier months belong to the year that began in the previous one.
                If fromdate.Month >= currentmonth Then
                    retFinYear = fromdate.ToString("yy") & (Convert.ToInt64(fromdate.ToString("yy")) + 1).ToString
                Else
                    retFinYear = (Convert.ToInt64(fromdate.ToString("yy")) - 1).ToString & fromdate.ToString("yy")
                End If
            End If

            Return retFinYear
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Looks up the bill from the bill number, date and type and fills the patient, doctor,
    ''' customer and outlet fields from the first matching row. It then binds the bill's refundable
    ''' items to the grid. It also recomputes the next refund number and date the same way Page_Load
    ''' does, so the preview matches the refund type selected at search time.
    ''' </summary>
    Protected Sub btSearch_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSearch.ServerClick
        Try
            Dim dt As DataTable = Nothing
            Dim dtItems As DataTable = Nothing
            Dim sumQty As Decimal = 0
            Dim dt1 As DataTable = BillingBLL.GetBCCode(Session("OutletCode"))
            If dt1.Rows.Count > 0 Then
                Dim dtRefundDate As String = CDate(BillingBLL.GetRefundDate(dt1.Rows(0)("bc_code").ToString())).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)

                Dim beforedate As Date
                _genFun.ConvertToDate(dtRefundDate, beforedate, "dd/MM/yyyy")
                lblBillDate.InnerText = beforedate.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
                If dt1.Rows(0)("BLC_BILLNO").ToString = "O" Then
                    countercode = Session("OutletCode")
                Else
                    countercode = Session("CounterCode")
                End If
                lblBillNo.InnerText = BillingBLL.GetLabRefundNo(ddlrefundtype.SelectedItem.Value, countercode, dt1.Rows(0)("BLC_BILLNO").ToString())
            End If

            ' The search is limited to the current outlet and counter from Session, so a bill from
            ' another outlet returns no rows and gets the invalid-bill warning.
            dt = BillingBLL.GetBillDetail(txtBill.Text, txtBillDate.Text, Session("OutletCode"), Session("CounterCode"), ddlbilltype.SelectedItem.Value)
            If dt.Rows.Count > 0 Then
                ' Asks whether a consolidated OP bill already exists for this patient, bill date
                ' and hospital; "Y" blocks the refund unless the page was opened from the OP
                ' refund screen.
                Dim finalresult As String = BillingBLL.FindConsoleBillGeneration(dt.Rows(0)("pt_no").ToString(), CDate(dt.Rows(0)("BMD_DATE").ToString()).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture), dt.Rows(0)("MH_CODE").ToString())
                If finalresult <> "Y" Or hdnfrom.Value = "opref" Then
                    txtPatientno.Text = dt.Rows(0)("pt_no").ToString()
                    txtSalutat.Text = dt.Rows(0)("sac_alias").ToString()
                    hidSalutation.Value = dt.Rows(0)("sa_code").ToString()
                    txtpatientnam.Text = dt.Rows(0)("ptc_name").ToString()
                    txtDoctorname.Text = dt.Rows(0)("doc_name").ToString()
                    hdndocode.Value = dt.Rows(0)("do_code").ToString()
                    txtcustomername.Text = dt.Rows(0)("CUC_NAME").ToString()
                    hdncucode.Value = dt.Rows(0)("cu_code").ToString()
                    txtpattype.Text = dt.Rows(0)("ptc_desc").ToString()
                    hdnptcode.Value = dt.Rows(0)("bmc_ptcode").ToString()
                    txtoutlet.Text = dt.Rows(0)("OUC_DESC").ToString()
                    ' The bill serial is kept in a hidden field because the item lookup and the
                    ' client-side save both need it.
                    hdnbmcslno.Value = dt.Rows(0)("bmc_slno").ToString()
                    dtItems = BillingBLL.GetBillItem(hdnbmcslno.Value, Session("OutletCode"))
                    ' If the bill has no items at all, the grid is neither bound nor cleared, so
                    ' it keeps its previous contents.
                    If dtItems.Rows.Count > 0 Then
                        ' Adds up REFUNDAMT over all items; a total of zero or less means nothing
                        ' is left to refund. For example, two items at 0 and 0 give 0 and the
                        ' warning is shown, while 0 and 150 give 150 and the grid is bound.
                        For i As Integer = 0 To dtItems.Rows.Count - 1
                            sumQty = sumQty + Convert.ToDouble(dtItems.Rows(i)("REFUNDAMT").ToString())
                        Next

                        If sumQty <= 0 Then
                            _genFun.RunScript(Me, "ShowError('Warning','Refund Already Made.');", False)
                            gvBillRefund.DataSource = Nothing
                            gvBillRefund.DataBind()
                        Else
                            gvBillRefund.DataSource = dtItems
                            gvBillRefund.DataBind()
                        End If
                    End If
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','OP Consolidate Bill already generated. Cannot return as OP-Patient Credit');", False)
                    gvBillRefund.DataSource = Nothing
                    gvBillRefund.DataBind()
                End If
            Else
                _genFun.RunScript(Me, "ShowError('Warning','Cancelled/Invalid Bill No.');", False)
                gvBillRefund.DataSource = Nothing
                gvBillRefund.DataBind()
            End If
            ' Runs on every path through the search, including the warning paths, so the date
            ' pickers and control states are restored after each postback.
            _genFun.RunScript(Me, "dateload();disablecontrols();", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Called from client script rather than by a postback, so it has no page instance. Session
    ''' values come through HttpContext and controls cannot be read. The refund arrives as two
    ''' delimited strings: a comma-separated master record and colon-separated detail records. The
    ''' field order is fixed by position and must match the client exactly. The method saves in mode
    ''' "S" and returns the next refund number and date for the next entry.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function SaveLabRefund(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim retval As New Dictionary(Of String, String)
        Dim BillingBLL As New OPBillBLL
        Dim opRefundDtlList As New List(Of LabRefundDto)
        Dim isSuccess As Boolean = False
        Dim ApplogDtoData As New ApplogDto
        Dim genFun As New GenFunction
        Dim arrData As New ArrayList
        Dim opRefundData As LabRefundDto
        Dim opRefundDtlData As LabRefundDto
        Dim detlTmpArray As String
        Dim v As Object
        Dim refDate As Date
        Dim Detladtrecord(), opRefund_Master(), tmpDetlArray() As String, refDates As String
        Dim YearName As String
        Try
            ' Without a logged-in user nothing is parsed or saved, and the client receives Nothing
            ' rather than a result dictionary.
            If System.Web.HttpContext.Current.Session("UserCode") Is Nothing Then
                Return Nothing
            End If
            Dim Detladtrecords As String = paramData("labrefdetl")

            ' Detail records are separated by colons; empty pieces, such as those from a trailing
            ' colon, are dropped, which also keeps the first-character check below from running on
            ' an empty string.
            Detladtrecord = Detladtrecords.Split(":"c)
            For Each r As String In Detladtrecord
                If r <> "" Then
                    arrData.Add(r)
                End If
            Next
            Dim opRefund_Masters As String = paramData("labrefmast")
            opRefund_Master = opRefund_Masters.Split(","c)
            opRefundData = New LabRefundDto
            opRefundData.RFC_CACR = opRefund_Master(0)

            ' The refund serial comes from the business layer for the current calendar year; its
            ' first two characters are replaced with the hospital code. For example, a serial
            ' "XX000123" with hospital code "H1" becomes "H1000123"; a longer hospital code makes
            ' the serial longer.
            YearName = BillingBLL.GetLabRefundSlNo(CStr(DateTime.Now.Year), CStr(System.Web.HttpContext.Current.Session("HoCode"))).Remove(0, 2).Insert(0, CStr(System.Web.HttpContext.Current.Session("HoCode")))

            opRefundData.RFC_SLNO = YearName

            ' Amount fields are trimmed because the client may pad them with spaces; cash, cheque
            ' and card amounts below go through CDec, so a non-numeric value there throws and the
            ' method returns Nothing.
            opRefundData.BMC_SLNO = opRefund_Master(1)
            opRefundData.RFN_GROAMT = opRefund_Master(2).Trim()
            opRefundData.RFN_DISAMT = opRefund_Master(3).Trim()
            opRefundData.RFN_NETAMT = opRefund_Master(4).Trim()
            opRefundData.RFC_FINYEAR = opRefund_Master(5)
            opRefundData.RFC_PATIENT = opRefund_Master(6)
            opRefundData.DMC_SLNO = opRefund_Master(7)
            opRefundData.RC_CODE = opRefund_Master(8)
            opRefundData.RFC_CANCEL = opRefund_Master(9)
            ' User, outlet, counter and hospital codes come from the server session, not from the
            ' posted data, so the client cannot choose them.
            opRefundData.US_CODE = System.Web.HttpContext.Current.Session("UserCode")
            opRefundData.OU_CODE = System.Web.HttpContext.Current.Session("OutletCode")
            opRefundData.RF_NO = opRefund_Master(12)
            ' The client sends only the refund date; the server's current time of day is appended
            ' so the stored refund timestamp has a time part.
            refDates = opRefund_Master(13) + " " + TimeOfDay.ToString("hh:mm:ss tt")
            genFun.ConvertToDate(refDates, refDate, "dd/MM/yyyy hh:mm:ss tt")
            opRefundData.RFD_DATE = refDate
            opRefundData.CN_CODE = System.Web.HttpContext.Current.Session("CounterCode")
            opRefundData.RFC_COLLPRINT = opRefund_Master(15)

            opRefundData.RPN_RTPTPAYABLE = opRefund_Master(16).Trim()
            opRefundData.RPN_RTTOTCOPAYMENT = opRefund_Master(17).Trim()
            opRefundData.BMN_RTCREDIT = opRefund_Master(18)

            opRefundData.RFN_CASH = CDec(opRefund_Master(19))

            opRefundData.RFN_CHEQUE = CDec(opRefund_Master(20))
            opRefundData.RFC_CHQNO = opRefund_Master(21)

            Dim chqdate As Date
            genFun.ConvertToDate(opRefund_Master(22), chqdate, "dd/MM/yyyy")
            opRefundData.RFD_CHQDATE = chqdate
            opRefundData.RFC_ACCNO = opRefund_Master(23)
            opRefundData.RFC_BANKNAME = opRefund_Master(24)

            opRefundData.RFN_CARD = CDec(opRefund_Master(25))
            opRefundData.RFC_CARDNO = opRefund_Master(26)
            opRefundData.RFC_CARDNAME = opRefund_Master(27)
            Dim expdate As Date
            genFun.ConvertToDate(opRefund_Master(28), expdate, "dd/MM/yyyy")
            opRefundData.RFD_EXPDATE = expdate
            opRefundData.RFC_CU_CODE = opRefund_Master(29)
            opRefundData.MH_CODE = System.Web.HttpContext.Current.Session("HoCode")
            ' Records the caller's IP address and the server process account name with the refund.
            opRefundData.RFC_MACHINE = genFun.GetClientIPAddress()
            opRefundData.RFC_OSUSER = Environment.UserName
            opRefundData.RFC_MODULE = opRefund_Master(31)
            opRefundData.RPN_RTTOTDEDUCT = opRefund_Master(32).Trim()
            opRefundData.RFC_INHOUSE = opRefund_Master(33)
            opRefundData.RFC_PTCODE = opRefund_Master(34)
            opRefundData.RFC_CONSOLIDATE = opRefund_Master(35)

            For Each v In arrData
                ' A record can begin with a comma left over from how the client joins rows; that
                ' one leading comma is removed so field 0 is the bill item counter.
                detlTmpArray = v.ToString.Substring(0, 1)
                If detlTmpArray = "," Then
                    v = v.ToString.Remove(0, 1)
                End If

                ' Detail fields are also positional; the user and hospital codes are copied from
                ' the master rather than read from the record, so each detail row belongs to the
                ' same user and hospital as its header.
                tmpDetlArray = v.Split(",")

                opRefundDtlData = New LabRefundDto
                opRefundDtlData.OU_CODE = opRefundData.OU_CODE
                opRefundDtlData.RFD_DATE = opRefundData.RFD_DATE
                ' Every detail row shares the master's serial and date, which ties the rows to the
                ' header saved in the same call.
                opRefundDtlData.RFC_SLNO = opRefundData.RFC_SLNO
                opRefundDtlData.BMC_CNT = tmpDetlArray(0)
                opRefundDtlData.PD_CODE = tmpDetlArray(1)
                opRefundDtlData.RFC_PATIENT = tmpDetlArray(2)
                opRefundDtlData.LB_CODE = tmpDetlArray(3)
                opRefundDtlData.PDN_RATE = tmpDetlArray(4).Trim()
                opRefundDtlData.PDN_QTY = tmpDetlArray(5).Trim()
                opRefundDtlData.RFN_QTY = tmpDetlArray(6).Trim()
                opRefundDtlData.BMN_DISPER = tmpDetlArray(7).Trim()
                opRefundDtlData.RFN_DISAMT = tmpDetlArray(8).Trim()
                opRefundDtlData.RFN_NETAMT = tmpDetlArray(9).Trim()
                opRefundDtlData.RFC_CANCEL = tmpDetlArray(10)
                opRefundDtlData.BMC_SLNO = tmpDetlArray(11)
                opRefundDtlData.US_CODE = opRefundData.US_CODE
                opRefundDtlData.RPC_SCHEME = tmpDetlArray(13)

                opRefundDtlData.RPN_RTCOPAYMENT = tmpDetlArray(14).Trim()
                opRefundDtlData.RPN_RTDEDUCT = tmpDetlArray(15).Trim()

                opRefundDtlData.MH_CODE = opRefundData.MH_CODE
                opRefundDtlData.RFC_IPOPPKCODE = tmpDetlArray(17)
                opRefundDtlData.RFC_IPOPPACKAGE = tmpDetlArray(18)
                ' Marks each detail as an insert, as opposed to the "CancelRefund" rows built by
                ' CancelLabBillRefund.
                opRefundDtlData.billcategory = "InsertBillDetl"
                opRefundDtlList.Add(opRefundDtlData)
            Next
            ' Mode "S" saves the header and all detail rows in a single call; the empty ApplogDto
            ' sends no audit fields.
            isSuccess = BillingBLL.SaveRefundEntry(opRefundData, opRefundDtlList, ApplogDtoData, "S")
            If isSuccess Then
                ' After a successful save the next refund number and date are worked out again
                ' with the same outlet-or-counter rule as Page_Load, so the client can show them
                ' without reloading.
                Dim billcountercode As String = ""
                Dim dt1 As DataTable = BillingBLL.GetBCCode(System.Web.HttpContext.Current.Session("OutletCode"))
                If dt1.Rows.Count > 0 Then
                    Dim dtRefundDate As String = CDate(BillingBLL.GetRefundDate(dt1.Rows(0)("bc_code").ToString())).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)

                    Dim beforedate As Date
                    genFun.ConvertToDate(dtRefundDate, beforedate, "dd/MM/yyyy")

                    retval.Add("billdate", beforedate.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture))
                    If dt1.Rows(0)("BLC_BILLNO").ToString = "O" Then
                        billcountercode = System.Web.HttpContext.Current.Session("OutletCode")
                    Else
                        billcountercode = System.Web.HttpContext.Current.Session("CounterCode")
                    End If
                    ' The numbering uses the refund type just saved (RFC_CACR), not a control
                    ' value, since this shared method has no access to controls.
                    retval.Add("billno", BillingBLL.GetLabRefundNo(opRefundData.RFC_CACR, billcountercode, dt1.Rows(0)("BLC_BILLNO").ToString()))

                End If
            End If
            ' On failure the dictionary holds only "success" set to "False"; "billdate" and
            ' "billno" are present only after a successful save with a billing configuration row.
            retval.Add("success", isSuccess.ToString())
            Return retval
        Catch ex As Exception
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Opens a saved refund for viewing: it fills every field, formats the amounts to the
    ''' hospital's decimal places and binds the refunded items. It then switches the page into edit
    ''' mode ("E"), which locks the grid cells and disables Save. The cancel flag is kept in
    ''' hdncancel, and btnCancel_ServerClick checks it later.
    ''' </summary>
    Private Sub LoadRefund(ByVal rfslno As String)
        Dim dtrefund As New DataTable
        Try
            dtrefund = BillingBLL.LoadPatientDetails(rfslno)
            If dtrefund.Rows.Count > 0 Then
                ' Refund type, bill type and bill details are restored from the saved row, so a
                ' later search or cancel uses the original values.
                ddlrefundtype.SelectedValue = dtrefund.Rows(0)("RFC_CACR").ToString()

                ddlbilltype.SelectedValue = dtrefund.Rows(0)("BMC_CACR").ToString()
                txtBill.Text = dtrefund.Rows(0)("BM_NO").ToString()
                txtBillDate.Text = CDate(dtrefund.Rows(0)("BMD_DATE").ToString()).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
                lblBillNo.InnerText = dtrefund.Rows(0)("RF_NO").ToString()
                lblBillDate.InnerText = CDate(dtrefund.Rows(0)("RFD_DATE").ToString()).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
                txtPatientno.Text = dtrefund.Rows(0)("PT_NO").ToString()
                hdptno.Value = dtrefund.Rows(0)("PT_NO").ToString()
                txtSalutat.Text = dtrefund.Rows(0)("SAC_ALIAS").ToString()
                hidSalutation.Value = dtrefund.Rows(0)("SA_CODE").ToString()
                txtpatientnam.Text = dtrefund.Rows(0)("PTC_NAME").ToString()
                txtDoctorname.Text = dtrefund.Rows(0)("DOC_NAME").ToString()
                hdndocode.Value = dtrefund.Rows(0)("DO_CODE").ToString()
                txtcustomername.Text = dtrefund.Rows(0)("CUC_NAME").ToString()
                hdncucode.Value = dtrefund.Rows(0)("CU_CODE").ToString()
                txtpattype.Text = dtrefund.Rows(0)("ptc_desc").ToString()
                hdnptcode.Value = dtrefund.Rows(0)("rfc_ptcode").ToString()
                txtoutlet.Text = dtrefund.Rows(0)("BCC_DESC").ToString()

                ' FormatNumber rounds to the configured number of places with the current
                ' culture's grouping; with 2 places, "1250.5" becomes "1,250.50".
                lblPatientRefundable.InnerText = FormatNumber(dtrefund.Rows(0)("RPN_RTPTPAYABLE").ToString(), Convert.ToInt32(decimalCount))
                lblNetAmount.InnerText = FormatNumber(dtrefund.Rows(0)("RFN_NETAMT").ToString(), Convert.ToInt32(decimalCount))

                lblCredit.InnerText = FormatNumber(dtrefund.Rows(0)("BMN_RTCREDIT").ToString(), Convert.ToInt32(decimalCount))
                lblGross.InnerText = FormatNumber(dtrefund.Rows(0)("RFN_GROAMT").ToString(), Convert.ToInt32(decimalCount))
                lblDiscount.InnerText = FormatNumber(dtrefund.Rows(0)("RFN_DISAMT").ToString(), Convert.ToInt32(decimalCount))
                lblNet.InnerText = FormatNumber(dtrefund.Rows(0)("RFN_NETAMT").ToString(), Convert.ToInt32(decimalCount))

                lblNonInsured.InnerText = FormatNumber(dtrefund.Rows(0)("rpn_noninsred").ToString(), Convert.ToInt32(decimalCount))
                lblCoPayment.InnerText = FormatNumber(dtrefund.Rows(0)("RPN_RTTOTCOPAYMENT").ToString(), Convert.ToInt32(decimalCount))
                lblDuduct.InnerText = FormatNumber(dtrefund.Rows(0)("RPN_RTTOTDEDUCT").ToString(), Convert.ToInt32(decimalCount))

                lblRefundable.InnerText = FormatNumber(dtrefund.Rows(0)("RPN_RTPTPAYABLE").ToString(), Convert.ToInt32(decimalCount))
                lblCreditAmount.InnerText = FormatNumber(dtrefund.Rows(0)("BMN_RTCREDIT").ToString(), Convert.ToInt32(decimalCount))

                hdnfinyear.Value = dtrefund.Rows(0)("RFC_FINYEAR").ToString()
                hdnbmcslno.Value = dtrefund.Rows(0)("BMC_SLNO").ToString()
                ' The cancel flag drives the visible "cancelled" marker and is what
                ' btnCancel_ServerClick checks to refuse a second cancellation.
                hdncancel.Value = dtrefund.Rows(0)("RFC_CANCEL").ToString()
                If (hdncancel.Value = "C") Then
                    lblcancel.Visible = True
                Else
                    lblcancel.Visible = False
                End If
                ' The refund serial kept here is the key CancelLabBillRefund and the day-close
                ' check use.
                hdnrfcslno.Value = dtrefund.Rows(0)("RFC_SLNO").ToString()
                ' Must be set before the grid is bound below, because gvBillRefund_RowDataBound
                ' reads it for each row as it binds.
                hdnedit.Value = "E"
                ' Items are looked up by refund serial and the outlet stored with the refund, not
                ' the current session outlet.
                Dim dt4 As DataTable = BillingBLL.LoadRefundProcedureDetails(rfslno, dtrefund.Rows(0)("oucode").ToString())
                If dt4.Rows.Count > 0 Then
                    gvBillRefund.DataSource = dt4
                    gvBillRefund.DataBind()
                Else
                    gvBillRefund.DataSource = Nothing
                    gvBillRefund.DataBind()
                End If
                ' A loaded refund cannot be saved again; it can only be cancelled.
                btSave.Enabled = False
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' In edit mode the fifth and sixth cells of each data row are disabled so the quantities of a
    ''' saved refund cannot be changed; header and footer rows are skipped.
    ''' </summary>
    Protected Sub gvBillRefund_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvBillRefund.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            If hdnedit.Value = "E" Then
                e.Row.Cells(4).Enabled = False
                e.Row.Cells(5).Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only asks the user for confirmation on the client; no data is changed in this handler.
    ''' </summary>
    Protected Sub btCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btCancel.Click
        _genFun.RunScript(Me, " $('#divconfirmation').text('Do you want to delete refund?');ShowCancelDialog();", False)

    End Sub

    ''' <summary>
    ''' Marks the loaded refund and each of its grid rows as cancelled ("C") and saves them in mode
    ''' "D", together with an audit entry. Each detail row is identified by the bill item counter
    ''' from the hidden hdnbmccnt field in that row. Returns False if any step throws, including a
    ''' row without that hidden field.
    ''' </summary>
    Private Function CancelLabBillRefund() As Boolean
        Dim opRefundDtlList As New List(Of LabRefundDto)
        Dim isSuccess As Boolean = False
        Dim ApplogDtoData As New ApplogDto
        Dim opRefundData As New LabRefundDto
        Dim BillingBLL As New OPBillBLL
        Dim hdfValue As HtmlInputHidden
        Dim t As Integer
        Try

            ' The serial comes from the hidden field set by LoadRefund, so this only works after a
            ' refund has been loaded on this page.
            opRefundData.RFC_SLNO = hdnrfcslno.Value
            opRefundData.RFC_CANCEL = "C"
            ApplogDtoData.APC_MODULE = "LB"
            ApplogDtoData.APC_DOCNO = lblBillNo.InnerText
            ' The audit document date is the displayed refund date plus the current time, parsed
            ' with CDate under the current culture.
            ApplogDtoData.APD_DOCDATE = CDate(lblBillDate.InnerText + " " + TimeOfDay.ToString("hh:mm:ss tt"))
            ApplogDtoData.APC_TYPE = "REFUND"
            ' Before and after texts are built the same way from the refund type, number and
            ' patient refundable amount; the action code "C" records the change.
            ApplogDtoData.APC_BEFORE = ddlrefundtype.SelectedItem.Text & " BILL " & lblBillNo.InnerText & "," & lblPatientRefundable.InnerText
            ApplogDtoData.APC_ACTION = "C"
            ApplogDtoData.APC_AFTER = ddlrefundtype.SelectedItem.Text & " BILL " & lblBillNo.InnerText & "," & lblPatientRefundable.InnerText
            ApplogDtoData.PT_NO = txtPatientno.Text
            ApplogDtoData.US_CODE = Session("UserCode")
            ApplogDtoData.APC_REASON = ""
            ApplogDtoData.CREATED_US_CODE = Session("UserCode")
            ApplogDtoData.apc_mhcode = Session("HoCode")
            ApplogDtoData.APC_MACHINE = _genFun.GetClientIPAddress()
            ApplogDtoData.APC_OSUSER = System.Environment.UserName
            ApplogDtoData.APC_MODULEFROM = "WEBMODULE"
            ' Every row currently in the grid becomes a cancellation detail; an empty grid sends a
            ' header with no detail rows.
            For t = 0 To gvBillRefund.Rows.Count - 1
                Dim opRefundDtlData As New LabRefundDto

                hdfValue = DirectCast(gvBillRefund.Rows(t).Cells(0).FindControl("hdnbmccnt"), HtmlInputHidden)
                opRefundDtlData.RFC_CANCEL = "C"
                opRefundDtlData.RFC_SLNO = hdnrfcslno.Value

                opRefundDtlData.BMC_CNT = hdfValue.Value
                opRefundDtlData.billcategory = "CancelRefund"
                opRefundDtlList.Add(opRefundDtlData)
            Next
            isSuccess = BillingBLL.SaveRefundEntry(opRefundData, opRefundDtlList, ApplogDtoData, "D")
            Return isSuccess
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Cancels a loaded refund only if it is not already cancelled and its day has not been closed.
    ''' GetOPDayClose must return 0 for the cancellation to go ahead. On success the refund is
    ''' reloaded so the cancelled marker and flag show the new state.
    ''' </summary>
    Protected Sub btnCancel_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.ServerClick
        Dim dayCloseBll As New OPBillBLL
        Dim closeflage As Integer
        Try
            ' Checked first so a refund already marked "C" is never sent to the day-close check or
            ' cancelled twice.
            If hdncancel.Value <> "C" Then
                closeflage = dayCloseBll.GetOPDayClose(hdnrfcslno.Value, Session("CounterCode"), Session("OutletCode"))
                If closeflage = 0 Then
                    If CancelLabBillRefund() = True Then
                        _genFun.RunScript(Me, "ShowError('Warning','Successfully Cancel Refund.');", False)
                        ' Reloading refreshes hdncancel to "C", so a second click on this page
                        ' takes the already-deleted branch.
                        LoadRefund(hdnrfcslno.Value)
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','The refund could not be cancelled.');", False)
                    End If
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','Deletion not Possible Cash Close is done.');", False)
                End If
            Else
                _genFun.RunScript(Me, "ShowError('Warning','Cannot Delete,Record Already Delete.');", False)
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
