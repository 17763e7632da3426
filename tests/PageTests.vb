Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports Xunit
Imports SiteClient

''' <summary>The screen's jobs over HTTP against the running test site, as a browser gets the page.</summary>
Public Class PageTests
    Inherits TestDatabase

    ''' <summary>
    ''' A fresh instance is built for each test, so cookies and the signed-in session never carry
    ''' from one test to the next.
    ''' </summary>
    Private ReadOnly browser As New SiteClient

    ''' <summary>
    ''' Signs in, loads the screen and posts it back with btSearch as the event target and the bill
    ''' number, date and type set, returning the page rendered for that search.
    ''' </summary>
    Private Function Search(ByVal billNo As String, ByVal billDate As String, ByVal billType As String) As String
        browser.SignIn()
        Return browser.PostBack(browser.GetPage(PagePath), PagePath, "btSearch", "txtBill", billNo, "txtBillDate", billDate, "ddlbilltype", billType)
    End Function

    ''' <summary>Posts what the page's script sends for a cash refund of all of bill 1001 under refund number 000001.</summary>
    Private Function SaveAllOfBill1001() As String
        ' Comma-separated header fields; the 900.00 gross, 820.00 net, user ADMIN, number 000001
        ' and date 10/12/2026 are what later tests read back.
        Dim master As String = "C,LB0001,900.00,80.00,820.00,2627,P0001,,,N,ADMIN,OU1,000001,10/12/2026,CN1,N,820.00,0.00,0.00,820.00,0,,,,,0,,,,CU1,H1,LB,0.00,N,GEN,N"
        ' One comma-separated record per item, with the records joined by a colon.
        Dim rows As String = "1,CBC,P0001,HAEM,250.00,1.00,1,0,0.00,250.00,N,LB0001,ADMIN,N,0.00,0.00,H1,,N:" &
                             "2,LIPID,P0001,BIO,400.00,2.00,2,10,80.00,720.00,N,LB0001,ADMIN,N,0.00,0.00,H1,,N"
        ' Doubled quotes in the literal become plain quotes, giving a JSON object whose paramData
        ' carries both strings under labrefmast and labrefdetl.
        Dim json As String = "{""paramData"":{""labrefmast"":""" & master & """,""labrefdetl"":""" & rows & """}}"
        ' Goes straight to the page method, not through a postback, and signs in nothing itself,
        ' so it uses whatever session the browser already holds.
        Return browser.Send(HttpMethod.Post, PagePath & "/SaveLabRefund", New StringContent(json, Encoding.UTF8, "application/json")).Content.ReadAsStringAsync().Result
    End Function

    <Fact>
    Public Sub OpeningTheScreenShowsTheNextRefundNumberAndTheRefundDate()
        ' Signing in first is needed; without a session the page redirects instead of rendering.
        browser.SignIn()
        Dim page As String = browser.GetPage(PagePath)
        Assert.Equal("000001", Text(page, "lblBillNo"))
        Assert.Equal("10/12/2026", Text(page, "lblBillDate"))
        Assert.Equal("2627", InputValue(page, "hdnfinyear"))
        Assert.Contains("Refund Type", page)
        Assert.Contains("LabRefundMast.push('ADMIN'); //US_CODE", page)
    End Sub

    <Fact>
    Public Sub WithoutASessionThePageSendsTheUserToTheSignIn()
        ' No sign-in means no session cookie, and because the client does not follow redirects,
        ' the 302 itself is what comes back.
        Dim response As HttpResponseMessage = browser.Send(HttpMethod.Get, PagePath, Nothing)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.EndsWith("/Login.aspx", response.Headers.Location.ToString())
    End Sub

    <Fact>
    Public Sub SearchingABillShowsItsPatientAndItems()
        Dim page As String = Search("1001", "10/12/2026", "C")
        Assert.Equal("John Smith", InputValue(page, "txtpatientnam"))
        Assert.Equal("Main Laboratory", InputValue(page, "txtoutlet"))
        Assert.Equal("LB0001", InputValue(page, "hdnbmcslno"))
        Assert.Contains("Complete Blood Count", page)
        Assert.Contains("Lipid Profile", page)
        Assert.Contains("dateload();disablecontrols();", page)
    End Sub

    <Fact>
    Public Sub SearchingWarnsOfACancelledBillAConsolidatedOneAndOneAlreadyRefunded()
        Assert.Contains("ShowError('Warning','Cancelled/Invalid Bill No.');", Search("1003", "10/12/2026", "C"))
        Assert.Contains("ShowError('Warning','OP Consolidate Bill already generated.", Search("1004", "09/12/2026", "C"))
        ' Relies on the session left by the Search calls above, since the save does not sign in.
        SaveAllOfBill1001()
        Dim page As String = Search("1001", "10/12/2026", "C")
        Assert.Contains("ShowError('Warning','Refund Already Made.');", page)
        Assert.DoesNotContain("Complete Blood Count", page)
    End Sub

    <Fact>
    Public Sub OpeningFromTheOPRefundScreenFillsTheFieldsAndSearches()
        browser.SignIn()
        ' The encoded values decode to 09/12/2026 and 09/12/2026 10:15:00 AM; reftype=R is what
        ' selects Credit below.
        Dim page As String = browser.GetPage(PagePath & "?from=opref&OUCODE=OU1&CNCODE=CN1&opno=OP55&opddate=09%2F12%2F2026&rpno=1004&billtype=C" &
                                             "&rpdate=09%2F12%2F2026%2010%3A15%3A00%20AM&reftype=R&opbilltype=C")
        Assert.Equal("1004", InputValue(page, "txtBill"))
        Assert.Equal("09/12/2026", InputValue(page, "txtBillDate"))
        Assert.Equal("OP55", InputValue(page, "hdnopno"))
        Assert.Contains("<option selected=""selected"" value=""R"">Credit</option>", page)
        Assert.Equal("Ravi Kumar", InputValue(page, "txtpatientnam"))
        Assert.Contains("Lipid Profile", page)
        Assert.Contains("PatientInfo();disablecontrols();", page)
    End Sub

    <Fact>
    Public Sub SavingThroughThePageMethodStoresTheRefundAndAnswersTheNextNumber()
        ' Signed in again as another user while the page, whose script posts ADMIN, was open: the refund is the session user's.
        browser.SignIn("CLERK")
        ' The master string still names ADMIN, yet the rows below are stored under CLERK.
        Dim answer As String = SaveAllOfBill1001()
        Assert.Contains("""billno"":""000002""", answer)
        Assert.Contains("""billdate"":""10/12/2026""", answer)
        Assert.Contains("""success"":""True""", answer)
        ' The expected serial is H1, the clock's current year and 000001 run together; the cast to
        ' date drops any time of day before the columns are joined.
        Assert.Equal("H1" & Date.Now.Year & "000001 000001 2026-12-10 820.00 CLERK", Scalar("SELECT rfc_slno || ' ' || rf_no || ' ' || CAST(rfd_date AS date) || ' ' || rfn_netamt || ' ' || us_code FROM lab_refund"))
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM lab_refund_item WHERE us_code = 'CLERK'"))
    End Sub

    <Fact>
    Public Sub ViewingARefundShowsItReadOnlyWithItsTotals()
        browser.SignIn()
        SaveAllOfBill1001()
        ' The serial is read back from the table because it holds the current year.
        Dim page As String = browser.GetPage(PagePath & "?rfslno=" & CStr(Scalar("SELECT rfc_slno FROM lab_refund")))
        Assert.Equal("000001", Text(page, "lblBillNo"))
        Assert.Equal("1001", InputValue(page, "txtBill"))
        Assert.Equal("900.00", Text(page, "lblGross"))
        Assert.Equal("820.00", Text(page, "lblPatientRefundable"))
        Assert.Equal("E", InputValue(page, "hdnedit"))
        ' Viewing an existing refund marks it with E and renders the save button disabled.
        Assert.Matches("<input type=""submit"" name=""btSave""[^>]*disabled=""disabled""", page)
        Assert.DoesNotContain(">Cancelled</span>", page)
    End Sub

    <Fact>
    Public Sub CancellingARefundAsksThenCancelsItOnceAndNotAfterTheCashClose()
        browser.SignIn()
        SaveAllOfBill1001()
        Dim path As String = PagePath & "?rfslno=" & CStr(Scalar("SELECT rfc_slno FROM lab_refund"))
        Dim page As String = browser.GetPage(path)
        ' PostBack drops submit inputs, so the button is added by name and value with an empty
        ' event target; the server answers with the confirmation dialog rather than cancelling.
        Assert.Contains("ShowCancelDialog();", browser.PostBack(page, path, "", "btCancel", " Cancel "))

        ' A cash close for the counter, outlet and refund date blocks the cancellation.
        Execute("INSERT INTO cash_close VALUES ('CN1', 'OU1', '2026-12-10')")
        Assert.Contains("ShowError('Warning','Deletion not Possible Cash Close is done.');", browser.PostBack(page, path, "btnCancel"))

        Execute("DELETE FROM cash_close WHERE ccd_date = '2026-12-10'")
        ' The same page as before is posted again, now with no cash close on that date.
        Dim cancelled As String = browser.PostBack(page, path, "btnCancel")
        Assert.Contains("ShowError('Warning','Successfully Cancel Refund.');", cancelled)
        Assert.Contains(">Cancelled</span>", cancelled)
        Assert.Equal("820.00", Text(cancelled, "lblPatientRefundable"))
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM app_log WHERE apc_docno = '000001'"))

        ' Posting the cancelled page again is refused, so a refund cancels only once.
        Assert.Contains("ShowError('Warning','Cannot Delete,Record Already Delete.');", browser.PostBack(cancelled, path, "btnCancel"))
    End Sub
End Class
