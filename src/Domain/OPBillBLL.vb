Imports Cylaza.Mediware.CAS.Core
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Lab bills and their refunds.</summary>
    Public Class OPBillBLL
        ''' <summary>The mark shown beside insured and package items.</summary>
        Private Const MarkImageUrl As String = "~/Images/mark.svg"

        ''' <summary>The outlet's billing counter: bc_code, BLC_BILLNO ("O": refunds numbered per outlet, else per counter).</summary>
        Public Function GetBCCode(ByVal outletCode As String) As DataTable
            ' This joins outlet to billing_counter through bc_code, so an unknown outlet gives an
            ' empty table. Callers may read BLC_BILLNO in upper case because DataTable column
            ' lookup falls back to ignoring case.
            Return GetTable("SELECT b.bc_code, b.blc_billno FROM outlet o JOIN billing_counter b ON b.bc_code = o.bc_code WHERE o.ou_code = @outlet", "outlet", outletCode)
        End Function

        ''' <summary>The billing counter's working date, the date refunds are made on.</summary>
        Public Function GetRefundDate(ByVal bcCode As String) As Date
            ' The working date is held per billing counter. Every outlet that shares a bc_code
            ' therefore gets the same refund date.
            Return CDate(GetValue("SELECT bcd_wdate FROM billing_counter WHERE bc_code = @bc", "bc", bcCode))
        End Function

        ''' <summary>The next refund number ("000001") of that refund type for the outlet or counter code.</summary>
        Public Function GetLabRefundNo(ByVal refundType As String, ByVal code As String, ByVal billNoBy As String) As String
            ' This adds one to the last number kept for the refund type, numbering scheme and
            ' code. With no row yet, COALESCE turns the NULL MAX into 0, which gives "000001". No
            ' number is reserved: two calls before a save return the same value. Only a successful
            ' SaveRefundEntry moves it on, for example from "000001" to "000002".
            Return CInt(GetValue("SELECT COALESCE(MAX(rnn_lastno), 0) + 1 FROM refund_number WHERE rnc_type = @type AND rnc_billno = @by AND rnc_code = @code",
                                 "type", refundType, "by", billNoBy, "code", code)).ToString("000000")
        End Function

        ''' <summary>One row: opd_wdate, the OPD working date.</summary>
        Public Function GetDate() As DataTable
            ' The query has no filter, so every opd_setup row comes back.
            Return GetTable("SELECT opd_wdate FROM opd_setup")
        End Function

        ''' <summary>The hospital's first month of the financial year.</summary>
        Public Function GetHON_FMONTH() As Integer
            ' LIMIT 1 after ORDER BY mh_code takes the hospital with the lowest code, which is the
            ' same row HospitalBLL.Retrieve lists first.
            Return CInt(GetValue("SELECT hon_fmonth FROM hospital ORDER BY mh_code LIMIT 1"))
        End Function

        ''' <summary>The bill that is not cancelled, with its patient, doctor, customer, patient type and outlet; billDate as dd/MM/yyyy.</summary>
        Public Function GetBillDetail(ByVal billNo As String, ByVal billDate As String, ByVal outletCode As String, ByVal counterCode As String, ByVal billType As String) As DataTable
            Dim billDay As Date
            ' If the date is not in dd/MM/yyyy, no query runs and an empty table is returned
            ' instead of an error. For example, "2026-12-10" finds nothing.
            If Not New GenFunction().ConvertToDate(billDate, billDay, "dd/MM/yyyy") Then
                Return New DataTable
            End If
            ' Patient and outlet are inner joins, so a bill without those rows is not found.
            ' Salutation, doctor, customer and patient type are left joins, so when those rows are
            ' missing their columns come back NULL. The bill must match number, day, outlet and
            ' type, and must not be cancelled ('C').
            Return GetTable("SELECT b.pt_no, b.bmd_date, b.mh_code, s.sac_alias, p.sa_code, p.ptc_name, d.doc_name, b.do_code, c.cuc_name, b.cu_code, t.ptc_desc, b.bmc_ptcode, o.ouc_desc, b.bmc_slno " &
                            "FROM lab_bill b JOIN patient p ON p.pt_no = b.pt_no JOIN outlet o ON o.ou_code = b.ou_code LEFT JOIN salutation s ON s.sa_code = p.sa_code " &
                            "LEFT JOIN doctor d ON d.do_code = b.do_code LEFT JOIN customer c ON c.cu_code = b.cu_code LEFT JOIN patient_type t ON t.pt_code = b.bmc_ptcode " &
                            "WHERE b.bm_no = @billno AND b.bmd_date = @billdate AND b.ou_code = @outlet AND b.bmc_cacr = @billtype AND b.bmc_cancel <> 'C'",
                            "billno", billNo, "billdate", billDay, "outlet", outletCode, "billtype", billType)
        End Function

        ''' <summary>"Y" when an OP consolidated bill is recorded for the patient, date (dd/MM/yyyy) and hospital, else "N".</summary>
        Public Function FindConsoleBillGeneration(ByVal ptNo As String, ByVal billDate As String, ByVal mhCode As String) As String
            Dim billDay As Date
            Call New GenFunction().ConvertToDate(billDate, billDay, "dd/MM/yyyy")
            ' COUNT(*) comes back as a bigint, which is why CLng is used. Any count above zero
            ' gives "Y", so several rows for the same patient, day and hospital still give "Y".
            Dim count As Long = CLng(GetValue("SELECT COUNT(*) FROM op_consolidated_bill WHERE pt_no = @pt AND ocd_date = @day AND mh_code = @mh", "pt", ptNo, "day", billDay, "mh", mhCode))
            Return If(count > 0, "Y", "N")
        End Function

        ''' <summary>The bill's lab items; rfn_qty is the quantity still refundable and the amounts are those of refunding all of it.</summary>
        Public Function GetBillItem(ByVal bmcSlno As String, ByVal outletCode As String) As DataTable
            ' The query has three levels. The innermost subtracts, from each billed quantity, what
            ' uncancelled refund rows with the same bmc_slno and bmc_cnt already took. The middle
            ' prices the discount on the remaining quantity. The outer level derives refundamt,
            ' plus deduct and copay for scheme items only, all rounded to the bill's hospital
            ' decimals. Example: 2 units left at rate 400 with a 10% discount give disamt 80 and
            ' refundamt 800 - 80 = 720. After 1 unit is refunded, the figures are 1, 40 and 360. A
            ' fully refunded item shows 0 throughout.
            Return GetTable("SELECT bmc_cnt, lb_code, pdc_desc, lbc_desc, pdn_qty, rfn_qty, pdn_rate, bmn_disper, disamt, ROUND(rfn_qty * pdn_rate, hon_decimal) - disamt AS refundamt, " &
                            "CASE WHEN rpc_scheme = 'Y' THEN ROUND((rfn_qty * pdn_rate - disamt) * bmn_deductper / 100, hon_decimal) ELSE 0 END AS deduct, " &
                            "CASE WHEN rpc_scheme = 'Y' THEN ROUND((rfn_qty * pdn_rate - disamt) * rpn_copaymentper / 100, hon_decimal) ELSE 0 END AS copay, " &
                            "bmc_coll, pd_code, bmn_deductper, rpn_copaymentper, rpc_scheme, CASE WHEN rpc_scheme = 'Y' THEN @mark ELSE '' END AS img, " &
                            "ipoppackage, CASE WHEN ipoppackage <> '' THEN @mark ELSE '' END AS pkimg " &
                            "FROM (SELECT item.*, ROUND(rfn_qty * pdn_rate * bmn_disper / 100, hon_decimal) AS disamt FROM " &
                            "(SELECT i.*, p.pdc_desc, l.lbc_desc, h.hon_decimal, i.pdn_qty - COALESCE((SELECT SUM(r.rfn_qty) FROM lab_refund_item r " &
                            "WHERE r.bmc_slno = i.bmc_slno AND r.bmc_cnt = i.bmc_cnt AND r.rfc_cancel <> 'C'), 0) AS rfn_qty " &
                            "FROM lab_bill b JOIN lab_bill_item i ON i.bmc_slno = b.bmc_slno JOIN hospital h ON h.mh_code = b.mh_code " &
                            "JOIN lab_procedure p ON p.pd_code = i.pd_code JOIN lab l ON l.lb_code = i.lb_code " &
                            "WHERE b.bmc_slno = @slno AND b.ou_code = @outlet) item) amount ORDER BY bmc_cnt",
                            "slno", bmcSlno, "outlet", outletCode, "mark", MarkImageUrl)
        End Function

        ''' <summary>The next refund serial of that year, never handed out twice: two characters, the year, a six-digit count.</summary>
        Public Function GetLabRefundSlNo(ByVal year As String, ByVal hoCode As String) As String
            ' The upsert on (rsc_year, mh_code) either starts the year's count at 1 or adds 1 to
            ' it, and returns the new count in the same statement. The count rises on every call,
            ' even when no refund is saved afterwards, so a serial that is asked for but never
            ' used is skipped.
            Dim count As Integer = CInt(GetValue("INSERT INTO refund_serial VALUES (@year, @mh, 1) ON CONFLICT (rsc_year, mh_code) " &
                                                 "DO UPDATE SET rsn_lastno = refund_serial.rsn_lastno + 1 RETURNING rsn_lastno", "year", year, "mh", hoCode))
            ' Example: year "2026" with count 1 gives "LR2026000001". hoCode does not appear in
            ' the result. The format sets only a minimum of six digits, so counts above 999999
            ' simply grow wider.
            Return "LR" & year & count.ToString("000000")
        End Function

        ''' <summary>In one transaction: "S" inserts the refund and its rows and moves the refund number on past RF_NO;
        ''' "D" cancels the refund and the rows named, and writes appLog. False and nothing written on failure.</summary>
        Public Function SaveRefundEntry(ByVal refund As LabRefundDto, ByVal rows As List(Of LabRefundDto), ByVal appLog As ApplogDto, ByVal mode As String) As Boolean
            ' The connection and transaction last for the whole call, and every statement below
            ' runs through Execute on this connection. The failing-save test shows that Rollback
            ' undoes the header insert as well.
            Using connection As NpgsqlConnection = OpenConnection(), transaction As NpgsqlTransaction = connection.BeginTransaction()
                Try
                    ' A mode other than "S" or "D" skips both branches, but the rows below are
                    ' still applied and committed.
                    If mode = "S" Then
                        ' No column list is given, so the VALUES order must match lab_refund's
                        ' column order. Any column added to or moved in that table has to be
                        ' matched here.
                        Execute(connection, "INSERT INTO lab_refund VALUES (@RFC_SLNO, @RFC_CACR, @BMC_SLNO, @RFN_GROAMT, @RFN_DISAMT, @RFN_NETAMT, @RFC_FINYEAR, @RFC_PATIENT, @DMC_SLNO, @RC_CODE, " &
                                "@RFC_CANCEL, @US_CODE, @OU_CODE, @RF_NO, @RFD_DATE, @CN_CODE, @RFC_COLLPRINT, @RPN_RTPTPAYABLE, @RPN_RTTOTCOPAYMENT, @BMN_RTCREDIT, @RFN_CASH, @RFN_CHEQUE, " &
                                "@RFC_CHQNO, @RFD_CHQDATE, @RFC_ACCNO, @RFC_BANKNAME, @RFN_CARD, @RFC_CARDNO, @RFC_CARDNAME, @RFD_EXPDATE, @RFC_CU_CODE, @MH_CODE, @RFC_MACHINE, @RFC_OSUSER, " &
                                "@RFC_MODULE, @RPN_RTTOTDEDUCT, @RFC_INHOUSE, @RFC_PTCODE, @RFC_CONSOLIDATE)",
                                "RFC_SLNO", refund.RFC_SLNO, "RFC_CACR", refund.RFC_CACR, "BMC_SLNO", refund.BMC_SLNO, "RFN_GROAMT", refund.RFN_GROAMT, "RFN_DISAMT", refund.RFN_DISAMT,
                                "RFN_NETAMT", refund.RFN_NETAMT, "RFC_FINYEAR", refund.RFC_FINYEAR, "RFC_PATIENT", refund.RFC_PATIENT, "DMC_SLNO", refund.DMC_SLNO, "RC_CODE", refund.RC_CODE,
                                "RFC_CANCEL", refund.RFC_CANCEL, "US_CODE", refund.US_CODE, "OU_CODE", refund.OU_CODE, "RF_NO", refund.RF_NO, "RFD_DATE", refund.RFD_DATE, "CN_CODE", refund.CN_CODE,
                                "RFC_COLLPRINT", refund.RFC_COLLPRINT, "RPN_RTPTPAYABLE", refund.RPN_RTPTPAYABLE, "RPN_RTTOTCOPAYMENT", refund.RPN_RTTOTCOPAYMENT, "BMN_RTCREDIT", refund.BMN_RTCREDIT,
                                "RFN_CASH", refund.RFN_CASH, "RFN_CHEQUE", refund.RFN_CHEQUE, "RFC_CHQNO", refund.RFC_CHQNO, "RFD_CHQDATE", refund.RFD_CHQDATE, "RFC_ACCNO", refund.RFC_ACCNO,
                                "RFC_BANKNAME", refund.RFC_BANKNAME, "RFN_CARD", refund.RFN_CARD, "RFC_CARDNO", refund.RFC_CARDNO, "RFC_CARDNAME", refund.RFC_CARDNAME, "RFD_EXPDATE", refund.RFD_EXPDATE,
                                "RFC_CU_CODE", refund.RFC_CU_CODE, "MH_CODE", refund.MH_CODE, "RFC_MACHINE", refund.RFC_MACHINE, "RFC_OSUSER", refund.RFC_OSUSER, "RFC_MODULE", refund.RFC_MODULE,
                                "RPN_RTTOTDEDUCT", refund.RPN_RTTOTDEDUCT, "RFC_INHOUSE", refund.RFC_INHOUSE, "RFC_PTCODE", refund.RFC_PTCODE, "RFC_CONSOLIDATE", refund.RFC_CONSOLIDATE)
                        ' This upserts the last refund number. The code stored is the outlet when
                        ' its counter numbers refunds per outlet ("O"), and the refund's counter
                        ' otherwise. GREATEST stops a lower RF_NO from moving the number back. If
                        ' the outlet row is missing, the SELECT yields no row and nothing is
                        ' recorded. Example: a refund at CN3 in outlet OU2, which numbers by
                        ' outlet, is recorded under OU2. GetLabRefundNo("C", "OU2", "O") then
                        ' returns "000002", while ("C", "CN3", "O") still returns "000001".
                        Execute(connection, "INSERT INTO refund_number SELECT @type, b.blc_billno, CASE WHEN b.blc_billno = 'O' THEN o.ou_code ELSE @counter END, CAST(@rfno AS integer) " &
                                "FROM outlet o JOIN billing_counter b ON b.bc_code = o.bc_code WHERE o.ou_code = @outlet ON CONFLICT (rnc_type, rnc_billno, rnc_code) " &
                                "DO UPDATE SET rnn_lastno = GREATEST(refund_number.rnn_lastno, EXCLUDED.rnn_lastno)",
                                "type", refund.RFC_CACR, "counter", refund.CN_CODE, "rfno", refund.RF_NO, "outlet", refund.OU_CODE)
                    ElseIf mode = "D" Then
                        ' The header's cancel flag is set to whatever RFC_CANCEL holds. An unknown
                        ' RFC_SLNO updates no row and raises no error.
                        Execute(connection, "UPDATE lab_refund SET rfc_cancel = @cancel WHERE rfc_slno = @slno", "cancel", refund.RFC_CANCEL, "slno", refund.RFC_SLNO)
                        ' The log row is written only in mode "D". Mode "S" never reads appLog, so
                        ' an empty ApplogDto is enough there.
                        Execute(connection, "INSERT INTO app_log (apc_module, apc_docno, apd_docdate, apc_type, apc_before, apc_action, apc_after, pt_no, us_code, apc_reason, created_us_code, " &
                                "apc_mhcode, apc_machine, apc_osuser, apc_modulefrom) VALUES (@module, @docno, @docdate, @type, @before, @action, @after, @ptno, @user, @reason, @createdby, @mh, @machine, @osuser, @from)",
                                "module", appLog.APC_MODULE, "docno", appLog.APC_DOCNO, "docdate", appLog.APD_DOCDATE, "type", appLog.APC_TYPE, "before", appLog.APC_BEFORE,
                                "action", appLog.APC_ACTION, "after", appLog.APC_AFTER, "ptno", appLog.PT_NO, "user", appLog.US_CODE, "reason", appLog.APC_REASON,
                                "createdby", appLog.CREATED_US_CODE, "mh", appLog.apc_mhcode, "machine", appLog.APC_MACHINE, "osuser", appLog.APC_OSUSER, "from", appLog.APC_MODULEFROM)
                    End If
                    ' Rows are applied in list order, after the header, inside the same
                    ' transaction. A row that fails therefore undoes the header too.
                    For Each row As LabRefundDto In rows
                        If row.billcategory = "InsertBillDetl" Then
                            ' If the database rejects a row, as it does the test's bmc_cnt "9",
                            ' the statement throws and the Catch rolls back everything written so
                            ' far.
                            Execute(connection, "INSERT INTO lab_refund_item VALUES (@RFC_SLNO, @BMC_SLNO, CAST(@BMC_CNT AS integer), @PD_CODE, @LB_CODE, @RFC_PATIENT, @PDN_RATE, @PDN_QTY, @RFN_QTY, " &
                                    "@BMN_DISPER, @RFN_DISAMT, @RFN_NETAMT, @RFC_CANCEL, @US_CODE, @RPC_SCHEME, @RPN_RTCOPAYMENT, @RPN_RTDEDUCT, @MH_CODE, @RFC_IPOPPKCODE, @RFC_IPOPPACKAGE, @OU_CODE, @RFD_DATE)",
                                    "RFC_SLNO", row.RFC_SLNO, "BMC_SLNO", row.BMC_SLNO, "BMC_CNT", row.BMC_CNT, "PD_CODE", row.PD_CODE, "LB_CODE", row.LB_CODE, "RFC_PATIENT", row.RFC_PATIENT,
                                    "PDN_RATE", row.PDN_RATE, "PDN_QTY", row.PDN_QTY, "RFN_QTY", row.RFN_QTY, "BMN_DISPER", row.BMN_DISPER, "RFN_DISAMT", row.RFN_DISAMT, "RFN_NETAMT", row.RFN_NETAMT,
                                    "RFC_CANCEL", row.RFC_CANCEL, "US_CODE", row.US_CODE, "RPC_SCHEME", row.RPC_SCHEME, "RPN_RTCOPAYMENT", row.RPN_RTCOPAYMENT, "RPN_RTDEDUCT", row.RPN_RTDEDUCT,
                                    "MH_CODE", row.MH_CODE, "RFC_IPOPPKCODE", row.RFC_IPOPPKCODE, "RFC_IPOPPACKAGE", row.RFC_IPOPPACKAGE, "OU_CODE", row.OU_CODE, "RFD_DATE", row.RFD_DATE)
                        ElseIf row.billcategory = "CancelRefund" Then
                            ' This cancels one item of the refund by rfc_slno and bmc_cnt. A
                            ' cancelled row drops out of GetBillItem's sum, so its quantity
                            ' becomes refundable again.
                            Execute(connection, "UPDATE lab_refund_item SET rfc_cancel = @cancel WHERE rfc_slno = @slno AND bmc_cnt = CAST(@cnt AS integer)",
                                    "cancel", row.RFC_CANCEL, "slno", row.RFC_SLNO, "cnt", row.BMC_CNT)
                        End If
                    Next
                    ' This is reached only when every statement succeeded. Returning from inside
                    ' Using still disposes the transaction and the connection.
                    transaction.Commit()
                    Return True
                Catch ex As Exception
                    ' Rollback also undoes the refund number update, so after a failed save
                    ' GetLabRefundNo returns the same number it did before.
                    transaction.Rollback()
                    ' The exception is logged with an empty user and form name and is not
                    ' rethrown. Callers learn of the failure only through the False result.
                    Call New GenFunction().AddToLogFile("Method : SaveRefundEntry , Exception: " & ex.Message, ex, "", "")
                    Return False
                End Try
            End Using
        End Function

        ''' <summary>The refund with its bill, patient and counter.</summary>
        Public Function LoadPatientDetails(ByVal rfslno As String) As DataTable
            ' All totals come from the refund header except rpn_noninsred, which sums the refund's
            ' rows whose rpc_scheme is not 'Y' and is 0 when there are none. The patient type is
            ' taken from the refund's rfc_ptcode, not from the bill. An unknown serial gives an
            ' empty table.
            Return GetTable("SELECT r.rfc_cacr, b.bmc_cacr, b.bm_no, b.bmd_date, r.rf_no, r.rfd_date, b.pt_no, s.sac_alias, p.sa_code, p.ptc_name, d.doc_name, b.do_code, " &
                            "c.cuc_name, b.cu_code, t.ptc_desc, r.rfc_ptcode, bc.bcc_desc, r.rpn_rtptpayable, r.rfn_netamt, r.bmn_rtcredit, r.rfn_groamt, r.rfn_disamt, " &
                            "COALESCE((SELECT SUM(i.rfn_netamt) FROM lab_refund_item i WHERE i.rfc_slno = r.rfc_slno AND i.rpc_scheme <> 'Y'), 0) AS rpn_noninsred, " &
                            "r.rpn_rttotcopayment, r.rpn_rttotdeduct, r.rfc_finyear, r.bmc_slno, r.rfc_cancel, r.rfc_slno, r.ou_code AS oucode " &
                            "FROM lab_refund r JOIN lab_bill b ON b.bmc_slno = r.bmc_slno JOIN patient p ON p.pt_no = b.pt_no LEFT JOIN salutation s ON s.sa_code = p.sa_code " &
                            "LEFT JOIN doctor d ON d.do_code = b.do_code LEFT JOIN customer c ON c.cu_code = b.cu_code LEFT JOIN patient_type t ON t.pt_code = r.rfc_ptcode " &
                            "JOIN outlet o ON o.ou_code = r.ou_code LEFT JOIN billing_counter bc ON bc.bc_code = o.bc_code WHERE r.rfc_slno = @slno", "slno", rfslno)
        End Function

        ''' <summary>The refund's rows with the grid's columns; rfn_qty is the refunded quantity.</summary>
        Public Function LoadRefundProcedureDetails(ByVal rfslno As String, ByVal ouCode As String) As DataTable
            ' Stored row amounts are returned under the same aliases GetBillItem uses (disamt,
            ' refundamt, deduct, copay), so one grid can show either result. The percentages,
            ' bmc_coll and the package come from the billed item.
            Return GetTable("SELECT i.bmc_cnt, i.lb_code, p.pdc_desc, l.lbc_desc, i.pdn_qty, i.rfn_qty, i.pdn_rate, i.bmn_disper, i.rfn_disamt AS disamt, i.rfn_netamt AS refundamt, " &
                            "i.rpn_rtdeduct AS deduct, i.rpn_rtcopayment AS copay, bi.bmc_coll, i.pd_code, bi.bmn_deductper, bi.rpn_copaymentper, i.rpc_scheme, " &
                            "CASE WHEN i.rpc_scheme = 'Y' THEN @mark ELSE '' END AS img, bi.ipoppackage, CASE WHEN bi.ipoppackage <> '' THEN @mark ELSE '' END AS pkimg " &
                            "FROM lab_refund_item i JOIN lab_bill_item bi ON bi.bmc_slno = i.bmc_slno AND bi.bmc_cnt = i.bmc_cnt " &
                            "JOIN lab_procedure p ON p.pd_code = i.pd_code JOIN lab l ON l.lb_code = i.lb_code " &
                            "WHERE i.rfc_slno = @slno AND i.ou_code = @outlet ORDER BY i.bmc_cnt", "slno", rfslno, "outlet", ouCode, "mark", MarkImageUrl)
        End Function

        ''' <summary>0 unless the day's cash close is recorded for the refund's date at that counter and outlet.</summary>
        Public Function GetOPDayClose(ByVal rfslno As String, ByVal counterCode As String, ByVal outletCode As String) As Integer
            ' The join compares only the date part of rfd_date, so a refund made at 09:30 matches
            ' the close recorded for that day. The result is the number of matching cash_close
            ' rows, not just 0 or 1.
            Return CInt(GetValue("SELECT COUNT(*) FROM cash_close c JOIN lab_refund r ON c.ccd_date = CAST(r.rfd_date AS date) " &
                                 "WHERE r.rfc_slno = @slno AND c.cn_code = @counter AND c.ou_code = @outlet", "slno", rfslno, "counter", counterCode, "outlet", outletCode))
        End Function

        ''' <summary>
        ''' Any database error propagates from here, and SaveRefundEntry relies on that to roll
        ''' back.
        ''' </summary>
        Private Sub Execute(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal ParamArray nameValues As Object())
            NewCommand(connection, sql, nameValues).ExecuteNonQuery()
        End Sub
    End Class
End Namespace
