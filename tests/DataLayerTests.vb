Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

''' <summary>The data layer as the page calls it, against the sample data.</summary>
Public Class DataLayerTests
    Inherits TestDatabase

    ''' <summary>
    ''' OPBillBLL has no fields, so sharing one instance across the tests carries no state from one
    ''' test to the next.
    ''' </summary>
    Private ReadOnly bll As New OPBillBLL

    ''' <summary>Saves a refund of the bill's items in the quantities given (in bmc_cnt order, 0 to leave an item out),
    ''' built as the page's script and SaveLabRefund build it from GetBillItem's rows.</summary>
    Private Function SaveRefund(ByVal bmcSlno As String, ByVal outlet As String, ByVal counter As String, ByVal rfNo As String, ByVal ParamArray quantities As Decimal()) As String
        ' This takes a real serial from GetLabRefundSlNo and replaces its "LR" prefix with "H1".
        ' For example, "LR2026000001" becomes "H12026000001", the same shape as the serial the
        ' failing-save test writes by hand.
        Dim slno As String = bll.GetLabRefundSlNo(CStr(Date.Now.Year), "H1").Remove(0, 2).Insert(0, "H1")
        ' Only the fields the save needs are set, and every amount stays 0. The date is fixed so
        ' that the cash-close test can record a close for the same day.
        Dim refund As New LabRefundDto With {.RFC_SLNO = slno, .RFC_CACR = "C", .BMC_SLNO = bmcSlno, .RFC_CANCEL = "N", .US_CODE = "ADMIN", .OU_CODE = outlet,
                                             .RF_NO = rfNo, .RFD_DATE = New Date(2026, 12, 10, 9, 30, 0), .CN_CODE = counter, .MH_CODE = "H1"}
        Dim rows As New List(Of LabRefundDto)
        Dim items As DataTable = bll.GetBillItem(bmcSlno, outlet)
        ' quantities(i) pairs with items.Rows(i), which GetBillItem orders by bmc_cnt. Passing
        ' more quantities than there are items makes Rows(i) throw.
        For i As Integer = 0 To quantities.Length - 1
            If quantities(i) > 0 Then
                Dim item As DataRow = items.Rows(i)
                ' DataRow values are Objects and rely on implicit conversion to the DTO's types.
                ' RFN_NETAMT is quantity times rate, with no discount taken off.
                rows.Add(New LabRefundDto With {.RFC_SLNO = slno, .BMC_SLNO = bmcSlno, .BMC_CNT = item("bmc_cnt").ToString(), .PD_CODE = item("pd_code"), .LB_CODE = item("lb_code"),
                                                .PDN_RATE = item("pdn_rate"), .PDN_QTY = item("pdn_qty"), .RFN_QTY = quantities(i), .BMN_DISPER = item("bmn_disper"),
                                                .RFN_NETAMT = quantities(i) * item("pdn_rate"), .RFC_CANCEL = "N", .RPC_SCHEME = item("rpc_scheme"), .OU_CODE = outlet,
                                                .RFD_DATE = refund.RFD_DATE, .billcategory = "InsertBillDetl"})
            End If
        Next
        ' The assert sits inside the helper, so a failed save fails the calling test at this
        ' point.
        Assert.True(bll.SaveRefundEntry(refund, rows, New ApplogDto, "S"))
        Return slno
    End Function

    Private Function Cancel(ByVal slno As String, ByVal ParamArray bmcCounts As String()) As Boolean
        ' Each count becomes a "CancelRefund" row. The header gets only its serial and cancel
        ' flag, which is all that mode "D" reads from it.
        Dim rows As List(Of LabRefundDto) = bmcCounts.Select(Function(count) New LabRefundDto With {.RFC_SLNO = slno, .BMC_CNT = count, .RFC_CANCEL = "C", .billcategory = "CancelRefund"}).ToList()
        Dim log As New ApplogDto With {.APC_MODULE = "LB", .APC_DOCNO = "000001", .APD_DOCDATE = Date.Now, .APC_TYPE = "REFUND", .APC_ACTION = "C", .US_CODE = "ADMIN", .apc_mhcode = "H1"}
        Return bll.SaveRefundEntry(New LabRefundDto With {.RFC_SLNO = slno, .RFC_CANCEL = "C"}, rows, log, "D")
    End Function

    <Fact>
    Public Sub TheNextRefundNumberMovesOnPerCounterOrPerOutletAfterASave()
        ' This adds an outlet whose billing counter numbers refunds per outlet ("O"), two counters
        ' in it, and a one-item bill. That lets both numbering schemes be exercised in one test.
        Execute("INSERT INTO billing_counter VALUES ('BC2', 'Outlet Billing', 'O', '2026-12-10'); INSERT INTO outlet VALUES ('OU2', 'Branch Lab', 'BC2');" &
                "INSERT INTO counter VALUES ('CN2', 'Counter 2', 'OU2'), ('CN3', 'Counter 3', 'OU2');" &
                "INSERT INTO lab_bill VALUES ('LB0005', '2001', 'C', '2026-12-10', 'P0001', 'D1', 'CU1', 'GEN', 'OU2', 'CN2', 'H1', 'N');" &
                "INSERT INTO lab_bill_item VALUES ('LB0005', 1, 'HAEM', 'CBC', 1, 250.00, 0, 0, 0, 'N', 'Y', '')")
        Assert.Equal("O", bll.GetBCCode("OU2").Rows(0)("BLC_BILLNO"))
        ' Asking twice gives the same number, because GetLabRefundNo reserves nothing.
        Assert.Equal("000001", bll.GetLabRefundNo("C", "CN1", "C"))
        Assert.Equal("000001", bll.GetLabRefundNo("C", "CN1", "C"))

        ' One unit of LB0001's first item is refunded at CN1 under per-counter numbering. One unit
        ' of LB0005 is refunded from CN3, and that number is kept under OU2.
        SaveRefund("LB0001", "OU1", "CN1", "000001", 1, 0)
        SaveRefund("LB0005", "OU2", "CN3", "000001", 1)

        ' After the saves, the counter's number has moved on. The per-outlet number sits under OU2
        ' rather than CN3, and type "R" still starts at 1.
        Assert.Equal("000002", bll.GetLabRefundNo("C", "CN1", "C"))
        Assert.Equal("000002", bll.GetLabRefundNo("C", "OU2", "O"))
        Assert.Equal("000001", bll.GetLabRefundNo("C", "CN3", "O"))
        Assert.Equal("000001", bll.GetLabRefundNo("R", "CN1", "C"))
    End Sub

    <Fact>
    Public Sub RefundSerialsAreNeverHandedOutTwice()
        Dim year As String = CStr(Date.Now.Year)
        ' Two calls in a row give consecutive counts for the same year and hospital.
        Dim first As String = bll.GetLabRefundSlNo(year, "H1")
        Assert.Equal("LR" & year & "000001", first)
        Assert.Equal("LR" & year & "000002", bll.GetLabRefundSlNo(year, "H1"))
    End Sub

    <Fact>
    Public Sub WhatIsRefundableDropsAfterASaveAndComesBackAfterALoggedCancel()
        ' Row 1 is the second item. Before any refund it has 2 units refundable, a discount of 80
        ' and a refund of 720.
        Dim before As DataTable = bll.GetBillItem("LB0001", "OU1")
        Assert.Equal(2D, CDec(before.Rows(1)("rfn_qty")))
        Assert.Equal(80D, CDec(before.Rows(1)("disamt")))
        Assert.Equal(720D, CDec(before.Rows(1)("refundamt")))

        ' Refunding 1 unit of each item leaves nothing refundable on the first item and halves the
        ' second: 1 unit left, with a refund of 360.
        Dim slno As String = SaveRefund("LB0001", "OU1", "CN1", "000001", 1, 1)
        Dim after As DataTable = bll.GetBillItem("LB0001", "OU1")
        Assert.Equal(0D, CDec(after.Rows(0)("refundamt")))
        Assert.Equal(1D, CDec(after.Rows(1)("rfn_qty")))
        Assert.Equal(360D, CDec(after.Rows(1)("refundamt")))

        ' Cancelling both rows and the header restores the quantity. It also writes one app_log
        ' row, which is read back as type, action, user and hospital.
        Assert.True(Cancel(slno, "1", "2"))
        Assert.Equal(2D, CDec(bll.GetBillItem("LB0001", "OU1").Rows(1)("rfn_qty")))
        Assert.Equal("C", bll.LoadPatientDetails(slno).Rows(0)("RFC_CANCEL"))
        Assert.Equal("REFUND C ADMIN H1", Scalar("SELECT apc_type || ' ' || apc_action || ' ' || us_code || ' ' || apc_mhcode FROM app_log"))
    End Sub

    <Fact>
    Public Sub InsuredItemsCarryTheirDeductAndCoPaymentAndMarks()
        Dim items As DataTable = bll.GetBillItem("LB0002", "OU1")
        ' LB0002's first item is under a scheme, so deduct and copay are non-zero and img carries
        ' the mark. Its second item is in a package, so pkimg carries the mark.
        Assert.Equal(60D, CDec(items.Rows(0)("deduct")))
        Assert.Equal(120D, CDec(items.Rows(0)("copay")))
        Assert.Equal("~/Images/mark.svg", items.Rows(0)("img"))
        Assert.Equal("", items.Rows(0)("pkimg"))
        Assert.Equal("~/Images/mark.svg", items.Rows(1)("pkimg"))
        ' An item that is not under a scheme gets a deduct of 0.
        Assert.Equal(0D, CDec(bll.GetBillItem("LB0001", "OU1").Rows(0)("deduct")))
    End Sub

    <Fact>
    Public Sub ASaveThatFailsWritesNothing()
        ' The serial is made by hand so the test can check that a failed save leaves nothing
        ' behind.
        Dim refund As New LabRefundDto With {.RFC_SLNO = "H12026999999", .RFC_CACR = "C", .BMC_SLNO = "LB0001", .RFC_CANCEL = "N", .OU_CODE = "OU1", .RF_NO = "000001",
                                             .RFD_DATE = Date.Now, .CN_CODE = "CN1", .MH_CODE = "H1"}
        ' A bmc_cnt of 9 makes the item insert fail after the header insert has run. The asserts
        ' then show that both the header and the refund number were rolled back.
        Dim row As New LabRefundDto With {.RFC_SLNO = refund.RFC_SLNO, .BMC_SLNO = "LB0001", .BMC_CNT = "9", .PD_CODE = "CBC", .LB_CODE = "HAEM", .RFN_QTY = 1, .billcategory = "InsertBillDetl"}

        Assert.False(bll.SaveRefundEntry(refund, New List(Of LabRefundDto) From {row}, New ApplogDto, "S"))
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM lab_refund"))
        Assert.Equal("000001", bll.GetLabRefundNo("C", "CN1", "C"))
    End Sub

    <Fact>
    Public Sub TheConsolidatedBillIsFoundForItsPatientDateAndHospitalOnly()
        ' Only the exact patient, day and hospital match. The same patient on the next day, or
        ' another patient on the same day, gives "N".
        Assert.Equal("Y", bll.FindConsoleBillGeneration("P0003", "09/12/2026", "H1"))
        Assert.Equal("N", bll.FindConsoleBillGeneration("P0003", "10/12/2026", "H1"))
        Assert.Equal("N", bll.FindConsoleBillGeneration("P0001", "09/12/2026", "H1"))
    End Sub

    <Fact>
    Public Sub TheCashCloseCountsForTheRefundsDateCounterAndOutlet()
        ' The refund's date carries a time of day while the close is stored as a date alone, and
        ' the count still finds the close.
        Dim slno As String = SaveRefund("LB0001", "OU1", "CN1", "000001", 1, 0)
        Assert.Equal(0, bll.GetOPDayClose(slno, "CN1", "OU1"))
        Execute("INSERT INTO cash_close VALUES ('CN1', 'OU1', '2026-12-10')")
        Assert.Equal(1, bll.GetOPDayClose(slno, "CN1", "OU1"))
    End Sub

    <Fact>
    Public Sub ABillThatIsCancelledOrNotAtThisOutletOrOfAnotherTypeIsNotFound()
        ' Bill 1001 is found only with its own type "C", outlet OU1 and a dd/MM/yyyy date. Bill
        ' 1003 is not found under the same filters, and a date in any other format returns an
        ' empty table.
        Assert.Equal(1, bll.GetBillDetail("1001", "10/12/2026", "OU1", "CN1", "C").Rows.Count)
        Assert.Equal(0, bll.GetBillDetail("1003", "10/12/2026", "OU1", "CN1", "C").Rows.Count)
        Assert.Equal(0, bll.GetBillDetail("1001", "10/12/2026", "OU1", "CN1", "R").Rows.Count)
        Assert.Equal(0, bll.GetBillDetail("1001", "10/12/2026", "OU9", "CN1", "C").Rows.Count)
        Assert.Equal(0, bll.GetBillDetail("1001", "2026-12-10", "OU1", "CN1", "C").Rows.Count)
    End Sub
End Class
