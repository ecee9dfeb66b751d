Imports System.Globalization
Imports System.IO
Imports System.Web.Script.Serialization

''' <summary>The IP Receipt Entry page, driven over HTTP as the cashier's browser does.</summary>
Public Class ReceiptEntryTests
    ''' <summary>
    ''' Matches the page's dd/MM/yyyy date fields. Invariant culture keeps "/" as the separator on
    ''' any machine culture.
    ''' </summary>
    Shared ReadOnly Today As String = Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

    ''' <summary>Picks the bill (type A: the advance) as the lists do, by number, type and date, and clicks BillDetailsBtn.</summary>
    Shared Function Fetch(b As Browser, bill As Bill, Optional type As String = "C") As Browser
        b("BillTxt") = bill.No
        b("TypeSelect") = type
        b("DateTxt") = Today
        ' The async postback sends every field the browser holds, so the three values set above
        ' travel with this click.
        Return b.Click("BillDetailsBtn", "UpdatePanel3")
    End Function

    ''' <summary>Enters the amounts of each mode (the page's todecml() shows every amount with two decimals) and saves.</summary>
    Shared Function Pay(b As Browser, Optional cash As Decimal = 0, Optional cheque As Decimal = 0, Optional card As Decimal = 0, Optional transfer As Decimal = 0) As Browser
        ' Every mode is written, zeros as "0.00". This overwrites what Fetch prefilled, such as
        ' CashRcptTxt set to the whole balance, so only the given amounts are paid.
        For Each entry In {("CashRcptTxt", cash), ("Chkamnt1Txt", cheque), ("cardAmnt1Txt", card), ("TrnsAmnt1Txt", transfer)}
            b(entry.Item1) = entry.Item2.ToString("0.00", CultureInfo.InvariantCulture)
        Next
        Return b.Click("SaveBtnsvr", "updatepanel5")
    End Function

    ''' <summary>A bill of 1000 paid 300 in cash through the page at a new hospital; answers the browser.</summary>
    Shared Function Paid(ByRef bill As Bill, Optional settings As String = "mhc_name=mhc_name") As Browser
        ' A bill of 1000 with no advance is payable in full; after 300 in cash the balance is 700,
        ' as the open-receipt test checks.
        bill = NewBill(1000)
        Return Pay(Fetch(Browser.SignIn(NewPlace(settings)), bill), cash:=300)
    End Function

    ''' <summary>Opens a receipt as a pick in the receipt search does.</summary>
    Shared Function OpenReceipt(b As Browser, bill As Bill) As Browser
        ' Receipts joins every receipt's serial with "|", so this single value is only valid while
        ' the bill has one receipt, as after Paid.
        b("ircslno") = Receipts(bill, "irc_slno")
        b("canclstatHidden") = ""
        Return b.Click("SearchLoad", "UpdatePanel3")
    End Function

    <Fact>
    Sub OpenFillsListsNumberAndDates()
        ' The counter's last number is 41, so the page proposes 42, zero-padded to six digits.
        Dim b = Browser.SignIn(NewPlace(lastReceipt:=41))
        For Each list In {"AuthoritySelect", "CategorySelect", "BankSelect", "SelectBankPayment", "Select2BankPayment", "SelectSwipMachine"}
            ' The check is more than one option, so a list holding a single entry still fails.
            Assert.True(b.Options(list).Count > 1, list & " not filled")
        Next
        Assert.Contains("DA1", b.Options("AuthoritySelect"))
        ' A swipe machine's option value joins a bank code and a machine code with a comma, the
        ' same form the page method takes.
        Assert.Contains("BK1,SW1", b.Options("SelectSwipMachine"))
        Assert.Equal("000042", b("RcptTxt"))
        Assert.Equal({Today, Today, Today}, {b("DateTxt"), b("DateTxt2"), b("searchto")})
        ' The admission search opens five days back and ends today.
        Assert.Equal(Date.Today.AddDays(-5).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), b("admfrom"))
        Assert.DoesNotContain("disabled", b.Tag("SaveBtn"))
    End Sub

    <Fact>
    Sub OpenWithoutAddRightOrSession()
        Dim place = NewPlace()
        ' Rights are stored per hospital, so revoking add here touches no other test's place.
        Scalar("UPDATE muserrights SET urb_add=false WHERE mh_code=@p0", place)
        Assert.Contains("disabled", Browser.SignIn(place).Tag("SaveBtn"))
        ' A new browser carries no session cookie, so the page redirects to ErrorForm. HttpClient
        ' follows the redirect, and Take records the final Url.
        Dim stranger = New Browser().Open(Browser.Page)
        Assert.EndsWith("/IP/ErrorForm.aspx", stranger.Url.AbsolutePath)
        Assert.Contains("Session Expired", stranger.Html)
    End Sub

    <Fact>
    Sub ListBillsBetweenDates()
        ' The old bill is dated ten days back, outside the one-day window set below.
        Dim recent = NewBill(500), old = NewBill(500, days:=-10), b = Browser.SignIn(NewPlace())
        b("admfrom") = Date.Today.AddDays(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        b("admto") = Today
        b.Click("LoadIPAdmiss", "UpdatePanel3")
        ' Row matches on the hidden bill-number field inside a repeater row, not on visible text.
        Assert.NotNull(b.Row("rptsearchbill", "Billnohidden", recent.No))
        Assert.Contains(recent.Name, b.Html)
        Assert.Null(b.Row("rptsearchbill", "Billnohidden", old.No))
    End Sub

    <Fact>
    Sub ListAdvancesBetweenDates()
        Dim recent = NewBill(700, isAdvance:=True), old = NewBill(700, days:=-10, isAdvance:=True), b = Browser.SignIn(NewPlace())
        b("advfrom") = Date.Today.AddDays(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        b("advto") = Today
        b.Click("LoadIPAdvance", "UpdatePanel3")
        Assert.NotNull(b.Row("rptsearchbill2", "Arnohidden", recent.No))
        Assert.Contains(recent.Name, b.Html)
        Assert.Null(b.Row("rptsearchbill2", "Arnohidden", old.No))
    End Sub

    <Fact>
    Sub FetchFillsBillAndTakesLock()
        ' Net 1500 less advance 500 leaves 1000 payable and nothing received, so the balance is
        ' 1000 and cash is prefilled with it.
        Dim bill = NewBill(1500, advance:=500), b = Fetch(Browser.SignIn(NewPlace()), bill)
        Assert.Equal({bill.PtNo, bill.Name}, {b("PatientTxt"), b("PTNameTxt")})
        Assert.Equal({1500D, 500D, 1000D, 0D, 1000D, 1000D}, {"BillamntTxt", "AdvStldTxt", "PtntTxt", "RcvdAmntTxt", "BlncTxt", "CashRcptTxt"}.Select(AddressOf b.Amount))
        ' Fetching takes exactly one tracklog lock keyed by the bill's serial.
        Assert.Equal(1L, Locks(bill))
    End Sub

    <Fact>
    Sub FetchWarnsUnknownPaidAndDues()
        Dim place = NewPlace(), b = Browser.SignIn(place)
        ' NextNo gives a number no bill has, so the lookup finds nothing.
        Assert.Contains("Bill Not Found", Fetch(b, New Bill With {.No = NextNo()}).Scripts)
        Dim paid = NewBill(500, advance:=500)
        ' An advance equal to the net leaves 0 payable. The page refuses the bill and, as the next
        ' check shows, takes no lock.
        Assert.Contains("Bill already paid", Fetch(b, paid).Scripts)
        Assert.Equal(0L, Locks(paid))
        Dim owing = NewBill(800)
        ' A due of 250 for this patient at this place raises a warning, yet the bill still loads.
        Scalar("INSERT INTO patientdue (pt_no, ip_no, mh_code, pdc_type, pdn_amount) VALUES (@p0,@p1,@p2,'G',250)", owing.PtNo, owing.IpNo, place)
        Fetch(b, owing)
        Assert.Matches("due amount of .*250", b.Scripts)
        Assert.Equal(owing.PtNo, b("PatientTxt"))
    End Sub

    <Fact>
    Sub SaveStoresEachModeAndLowersBalance()
        ' The counter's last number is 7, so the first receipt is 000008.
        Dim bill = NewBill(1000), b = Fetch(Browser.SignIn(NewPlace(lastReceipt:=7)), bill)
        Assert.Equal("000008", b("RcptTxt"))
        ' Each non-cash mode needs its own details: the cheque number, date and bank; the card's
        ' machine, number and holder; the transfer's bank and reference.
        b("Chk1Txt") = "445566" : b("Chkdate1Txt") = Today : b("BankSelect") = "BK2"
        b("SelectSwipMachine") = "BK1,SW1" : b("Card1Txt") = "4242" : b("CN1Txt") = "Card Holder"
        b("SelectBankPayment") = "BP1" : b("Ref1Txt") = "UTR123" : b("TransDateTxt1") = Today
        Assert.Contains("ShowPrintDialog", Pay(b, cash:=100, cheque:=200, card:=150, transfer:=50).Scripts)
        ' The four modes are saved as one receipt row, each amount in its own column.
        Assert.Equal("000008 100.00 200.00 150.00 50.00 445566 SW1 BP1 U001 N", Receipts(bill, "concat_ws(' ',ir_no,irn_amount,irn_cheque,irn_card,irn_neft,irc_chqno,sw_code,bp_code,us_code,irc_close)"))
        ' After saving, the page proposes the next number, 000009.
        Assert.Equal("000009", b("RcptTxt"))
        Fetch(b, bill)
        ' 1000 less the 500 just paid gives 500 received and 500 still due.
        Assert.Equal({500D, 500D}, {b.Amount("RcvdAmntTxt"), b.Amount("BlncTxt")})
        b("SelectSwipMachine") = "" : b("BankSelect") = "BK2"
        Pay(b, card:=100)
        ' concat_ws skips NULL in PostgreSQL. The value ends without a trailing space, so a card
        ' with no machine keeps sw_code NULL and stores the selected bank in irc_hosbkccode.
        Assert.EndsWith("|100.00 BK2", Receipts(bill, "concat_ws(' ',irn_card,irc_hosbkccode,sw_code)"))
    End Sub

    <Fact>
    Sub RefundAdvance()
        ' Type A makes the lookup find the advance rather than a discharge bill.
        Dim advance = NewBill(700, isAdvance:=True), b = Fetch(Browser.SignIn(NewPlace()), advance, "A")
        Assert.Equal({advance.PtNo, advance.Name}, {b("PatientTxt"), b("PTNameTxt")})
        Assert.Equal({700D, 700D, 700D}, {"BillamntTxt", "BlncTxt", "CashRcptTxt2"}.Select(AddressOf b.Amount))
        ' The 700 refund is split into 400 cash and a 300 cheque.
        b("CashRcptTxt2") = "400.00" : b("ChkAmnt2Txt") = "300.00" : b("Chk2Txt") = "778899" : b("BankSelect") = "BK1"
        Assert.Contains("ShowPrintDialog", Pay(b).Scripts)
        ' The cash refund lands in irn_balance and the cheque refund in irn_refcheq, while
        ' irn_amount stays 0.00.
        Assert.Equal("A 0.00 400.00 300.00 778899", Receipts(advance, "concat_ws(' ',dmc_type,irn_amount,irn_balance,irn_refcheq,irc_refchqno)"))
        ' Once all 700 has been refunded, nothing remains to refund.
        Assert.Equal(0D, Fetch(b, advance, "A").Amount("BlncTxt"))
    End Sub

    <Fact>
    Sub SaveRefusedPastPanOrCashLimit()
        Dim place = NewPlace("mhn_panlimit=900, mhn_cashlimit=600"), bill = NewBill(1000), b = Fetch(Browser.SignIn(place), bill)
        b("BankSelect") = "BK1" : b("SelectBankPayment") = "BP1" : b("Ref1Txt") = "UTR9"
        ' The transfer is refused for want of a PAN, even though 300 is under the 900 PAN limit.
        Assert.Contains("Enter PAN Number", Pay(b, transfer:=300).Scripts)
        Assert.Equal("", Receipts(bill, "ir_no"))
        b("PannmbrTxt") = "ABCDE1234F"
        ' The bill is fetched again before paying. 600 in cash equals the cash limit and is
        ' accepted.
        Pay(Fetch(b, bill), cash:=600)
        Assert.Equal("600.00 ABCDE1234F", Receipts(bill, "concat_ws(' ',irn_amount,irc_pan)"))
        b("PannmbrTxt") = "ABCDE1234F"
        ' Another 100 on top of the stored 600 is refused, so the cash limit also counts earlier
        ' cash.
        Assert.Contains("limit", Pay(Fetch(b, bill), cash:=100).Scripts)
        Assert.Equal("600.00", Receipts(bill, "irn_amount"))
        Scalar("UPDATE mhospital SET mhn_cashlimit=500 WHERE mh_code=@p0", place)
        ' With the limit lowered below the 600 already taken, the warning appears as soon as the
        ' bill is fetched.
        Assert.Contains("limit", Fetch(b, bill).Scripts)
    End Sub

    <Fact>
    Sub SaveNeedsOpenShiftWhenShiftsOn()
        Dim place = NewPlace("mhc_usercashshift='Y'"), bill = NewBill(1000), b = Fetch(Browser.SignIn(place), bill)
        ' With shifts on and no open shift, saving only warns and stores nothing.
        Assert.Contains("ShowError('Warning'", Pay(b, cash:=1000).Scripts)
        Assert.Equal("", Receipts(bill, "ir_no"))
        ' A shift started an hour ago with a NULL end counts as open, so the same save now
        ' succeeds without another fetch.
        Scalar("INSERT INTO usershift VALUES ('U001',@p0,now()-interval '1 hour',NULL)", place)
        Pay(b, cash:=1000)
        Assert.Equal("1000.00", Receipts(bill, "irn_amount"))
    End Sub

    <Fact>
    Sub SearchListsNewReceipt()
        ' Paid hands back through ByRef the bill it created.
        Dim bill As Bill = Nothing, b = Paid(bill)
        b("searchfrom") = Today : b("searchto") = Today
        ' Row looks the receipt up by its serial in the search results.
        Dim row = b.Click("Loadsearch", "UpdatePanel3").Row("RptSearch", "IrcSlnoSearchHidden", Receipts(bill, "irc_slno"))
        Assert.NotNull(row)
        Assert.Contains(Receipts(bill, "ir_no"), b.Html)
    End Sub

    <Fact>
    Sub OpenSavedReceiptFillsFields()
        Dim bill As Bill = Nothing, b = OpenReceipt(Paid(bill), bill)
        Assert.Equal({Receipts(bill, "ir_no"), bill.PtNo, bill.Name, Today}, {b("RcptTxt"), b("PatientTxt"), b("PTNameTxt"), b("DateTxt2")})
        ' 1000 less the 300 paid leaves a balance of 700.
        Assert.Equal({300D, 1000D, 300D, 700D}, {"CashRcptTxt", "BillamntTxt", "RcvdAmntTxt", "BlncTxt"}.Select(AddressOf b.Amount))
        ' No cashclose row exists, so no cash-close warning is expected.
        Assert.DoesNotContain("Cash close done", b.Scripts)
    End Sub

    <Fact>
    Sub CancelMarksCancelledAndBalanceReturns()
        Dim bill As Bill = Nothing, b = OpenReceipt(Paid(bill), bill)
        ' The reason is stored alongside the C mark in irc_cancelreason.
        b("hidReason") = "Patient's bill was wrong"
        Assert.Contains("Deleted Successfully", b.Click("DeleteBtnSvr", "updatepanel5").Scripts)
        Assert.Equal("C Patient's bill was wrong", Receipts(bill, "concat_ws(' ',irc_cancel,irc_cancelreason)"))
        b("searchfrom") = Today : b("searchto") = Today
        ' Search marks the row C in its hidden cancel field.
        Assert.Equal("C", b.Click("Loadsearch", "UpdatePanel3").Row("RptSearch", "IrcSlnoSearchHidden", Receipts(bill, "irc_slno"))("CnclSRCHHidden"))
        Assert.Contains("Cancelled", b.Html)
        ' The cancelled 300 no longer counts, so the balance returns to 1000.
        Assert.Equal(1000D, Fetch(b, bill).Amount("BlncTxt"))
    End Sub

    <Fact>
    Sub CashCloseBlocksEditAndCancel()
        Dim bill As Bill = Nothing, b = Paid(bill)
        ' The close copies the receipt's user, counter and hospital, and is stamped a minute
        ' ahead, so it falls after the receipt.
        Scalar("INSERT INTO cashclose SELECT us_code, cn_code, ipc_mhcode, now()+interval '1 minute' FROM ipreceipt WHERE dmc_slno=@p0", bill.Slno)
        Assert.Contains("Cash close done. Cannot edit", OpenReceipt(b, bill).Scripts)
        b("hidReason") = "Late"
        ' The closed state also blocks the cancel, and the receipt stays unmarked.
        Assert.Contains("Cash close done. Cannot delete", b.Click("DeleteBtnSvr", "updatepanel5").Scripts)
        Assert.Equal("", Receipts(bill, "irc_cancel"))
    End Sub

    <Fact>
    Sub CancelRefusedWithoutDeleteRightOrWithCreditNote()
        Dim bill As Bill = Nothing, b = OpenReceipt(Paid(bill), bill)
        Dim rights = "UPDATE muserrights SET urb_delete=@p1 WHERE mh_code=(SELECT ipc_mhcode FROM ipreceipt WHERE dmc_slno=@p0)"
        ' With the delete right revoked at the receipt's hospital, the test only checks that
        ' nothing is cancelled; it expects no message.
        Scalar(rights, bill.Slno, False)
        b("hidReason") = "Wrong"
        b.Click("DeleteBtnSvr", "updatepanel5")
        Assert.Equal("", Receipts(bill, "irc_cancel"))
        Scalar(rights, bill.Slno, True)
        ' A credit note against the bill blocks cancellation even with the right restored.
        Scalar("INSERT INTO ipcreditnote VALUES (@p0,@p1,100)", "CN" & bill.No, bill.Slno)
        Assert.Contains("Credit Note given", b.Click("DeleteBtnSvr", "updatepanel5").Scripts)
        Assert.Equal("", Receipts(bill, "irc_cancel"))
    End Sub

    <Fact>
    Sub SendPassRequestAfterSave()
        Dim bill As Bill = Nothing, b = Paid(bill, "mhc_dispassissuereq='Y'")
        ' With this hospital setting on, a save brings up the pass dialog.
        Assert.Contains("ShowdispassDialog", b.Scripts)
        b("passremarks") = "Going home"
        b.Click("Sendpassreq", "UpdatePanel3")
        ' Exactly one release request is expected, carrying the patient and the remarks.
        Assert.Equal(bill.PtNo & " Going home", Scalar("SELECT string_agg(concat_ws(' ',pt_no,rrc_remarks),'|') FROM releasereq WHERE ip_no=@p0", bill.IpNo))
    End Sub

    <Fact>
    Sub CloseAndResetReleaseLock()
        Dim place = NewPlace(), bill = NewBill(1000)
        ' The second browser, same user and same place, is refused the lock and gets no patient
        ' loaded.
        Dim first = Fetch(Browser.SignIn(place), bill), second = Fetch(Browser.SignIn(place), bill)
        Assert.Contains("already taken", second.Scripts)
        Assert.NotEqual(bill.PtNo, second("PatientTxt"))
        ' Releasing the first lock lets the second browser fetch the bill and take it.
        first.Click("deltrackloBtn", "UpdatePanel3")
        Assert.Equal(0L, Locks(bill))
        Assert.Equal(bill.PtNo, Fetch(second, bill)("PatientTxt"))
        Assert.Equal(1L, Locks(bill))
        ' A reset both drops the lock and clears the fields.
        second.Click("btnresetcontrols", "UpdatePanelTop")
        Assert.Equal(0L, Locks(bill))
        Assert.Equal("", second("PatientTxt"))
    End Sub

    <Fact>
    Sub PageMethodAnswersMachinesBank()
        ' No sign-in is needed. The page method's answer comes wrapped in "d", as ASP.NET page
        ' methods return JSON.
        Dim body = New Browser().CallMethod("Getswipemachine", "{""paramData"":{""swcode"":""BK2,SW2""}}")
        Assert.Equal("BK2", New JavaScriptSerializer().DeserializeObject(body)("d")("Bkc_Code"))
    End Sub

    <Fact>
    Sub OpenedFromPaymentAllocationFetchesBill()
        ' With from=payalloc in the query, the bill is fetched as the page opens.
        Dim bill = NewBill(1000), b = Browser.SignIn(NewPlace(), query:=$"?from=payalloc&dmno={bill.No}&type=C&dmddate={Today}")
        Assert.Equal(bill.PtNo, b("PatientTxt"))
        Assert.Equal(1000D, b.Amount("BlncTxt"))
    End Sub

    <Fact>
    Sub OpenedFromCollectionSetsCounterAndHospital()
        Dim other = NewPlace(lastReceipt:=20), bill = NewBill(1000)
        Dim b = Browser.SignIn(NewPlace(), query:=$"?callingfrom=PBCollection&cncode={other}&mhcode={other}&dmno={bill.No}&type=C&dmddate={Today}")
        ' The query's counter and hospital are used: the other counter's last number is 20, so the
        ' receipt is 000021, and the bill field is disabled.
        Assert.Equal({"000021", bill.PtNo}, {b("RcptTxt"), b("PatientTxt")})
        Assert.Contains("disabled", b.Tag("BillTxt"))
        Pay(b, cash:=1000)
        Assert.Equal($"000021 {other} {other}", Receipts(bill, "concat_ws(' ',ir_no,cn_code,ipc_mhcode)"))
        Dim mine = NewPlace(), barred = NewPlace(), owed = NewBill(1000)
        Scalar("DELETE FROM muserrights WHERE mh_code=@p0", barred)
        ' There is no rights row at barred, and the page is then reopened without the query, so
        ' the receipt lands on the place signed in.
        Dim c = Browser.SignIn(mine, query:=$"?callingfrom=PBCollection&cncode={barred}&mhcode={barred}&dmno={owed.No}&type=C&dmddate={Today}")
        Pay(Fetch(c.Open(Browser.Page), owed), cash:=1000)
        Assert.Equal($"{mine} {mine}", Receipts(owed, "concat_ws(' ',cn_code,ipc_mhcode)"))
        Dim marker = NextNo()
        ' A query missing cncode and mhcode still renders the page. The unique marker lets the
        ' test pick out this request's log entry.
        Assert.True(Browser.SignIn(NewPlace(), query:="?callingfrom=PBCollection&dmno=" & marker).Fields.ContainsKey("__VIEWSTATE"))
        Assert.Contains(Directory.GetFiles("/tmp/receipts-run/log"), Function(f) File.ReadAllText(f).Contains("Calling Argument is missing") AndAlso File.ReadAllText(f).Contains(marker))
    End Sub
End Class
