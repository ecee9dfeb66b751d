Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports System.Text
Imports System.Web.UI.HtmlControls
Imports System.Globalization
Imports System.IO
Imports System.Web.Services
Imports System.Web.Script.Serialization

Partial Class IP_ReceiptEntry
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Page-level helper for session checks, date formatting and parsing, client script injection
    ''' and error logging; the shared Getswipemachine cannot reach it and creates its own.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Used for the PAN limit on first load and for the patient due-amount lookups in detailsfetch.
    ''' </summary>
    Dim _ipadmdll As New IPAdmissionBLL
    ''' <summary>
    ''' Only DeleteBtnSvr_Click uses this instance; the other handlers create their own
    ''' ReceiptEntryBLL locally.
    ''' </summary>
    Dim Obj_RcptNtry As New ReceiptEntryBLL

    ''' <summary>
    ''' On the first request, prepares the form: dates, hospital flags, optional prefill from the
    ''' query string, a fresh receipt number, lookup lists, search ranges and rights flags. On every
    ''' request, postbacks included, it then refreshes the Save/Delete button state through
    ''' EditDelRights. Any exception in this sequence is logged and shown to the user only as a
    ''' generic retry warning.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Runs before anything else so that the later reads of Session("HoCode") and
        ' Session("UserCode") have a session behind them.
        _genFun.CheckSession()

        Dim swcode As String = ""
        swcode = hfswcode.Value

        Try
            If Not IsPostBack Then

                Dim obj As New ReceiptEntryBLL()
                ' Both date boxes start at today in dd/MM/yyyy, the same pattern detailsfetch and
                ' the save handler use when they parse dates back with ConvertToDate.
                Dim todat As String = _genFun.GetDateString(Date.Now, "dd/MM/yyyy")
                DateTxt.Value = todat
                DateTxt2.Value = todat

                Dim dtSHIFT As New DataTable
                Dim shiftobj As New BillingBLL

                ' Hospital-level settings come from the first row only; with no rows the two
                ' hidden flags keep their markup values. hdnUserShift gates the shift check in
                ' SaveBtnsvr_Click, and hdnDigitalPrint picks the print dialog after a save and in
                ' Sendpassreq_Click.
                dtSHIFT = shiftobj.GetAssameBillType(Session("HoCode").ToString)

                If dtSHIFT.Rows.Count > 0 Then
                    ' Concatenating with an empty string turns a DBNull column into empty text, so
                    ' the hidden flags never receive a null.
                    hdnUserShift.Value = dtSHIFT.Rows(0)("MHC_USERCASHSHIFT") & ""
                    hdnDigitalPrint.Value = dtSHIFT.Rows(0)("MHC_DIGITALBILL") & ""
                End If

                ' Opened from the payment-allocation screens: bill number, bill type and bill date
                ' arrive in the query string and the bill is loaded at once. The date is used as
                ' given, so the caller must send dd/MM/yyyy because detailsfetch parses DateTxt
                ' with that pattern.
                If Not IsNothing(Request("from")) AndAlso (Request("from").ToString = "payalloc" Or Request("from").ToString = "payallocpending") Then
                    BillTxt.Text = Request("dmno").ToString
                    TypeSelect.Value = Request("type").ToString
                    DateTxt.Value = Request("dmddate").ToString

                    detailsfetch()
                End If

                'For PB Collection NoteOnDpt
                If Not IsNothing(Request("callingfrom")) AndAlso Request("callingfrom") = "PBCollection" Then
                    ' All four arguments must be present; a missing one throws, and the outer
                    ' Catch turns that into the generic warning. The non-short-circuit And
                    ' evaluates every IsNothing test, which is harmless because none of them can
                    ' fail.
                    If Not IsNothing(Request("cncode")) And Not IsNothing(Request("mhcode")) And Not IsNothing(Request("dmno")) And Not IsNothing(Request("type")) Then
                        ' Two gates: the user needs the Add right for this screen at the hospital
                        ' named in mhcode, and the counter in cncode must yield a receipt number.
                        ' Either failure throws and nothing below runs for this request.
                        If Not New UserProfileDAL().GetUserRightsByUniqueid(Session("UserCode"), "IP", "RECEIPTENTRY", Request("mhcode").ToString).Add OrElse obj.GEN_RECEIPT_NO(Request("cncode").ToString) Is Nothing Then
                            Throw New Exception("PBCollection no receipt rights at hospital mhcode or no counter cncode")
                        End If

                        BillTxt.Text = Request("dmno").ToString
                        TypeSelect.Value = Request("type").ToString
                        ' dmddate is parsed with the server culture and then reformatted to
                        ' dd/MM/yyyy so that detailsfetch can parse it with its fixed pattern.
                        DateTxt.Value = Convert.ToDateTime(Request("dmddate").ToString).ToString("dd/MM/yyyy")

                        ' Overwrites the counter and hospital in session for this and later
                        ' requests; the receipt number, PAN limit, saves and every later handler
                        ' use these values. The shift and digital-print flags above were read
                        ' before this overwrite.
                        Session("IpCounter") = Request("cncode").ToString
                        Session("HoCode") = Request("mhcode").ToString

                        ' The bill number and type are locked so the user can only settle the bill
                        ' the caller passed in.
                        BillTxt.Enabled = False
                        TypeSelect.Disabled = True
                        detailsfetch()

                    Else
                        Throw New Exception("PBCollection One of the Calling Argument is missing cncode,mhcode,dmno,type ")
                    End If
                End If

                ' A receipt number is shown only when a non-blank counter is in session; without
                ' one RcptTxt keeps its markup value. Session keys are case-insensitive by
                ' default, so "Ipcounter" and "IpCounter" name the same entry.
                If Not IsNothing(Session("Ipcounter")) AndAlso Session("ipcounter").ToString.Trim.Length > 0 Then

                    Dim genereceiptno As String = obj.GEN_RECEIPT_NO(Session("IpCounter").ToString)

                    RcptTxt.Value = genereceiptno
                End If

                ' Each list is bound from its lookup table, then an empty item is appended and
                ' selected so that nothing is preselected. A DataColumn's ToString yields its
                ' column name, which is what the text and value field properties need.
                AuthoritySelect.DataSource = obj.GetAuthority()
                AuthoritySelect.DataTextField = obj.GetAuthority().Columns("DAC_DESC").ToString
                AuthoritySelect.DataValueField = obj.GetAuthority().Columns("DA_CODE").ToString
                AuthoritySelect.DataBind()
                AuthoritySelect.Items.Add("")
                AuthoritySelect.Value = ""

                CategorySelect.DataSource = obj.GetCategory()
                CategorySelect.DataTextField = obj.GetCategory().Columns("DCC_DESC").ToString
                CategorySelect.DataValueField = obj.GetCategory().Columns("DC_CODE").ToString
                CategorySelect.DataBind()
                CategorySelect.Items.Add("")
                CategorySelect.Value = ""

                BankSelect.DataSource = obj.GetBankDetails()
                BankSelect.DataTextField = obj.GetBankDetails().Columns("BKC_DESC").ToString
                BankSelect.DataValueField = obj.GetBankDetails().Columns("BKC_CODE").ToString
                BankSelect.DataBind()
                BankSelect.Items.Add("")
                BankSelect.Value = ""

                SelectBankPayment.DataSource = obj.GetBankPaymenttype()
                SelectBankPayment.DataTextField = obj.GetBankPaymenttype().Columns("bpc_paytypes").ToString
                SelectBankPayment.DataValueField = obj.GetBankPaymenttype().Columns("bp_code").ToString
                SelectBankPayment.DataBind()
                SelectBankPayment.Items.Add("")
                SelectBankPayment.Value = ""

                ' This list comes from the advance module's payment types. The save handler splits
                ' its value on a comma, reading a type letter ("B" or another) before the comma
                ' and the payment code after it.
                Dim dt As New DataTable
                Dim opadv As New OPAdvanceBLL
                dt.Clear()
                dt = opadv.GetBankPaymentDetails()
                Select2BankPayment.DataSource = dt

                Select2BankPayment.DataTextField = dt.Columns("bpc_paytypes").ToString
                Select2BankPayment.DataValueField = dt.Columns("bp_code").ToString
                Select2BankPayment.DataBind()
                Select2BankPayment.Items.Add("")
                Select2BankPayment.Value = ""

                ' Swipe machine values are also split on a comma at save time: the part before it
                ' is used as the hospital bank code and the part after it as the machine code.
                SelectSwipMachine.DataSource = obj.GetSwipMachine()
                SelectSwipMachine.DataTextField = obj.GetSwipMachine().Columns("SWC_DESC").ToString
                SelectSwipMachine.DataValueField = obj.GetSwipMachine().Columns("SW_CODE").ToString
                SelectSwipMachine.DataBind()
                SelectSwipMachine.Items.Add("")
                SelectSwipMachine.Value = ""
                ' The three search windows default to the last five days through today, e.g.
                ' opened on 10/03 they show 05/03 to 10/03. The invariant culture keeps the slash
                ' separator regardless of the server culture.
                admfrom.Value = DateTime.Now.Date.AddDays(-5).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                admto.Value = todat
                advfrom.Value = DateTime.Now.Date.AddDays(-5).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                advto.Value = todat

                searchfrom.Value = DateTime.Now.Date.AddDays(-5).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                searchto.Value = todat

                ' Sets hidpastryallow and hidrecpdelallow from the menu rights; detailsfetch reads
                ' hidpastryallow on every bill load.
                PastrybillRights()
                ' The limit at or above which a PAN is required; SaveBtnsvr_Click compares the
                ' patient payable against it, and a limit of 0 turns that check off.
                hidpannmbrlimit.Value = _ipadmdll.GetPanLimit(Session("HoCode").ToString())

                ' When the flag is "Y", both card expiry boxes get the Mandatory class, which
                ' replaces any class attribute already on them.
                hdnExpdtflag.Value = obj.CheckCreditcardExpdt().ToString()

                If hdnExpdtflag.Value = "Y" Then
                    ExpDate1Txt.Attributes.Add("class", "Mandatory")
                    ExpDate2Txt.Attributes.Add("class", "Mandatory")
                Else
                    ExpDate1Txt.Attributes.Remove("Mandatory")
                    ExpDate2Txt.Attributes.Remove("Mandatory")
                End If


                ' Only the first hospital returned for an empty Criteria is used. Its decimal
                ' count goes to hidDecimalCount, which the save handler passes to FormatNumber to
                ' build the zero text it compares amounts against, e.g. a count of 2 gives "0.00".
                Dim logicdecml As HospitalDto = New HospitalDto()
                Dim hodecml As New HospitalDto
                Dim httnblldecm As New HospitalBLL
                Dim crhodecml As New Criteria
                hodecml = httnblldecm.Retrieve(crhodecml)(0)
                Dim logicdecmlvar As String = Convert.ToDecimal(hodecml.HospitalDecimal)
                hidDecimalCount.Value = logicdecmlvar

            End If

            ' Outside the first-load block, so the Save and Delete buttons are re-evaluated on
            ' every request from the ircslno value posted back by the form.
            EditDelRights()
        Catch ex As Exception
            ' The user sees only a generic warning; the real cause goes to the log together with
            ' the method name and the request URL.
            _genFun.RunScript(Me, "ShowError1('Warning','Please Try Again');", False)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Loads the bill typed into BillTxt; all validation, locking and field filling happen in
    ''' detailsfetch.
    ''' </summary>
    Protected Sub BillDetailsBtn_Click(sender As Object, e As EventArgs) Handles BillDetailsBtn.Click

        detailsfetch()

    End Sub

    ''' <summary>
    ''' Fills the admission search grid for the chosen date range, then asks the client to re-apply
    ''' paging, hide the loading indicator and reformat decimals.
    ''' </summary>
    Protected Sub LoadIPAdmiss_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoadIPAdmiss.Click
        Dim obj As New ReceiptEntryBLL()

        Dim fromdate As Date

        _genFun.ConvertToDate(admfrom.Value, fromdate, "dd/MM/yyyy")

        Dim todate As Date

        _genFun.ConvertToDate(admto.Value, todate, "dd/MM/yyyy")

        Dim dt As DataTable = obj.GetIpAdmiss(fromdate, todate)

        rptsearchbill.DataSource = dt
        rptsearchbill.DataBind()

        ' Scripts registered with the same type and key are emitted only once per response, so
        ' scripts that must all run need different keys; reusing "getscript" across handlers works
        ' because each handler runs in its own request.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)

        ScriptManager.RegisterClientScriptBlock(Page, Page.GetType(),
                                                 "getscript2",
                                                 "LoaderAdmisshide();", True)
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript12", "todecml();", True)

    End Sub


    ''' <summary>
    ''' Same flow as LoadIPAdmiss_Click, for the advance grid and without the decimal formatting
    ''' script.
    ''' </summary>
    Protected Sub LoadIPAdvance_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoadIPAdvance.Click
        Dim obj As New ReceiptEntryBLL()

        Dim fromdate As Date

        _genFun.ConvertToDate(advfrom.Value, fromdate, "dd/MM/yyyy")

        Dim todate As Date

        _genFun.ConvertToDate(advto.Value, todate, "dd/MM/yyyy")

        Dim dt As DataTable = obj.GetIpAdvance(fromdate, todate)

        rptsearchbill2.DataSource = dt
        rptsearchbill2.DataBind()

        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)

        ScriptManager.RegisterClientScriptBlock(Page, Page.GetType(),
                                                 "getscript2",
                                                 "LoaderAdvancehide();", True)
    End Sub

    ''' <summary>
    ''' Lists saved receipts of the session hospital in the date range; SearchLoad_Click later
    ''' reloads a single receipt from the ircslno hidden field.
    ''' </summary>
    Protected Sub Loadsearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Loadsearch.Click
        Dim obj As New ReceiptEntryBLL()

        Dim fromdate As Date

        _genFun.ConvertToDate(searchfrom.Value, fromdate, "dd/MM/yyyy")

        Dim todate As Date

        _genFun.ConvertToDate(searchto.Value, todate, "dd/MM/yyyy")

        Dim dt As DataTable = obj.GetIpReceipt(Session("HoCode").ToString, fromdate, todate)

        RptSearch.DataSource = dt
        RptSearch.DataBind()

        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)

        ScriptManager.RegisterClientScriptBlock(Page, Page.GetType(),
                                                 "getscript2",
                                                 "LoaderSearchhide();", True)
    End Sub

    ''' <summary>
    ''' Validates and stores one receipt for the loaded bill, then offers printing or a release
    ''' request and clears the form. Checks run in order: session, user shift, cash limit, PAN; each
    ''' failure shows a message and returns before anything is written. The bill lock taken by
    ''' detailsfetch is released once a save has been attempted.
    ''' </summary>
    Protected Sub SaveBtnsvr_Click(sender As Object, e As EventArgs) Handles SaveBtnsvr.Click

        Dim obj As New ReceiptEntryBLL()
        Dim dto As New ReceiptEntryDto()
        Try
            Dim CashRcptCount As String = FormatNumber(0, hidDecimalCount.Value)

            Dim res As Boolean

            Dim datestr As Date
            Dim chkdatestr As Date
            Dim ref_datestr As Date
            Dim expdatestr As Date
            Dim neftdatestr As Date

            ' Len of a missing session value is 0, so a request without a user code is sent to the
            ' error page.
            If Len(Session("UserCode")) <= 0 Then
                Response.Redirect("ErrorForm.aspx?Message=Session Expired.")
            End If

            ' When shift checking is on, CheckUserShift must return "0"; any other text is shown
            ' as the warning, with apostrophes removed so it fits inside the quoted script
            ' argument, and the save stops.
            If hdnUserShift.Value = "Y" Then
                Dim usershiftmsg As String = ""
                Dim usershiftobj As New BillingBLL
                usershiftmsg = usershiftobj.CheckUserShift(Date.Now, Session("UserCode"), Session("HoCode"))
                If usershiftmsg <> "0" Then
                    _genFun.RunScript(Me, "ShowError('Warning','" + usershiftmsg.Replace("'", "") + "');", False)
                    Return
                End If
            End If


            ' An empty bill number makes the whole save do nothing, with no message.
            If BillTxt.Text <> "" Then

                Dim cashlimitchck As String = "0"
                ' The cash limit is checked only when cash is collected, with mode "B"; any result
                ' other than "0" is the message to show. Val reads non-numeric text as 0, so such
                ' input skips the check.
                If Val(CashRcptTxt.Value) > 0 Then
                    cashlimitchck = New IPAdmissionBLL().CheckCashLimit(CashRcptTxt.Value, "B", hidipno.Value, Session("HoCode"), 0)
                End If
                ' Returning here, and at the PAN check, leaves the bill lock in place so the user
                ' can correct the entry and save again.
                If cashlimitchck <> "0" Then
                    _genFun.RunScript(Me, "ShowError1('Warning','" + cashlimitchck + "');", False)
                    Return
                End If

                ' Example: a limit of 200000 and a patient payable of 250000 with no PAN stops the
                ' save and focuses the PAN box; a payable of 150000 passes without a PAN.
                If Convert.ToDouble(hidpannmbrlimit.Value) > 0 Then
                    If Convert.ToDouble(PtntTxt.Value) >= Convert.ToDouble(hidpannmbrlimit.Value) Then
                        If PannmbrTxt.Value = "" Then
                            _genFun.RunScript(Me, "ShowError1('Warning','Payable limit exceeded. Enter PAN Number');", False)
                            PannmbrTxt.Focus()
                            Return
                        End If
                    End If
                End If

                ' The receipt is marked closed when the amount due after concession is settled
                ' exactly, either by the collection modes (cash + cheque + card + transfer) or by
                ' the refund modes (cash + cheque + card). Example: balance 1000, concession 100,
                ' cash 500 and card 400 sum to 900, so IRC_CLOSE is "Y"; cash 500 alone gives "N".
                ' The comparison is exact on Double values.
                If Convert.ToDouble(BlncTxt.Value) - Convert.ToDouble(CncsnTxt.Value) = Convert.ToDouble(CashRcptTxt.Value) + Convert.ToDouble(Chkamnt1Txt.Value) + Convert.ToDouble(cardAmnt1Txt.Value) + Convert.ToDouble(TrnsAmnt1Txt.Value) _
                                               Or Convert.ToDouble(BlncTxt.Value) - Convert.ToDouble(CncsnTxt.Value) = Convert.ToDouble(CashRcptTxt2.Value) + Convert.ToDouble(ChkAmnt2Txt.Value) + Convert.ToDouble(cardAmnt2Txt.Value) Then
                    dto.IRC_CLOSE = "Y"
                Else
                    dto.IRC_CLOSE = "N"

                End If

                ' From here the DTO takes its values from the form fields; optional dates are left
                ' unset when their box is empty.
                dto.IRC_FINYEAR = obj.GEN_FINYEAR()
                dto.DMC_TYPE = TypeSelect.Value
                dto.IRN_DISCOUNT = CncsnTxt.Value
                dto.DA_CODE = AuthoritySelect.Value
                dto.IRC_DESC = RmrksTxt.Value
                dto.IRN_AMOUNT = CashRcptTxt.Value
                dto.IRN_CHEQUE = Chkamnt1Txt.Value
                dto.IRC_CHQNO = Chk1Txt.Value
                ' An empty cheque date leaves IRD_CHQDATE at its default instead of parsing empty
                ' text.
                If Chkdate1Txt.Value = "" Then

                Else
                    _genFun.ConvertToDate(Chkdate1Txt.Value, chkdatestr, "dd/MM/yyyy")
                    dto.IRD_CHQDATE = chkdatestr
                End If
                dto.IRC_ACCNO = Acno1Txt.Value
                dto.IRC_BANK = BN1Txt.Value
                dto.IRN_CARD = cardAmnt1Txt.Value
                dto.IRC_CARDNO = Card1Txt.Value
                dto.IRC_CARDNAME = CN1Txt.Value
                dto.IRN_BALANCE = CashRcptTxt2.Value
                dto.IRN_REFCHEQ = ChkAmnt2Txt.Value

                dto.IRC_REFCHQNO = Chk2Txt.Value
                ' Bank transaction type for the collection side: a cheque gives "D" and a transfer
                ' "B"; with both, the cheque wins because of the ElseIf. The hospital bank comes
                ' from BankSelect in either case.
                If Val(Chkamnt1Txt.Value) > 0 Then
                    dto.IRC_BANKTRANSTYPE = "D"
                    dto.IRC_HOSBKCCODE = BankSelect.Value
                ElseIf Val(TrnsAmnt1Txt.Value) > 0 Then
                    dto.IRC_HOSBKCCODE = BankSelect.Value
                    dto.IRC_BANKTRANSTYPE = "B"
                End If

                ' For a refund cheque the type and payment code come from Select2BankPayment and
                ' override the collection-side type set above. Example: "B,12" gives type "B" and
                ' code "12", "X,7" gives type "D" and code "7", and a value without a comma clears
                ' both.
                If Val(ChkAmnt2Txt.Value) > 0 Then

                    Dim sarr As String = Select2BankPayment.Value.ToString
                    Dim cArr() As Char = {","}
                    Dim spdata() As String = sarr.Split(cArr)
                    If spdata.Length > 1 Then
                        If spdata(0) = "B" Then
                            dto.IRC_BANKTRANSTYPE = "B"
                            dto.BP_CODE = spdata(1)
                        Else
                            dto.IRC_BANKTRANSTYPE = "D"
                            dto.BP_CODE = spdata(1)
                        End If
                    Else
                        dto.IRC_BANKTRANSTYPE = ""
                        dto.BP_CODE = ""
                    End If
                    dto.IRC_HOSBKCCODE = BankSelect.Value
                End If

                If Chkdate2Txt.Value = "" Then

                Else
                    _genFun.ConvertToDate(Chkdate2Txt.Value, ref_datestr, "dd/MM/yyyy")
                    dto.IRD_REFCHQDT = ref_datestr
                End If

                dto.IRC_REFACCNO = Acno2Txt.Value
                dto.IRC_REFBANK = BN2Txt.Value
                ' The receipt number is generated again at save time from the session counter
                ' rather than read from RcptTxt.
                dto.IR_NO = obj.GEN_RECEIPT_NO(Session("IpCounter").ToString)
                dto.PT_NO = PatientTxt.Value
                ' Kept in hidden fields because reset below clears PatientTxt and PTNameTxt, while
                ' Sendpassreq_Click still needs them after the dialog.
                hidptno.Value = PatientTxt.Value
                hidptname.Value = PTNameTxt.Value
                ' Formatting the current time to whole seconds and parsing it back drops
                ' fractional seconds, e.g. 14:05:09.734 becomes 02:05:09 PM. The same value goes
                ' to hidIRDDATE for Sendpassreq_Click.
                _genFun.ConvertToDate(DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt"), datestr, "dd/MM/yyyy hh:mm:ss tt")
                dto.IRD_DATE = datestr
                hidIRDDATE.Value = datestr
                dto.US_CODE = Session("UserCode").ToString
                dto.IRN_TOTAL = BillamntTxt.Value
                ' The receipt is booked to the counter and hospital in session, which the
                ' PBCollection entry in Page_Load may have replaced.
                dto.CN_CODE = Session("IpCounter").ToString
                dto.IRN_REFCARD = cardAmnt2Txt.Value
                dto.IRC_REFCARDNO = Card2Txt.Value
                dto.IRC_REFCARDNAME = CN2Txt.Value
                If ExpDate2Txt.Value = "" Then

                Else
                    dto.IRD_REFCARDEXPDT = ExpDate2Txt.Value
                End If

                dto.IRC_CCAUTHCODE = Auc1Txt.Value
                If ExpDate1Txt.Value = "" Then

                Else
                    _genFun.ConvertToDate(ExpDate1Txt.Value, expdatestr, "dd/MM/yyyy")
                    dto.IRD_CARDEXPDT = expdatestr
                End If
                dto.IRC_REFCCAUTHCODE = Auc2Txt.Value
                dto.IRN_SALETAX = VatTxt.Value
                dto.IRN_CESS = CesTxt.Value
                dto.IRN_SALETAXCOLL = VatClctdTxt.Value
                dto.IRN_CESSCOLL = CesscltdTxt.Value
                dto.IPC_MHCODE = Session("HoCode").ToString
                dto.DC_CODE = CategorySelect.Value
                dto.IRN_NEFT = TrnsAmnt1Txt.Value
                dto.IRC_NEFTREFNO = Ref1Txt.Value
                If TransDateTxt1.Value = "" Then

                Else
                    _genFun.ConvertToDate(TransDateTxt1.Value, neftdatestr, "dd/MM/yyyy")
                    dto.IRD_NEFTDATE = neftdatestr
                End If

                ' The card, transfer and refund-cheque tests compare text with the formatted zero,
                ' so a box counts as empty only when it holds exactly that text, e.g. "0.00" when
                ' hidDecimalCount is 2. In the card case the swipe machine value is split into
                ' bank and machine codes; a value without a comma clears both, and BankSelect then
                ' overrides the bank unless it is "0".
                If cardAmnt1Txt.Value <> FormatNumber(0, hidDecimalCount.Value) Then

                    dto.SW_CODE = SelectSwipMachine.Value

                    Dim sarr As String = SelectSwipMachine.Value.ToString
                    Dim cArr() As Char = {","}
                    Dim spdata() As String = sarr.Split(cArr)
                    Dim bankcode As String = spdata(0)
                    Dim machcode As String = If(spdata.Length > 1, spdata(1), Nothing)
                    If spdata.Length > 1 Then
                        dto.IRC_HOSBKCCODE = spdata(0)
                        dto.SW_CODE = spdata(1)

                    Else
                        dto.IRC_HOSBKCCODE = Nothing
                        dto.SW_CODE = Nothing

                    End If

                    If BankSelect.Value <> "0" Then
                        dto.IRC_HOSBKCCODE = BankSelect.Value
                    End If

                ElseIf TrnsAmnt1Txt.Value <> FormatNumber(0, hidDecimalCount.Value) Then
                    dto.IRC_HOSBKCCODE = BankSelect.Value
                ElseIf ChkAmnt2Txt.Value <> FormatNumber(0, hidDecimalCount.Value) Then
                    dto.IRC_HOSBKCCODE = BankSelect.Value
                End If

                ' A transfer takes its payment code from SelectBankPayment, overriding any code
                ' set by the refund-cheque branch above.
                If TrnsAmnt1Txt.Value <> FormatNumber(0, hidDecimalCount.Value) Then
                    dto.BP_CODE = SelectBankPayment.Value
                End If

                dto.IRC_CARDAPPCODE = Rcpt1Txt.Value
                ' Collected, outstanding and adjustment amounts start at the formatted zero for
                ' every new receipt.
                dto.IRN_COLLECTED = FormatNumber(0, hidDecimalCount.Value)
                dto.IRN_OUTSTAND = FormatNumber(0, hidDecimalCount.Value)
                dto.IRN_ADJPAID = FormatNumber(0, hidDecimalCount.Value)
                dto.IRN_ADJRECV = FormatNumber(0, hidDecimalCount.Value)

                dto.IPC_ENT = "I"
                dto.IRC_CANCEL = ""

                dto.DMC_SLNO = dmcslno.Value
                dto.IRC_PATIENT = "N"
                dto.IRC_PAN = PannmbrTxt.Value
                ' A fresh serial is generated and copied to ircslno so the print and release
                ' dialogs below, and a later delete, can refer to this receipt.
                dto.IRC_SLNO = obj.GEN_IRCSLNO(Session("HoCode").ToString)
                dto.Ip_No = hidipno.Value
                ircslno.Value = dto.IRC_SLNO

                res = obj.SaveIpReceipt(dto)

                If res = "True" Then
                    'click here to show print dialog
                    Dim ptreleasereq As String = obj.GetIPPATIENTRELEASEREQcount(hidipno.Value)
                    Dim Getreleasesettings As String = obj.Getipc_dispassissuereq(Session("HoCode").ToString())
                    ' The release-request dialog is chosen when the admission has no pending
                    ' release request (empty count counts as 0), the hospital setting is "Y", the
                    ' bill is not an advance ("A") and the bill amount is not zero. Otherwise the
                    ' digital print dialog is used if enabled, else the plain print dialog.
                    ' Apostrophes are removed from the patient name so the script string stays
                    ' valid.
                    If (Convert.ToDouble(IIf(ptreleasereq = "", "0", ptreleasereq)) = 0) And (Getreleasesettings = "Y") And (Not TypeSelect.Value = "A") And (Not Convert.ToDouble(BillamntTxt.Value) = 0) Then

                        passptname.Value = hidptname.Value
                        passptno.Value = hidptno.Value

                        _genFun.RunScript(Me, " ShowdispassDialog('" & BillTxt.Text.Trim & "','" & ircslno.Value.Trim & "','" & PatientTxt.Value & "','" & PTNameTxt.Value.Trim.Replace("'", "") & "','" & hdnMobileNo.Value & "','" & hdnEmail.Value & "');$('#SaveBtn').removeAttr('disabled');", False)

                    ElseIf (hdnDigitalPrint.Value = "Y") Then

                        _genFun.RunScript(Me, "ShowPrintDialogwithDigital('" & BillTxt.Text.Trim & "','" & ircslno.Value.Trim & "','" & PatientTxt.Value & "','" & PTNameTxt.Value.Trim.Replace("'", "") & "','" & hdnMobileNo.Value & "','" & hdnEmail.Value & "');", False)

                    Else
                        _genFun.RunScript(Me, " ShowPrintDialog();$('#SaveBtn').removeAttr('disabled');", False)
                    End If

                    ' reset clears the visible fields and shows the next receipt number; the
                    ' hidden values stored above survive for the dialogs.
                    reset()

                ElseIf res = "False" Then
                    _genFun.RunScript(Me, "ShowError1('Warning','Please Try Again');$('#SaveBtn').removeAttr('disabled');", False)
                Else

                    _genFun.RunScript(Me, "ShowError1('Warning','" & res & "');$('#SaveBtn').removeAttr('disabled');", False)


                End If


                ' Releases the bill lock taken in detailsfetch after every save attempt that got
                ' as far as the DTO, whatever its result.
                deltrack()

            End If

        Catch ex As Exception
            ' Exceptions are only logged here; unlike Page_Load, no warning script is sent to the
            ' user.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Reloads a saved receipt identified by ircslno into the form for viewing or deletion, then
    ''' refreshes the bill figures from current bill data so the balance reflects all receipts.
    ''' Rows(0) is read without a count check, so a serial with no receipt ends in the Catch with a
    ''' retry warning.
    ''' </summary>
    Protected Sub SearchLoad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchLoad.Click
        Try
            ' A receipt whose cancel status is "C" shows the cancelled label; any other value
            ' hides it.
            If canclstatHidden.Value = "C" Then
                cancelLBL.Style.Add("display", "block")
            Else
                cancelLBL.Style.Add("display", "none")
            End If


            Dim obj As New ReceiptEntryBLL()




            Dim alltxtdtl As DataTable = obj.SearchResult(ircslno.Value)
            Dim recptirdate, dmddate As Date

            ' Stored dates are parsed with a 12-hour pattern, and both the raw and parsed values
            ' are written to a text log through SaveTextToFile.
            _genFun.ConvertToDate(alltxtdtl.Rows(0)("IRD_DATE"), recptirdate, "dd/MM/yyyy hh:mm:ss tt")
            _genFun.ConvertToDate(alltxtdtl.Rows(0)("DMD_DATE"), dmddate, "dd/MM/yyyy hh:mm:ss tt")

            Dim ar As New AppSettings
            ar.SaveTextToFile("Ird_Date Before: " & alltxtdtl.Rows(0)("IRD_DATE") & ", After : " & recptirdate & ", After Conversion : " & recptirdate.ToString("dd/MM/yyyy"), Nothing, String.Empty, String.Empty)
            ar.SaveTextToFile("Dmd_Date Before: " & alltxtdtl.Rows(0)("DMD_DATE") & ", After : " & dmddate & ", After Conversion : " & dmddate.ToString("dd/MM/yyyy"), Nothing, String.Empty, String.Empty)

            ' hidIRDDATE keeps the full receipt timestamp; the cash-close checks here and in
            ' DeleteBtnSvr_Click parse it back with the same pattern.
            hidIRDDATE.Value = recptirdate
            RcptTxt.Value = alltxtdtl.Rows(0)("IR_NO").ToString
            hdnIRNO.Value = alltxtdtl.Rows(0)("IR_NO").ToString
            DateTxt2.Value = recptirdate.ToString("dd/MM/yyyy")
            DateTxt.Value = dmddate.ToString("dd/MM/yyyy")

            PatientTxt.Value = alltxtdtl.Rows(0)("PT_NO").ToString
            SltnTxt.Value = alltxtdtl.Rows(0)("SAC_ALIAS").ToString
            PTNameTxt.Value = alltxtdtl.Rows(0)("PTC_PTNAME").ToString
            PannmbrTxt.Value = alltxtdtl.Rows(0)("IRC_PAN").ToString
            ' hidUsCode records who created the receipt; the cash-close check for hospitals with
            ' the per-user setting uses it instead of the current user.
            hidUsCode.Value = alltxtdtl.Rows(0)("US_CODE").ToString
            hdnMobileNo.Value = alltxtdtl.Rows(0)("PTC_MOBILE").ToString
            hdnEmail.Value = alltxtdtl.Rows(0)("PTC_EMAIL").ToString
            CncsnTxt.Value = alltxtdtl.Rows(0)("IRN_DISCOUNT").ToString
            RmrksTxt.Value = alltxtdtl.Rows(0)("IRC_DESC").ToString
            AuthoritySelect.Value = alltxtdtl.Rows(0)("DA_CODE").ToString
            CategorySelect.Value = alltxtdtl.Rows(0)("DC_CODE").ToString
            CashRcptTxt.Value = alltxtdtl.Rows(0)("IRN_AMOUNT").ToString
            Chkamnt1Txt.Value = alltxtdtl.Rows(0)("IRN_CHEQUE").ToString
            Chk1Txt.Value = alltxtdtl.Rows(0)("IRC_CHQNO").ToString
            ' Nullable dates are formatted only when present; otherwise the box is cleared, which
            ' the save handler treats as no date.
            If IsDBNull(alltxtdtl.Rows(0)("IRD_CHQDATE")) = False Then
                Chkdate1Txt.Value = _genFun.GetDateString(alltxtdtl.Rows(0)("IRD_CHQDATE"), "dd/MM/yyyy")
            Else
                Chkdate1Txt.Value = ""
            End If
            Acno1Txt.Value = alltxtdtl.Rows(0)("IRC_ACCNO").ToString
            BN1Txt.Value = alltxtdtl.Rows(0)("IRC_BANK").ToString
            cardAmnt1Txt.Value = alltxtdtl.Rows(0)("IRN_CARD").ToString
            Card1Txt.Value = alltxtdtl.Rows(0)("IRC_CARDNO").ToString

            If IsDBNull(alltxtdtl.Rows(0)("IRD_CARDEXPDT")) = False Then
                ExpDate1Txt.Value = _genFun.GetDateString(alltxtdtl.Rows(0)("IRD_CARDEXPDT"), "dd/MM/yyyy")
            Else
                ExpDate1Txt.Value = ""
            End If

            CN1Txt.Value = alltxtdtl.Rows(0)("IRC_CARDNAME").ToString
            Auc1Txt.Value = alltxtdtl.Rows(0)("IRC_CCAUTHCODE").ToString

            Rcpt1Txt.Value = alltxtdtl.Rows(0)("IRC_CARDAPPCODE").ToString
            BankSelect.Value = alltxtdtl.Rows(0)("IRC_HOSBKCCODE").ToString

            TrnsAmnt1Txt.Value = alltxtdtl.Rows(0)("IRN_NEFT").ToString
            SelectSwipMachine.Value = alltxtdtl.Rows(0)("SW_CODE").ToString
            SelectBankPayment.Value = alltxtdtl.Rows(0)("BP_CODE").ToString
            Ref1Txt.Value = alltxtdtl.Rows(0)("IRC_NEFTREFNO").ToString
            If IsDBNull(alltxtdtl.Rows(0)("IRD_NEFTDATE")) = False Then
                TransDateTxt1.Value = _genFun.GetDateString(alltxtdtl.Rows(0)("IRD_NEFTDATE"), "dd/MM/yyyy")
            Else
                TransDateTxt1.Value = ""
            End If

            CashRcptTxt2.Value = alltxtdtl.Rows(0)("IRN_BALANCE").ToString
            ChkAmnt2Txt.Value = alltxtdtl.Rows(0)("IRN_REFCHEQ").ToString
            Select2BankPayment.Value = alltxtdtl.Rows(0)("IRC_BANKTRANSTYPE").ToString
            Chk2Txt.Value = alltxtdtl.Rows(0)("IRC_REFCHQNO").ToString
            Chkdate2Txt.Value = alltxtdtl.Rows(0)("IRD_REFCHQDT").ToString
            Acno2Txt.Value = alltxtdtl.Rows(0)("IRC_REFACCNO").ToString
            BN2Txt.Value = alltxtdtl.Rows(0)("IRC_REFBANK").ToString
            cardAmnt2Txt.Value = alltxtdtl.Rows(0)("IRN_REFCARD").ToString
            Card2Txt.Value = alltxtdtl.Rows(0)("IRC_REFCARDNO").ToString
            If IsDBNull(alltxtdtl.Rows(0)("IRD_REFCARDEXPDT")) = False Then
                ExpDate2Txt.Value = _genFun.GetDateString(alltxtdtl.Rows(0)("IRD_REFCARDEXPDT"), "dd/MM/yyyy")
            Else
                ExpDate2Txt.Value = ""
            End If
            CN2Txt.Value = alltxtdtl.Rows(0)("IRC_REFCARDNAME").ToString
            Auc2Txt.Value = alltxtdtl.Rows(0)("IRC_REFCCAUTHCODE").ToString
            dmcslno.Value = alltxtdtl.Rows(0)("dmc_slno").ToString

            ' Bill numbers are normalised to six digits, e.g. "123" becomes "000123", as in
            ' detailsfetch.
            BillTxt.Text = BillTxt.Text.PadLeft(6, "0")
            Dim dt2 As DateTime
            Dim DMC_NO As String = BillTxt.Text
            Dim _Type As String = TypeSelect.Value
            _genFun.ConvertToDate(DateTxt.Value, dt2, "dd/MM/yyyy hh:mm:ss tt")

            ' For bills other than advances ("A"), the bill totals are read again by the stored
            ' bill serial rather than by number and date.
            If TypeSelect.Value <> "A" Then

                Dim Getbilldetailcash As DataTable = obj.Getdatacashsrch(alltxtdtl.Rows(0)("dmc_slno").ToString)

                If Getbilldetailcash.Rows.Count <> 0 Then

                    Dim GetPatDetailcash As DataTable = obj.GetPatDetcash(Getbilldetailcash.Rows(0)("IP_NO").ToString)

                    PatientTxt.Value = GetPatDetailcash.Rows(0)("PT_NO").ToString
                    SltnTxt.Value = GetPatDetailcash.Rows(0)("SACALIAS").ToString
                    PTNameTxt.Value = GetPatDetailcash.Rows(0)("PTC_PTNAME").ToString
                    hdnMobileNo.Value = GetPatDetailcash.Rows(0)("PTC_MOBILE").ToString

                    BillamntTxt.Value = Getbilldetailcash.Rows(0)("DMNNETAMNT").ToString
                    VatTxt.Value = Getbilldetailcash.Rows(0)("SALESTAXCH").ToString
                    CesTxt.Value = Getbilldetailcash.Rows(0)("CESSCH").ToString
                    AdvStldTxt.Value = Getbilldetailcash.Rows(0)("ADVANCECH").ToString
                    CrAdvStldTxt.Value = Getbilldetailcash.Rows(0)("AdvanceCr").ToString
                    CrdtAmntTxt.Value = Getbilldetailcash.Rows(0)("DMN_CREDIT").ToString
                    PtntTxt.Value = Getbilldetailcash.Rows(0)("FINALPAYABLE").ToString


                    Dim Getdmslnocash As DataTable = obj.GetDmslnocash(Getbilldetailcash.Rows(0)("DMC_SLNO").ToString)
                    dmcslno.Value = Getbilldetailcash.Rows(0)("DMC_SLNO").ToString
                    DisVouTxt.Value = Getdmslnocash.Rows(0)("IRNDISCOUNT").ToString
                    VatClctdTxt.Value = Getdmslnocash.Rows(0)("SALESTAXCOL").ToString
                    CesscltdTxt.Value = Getdmslnocash.Rows(0)("CESSCOL").ToString
                    RcvdAmntTxt.Value = Getdmslnocash.Rows(0)("RCVDAMNT").ToString
                    If CesscltdTxt.Value = "" Then
                        CesscltdTxt.Value = "0"
                    End If

                    If VatClctdTxt.Value = "" Then
                        VatClctdTxt.Value = "0"
                    End If

                    If AdvStldTxt.Value = "" Then
                        AdvStldTxt.Value = "0"
                    End If

                    If PtntTxt.Value = "" Then
                        PtntTxt.Value = "0"
                    End If

                    If DisVouTxt.Value = "" Then
                        DisVouTxt.Value = "0"
                    End If

                    If RcvdAmntTxt.Value = "" Then
                        RcvdAmntTxt.Value = "0"
                    End If

                    If BlncTxt.Value = "" Then
                        BlncTxt.Value = "0"
                    End If

                    If CncsnTxt.Value = "" Then
                        CncsnTxt.Value = "0"
                    End If

                    CncsnTxt.Disabled = False

                    ' Balance = |payable − discount vouchers − received|, e.g. 5000 − 200 − 1000 =
                    ' 3800. Math.Abs drops the sign, so an over-received bill, 5000 − 200 − 6000,
                    ' also shows a positive 1200.
                    BlncTxt.Value = Math.Abs(Convert.ToDouble(PtntTxt.Value) - Convert.ToDouble(DisVouTxt.Value) - Convert.ToDouble(RcvdAmntTxt.Value))

                    Dim TrackId As String
                    ' With the per-user cash-close setting ("Y") the check uses the receipt's
                    ' creator, serial and date; otherwise the session counter and serial. A count
                    ' above zero only warns here; DeleteBtnSvr_Click repeats the check and
                    ' refuses.
                    Dim CashCloseHOspital As String = obj.Getcashclosehospital(Session("HoCode").ToString)
                    If CashCloseHOspital = "Y" Then
                        TrackId = obj.ChkcashclosedoneY(hidUsCode.Value, ircslno.Value, CDate(hidIRDDATE.Value))
                    Else
                        TrackId = obj.ChkcashclosedoneN(Session("IpCounter").ToString, ircslno.Value)
                    End If

                    If Convert.ToDouble(TrackId) > 0 Then
                        _genFun.RunScript(Me, "ShowError1('Warning','Cash close done. Cannot edit');", False)

                    End If

                Else
                    _genFun.RunScript(Me, "ShowError1('Warning','Bill Not Found');", False)
                    ScriptManager.RegisterClientScriptBlock(Page, Page.GetType(), "getscript22", "reload()", True)
                End If

                ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)
                ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript12", "todecml();", True)

            Else
                ' For advances the lookup uses dmcslno as loaded from the receipt row. The balance
                ' is |total − refunded|, e.g. 10000 − 4000 = 6000, and all bill-only figures are
                ' fixed at "0.00" with concession disabled.
                Dim GetbilldetailAdv As DataTable = obj.GetdataAdvsrch(dmcslno.Value)

                If GetbilldetailAdv.Rows.Count <> 0 Then

                    Dim GetPatDetailcash As DataTable = obj.GetPatDetcash(GetbilldetailAdv.Rows(0)("IP_NO").ToString)

                    PatientTxt.Value = GetPatDetailcash.Rows(0)("PT_NO").ToString
                    SltnTxt.Value = GetPatDetailcash.Rows(0)("SACALIAS").ToString
                    PTNameTxt.Value = GetPatDetailcash.Rows(0)("PTC_PTNAME").ToString
                    CncsnTxt.Disabled = True

                    BlncTxt.Value = Math.Abs(Convert.ToDouble(GetbilldetailAdv.Rows(0)("TOTAMOUNT").ToString) - Convert.ToDouble(GetbilldetailAdv.Rows(0)("REFUNDAMNT").ToString))

                    BillamntTxt.Value = GetbilldetailAdv.Rows(0)("TOTAMOUNT").ToString
                    dmcslno.Value = GetbilldetailAdv.Rows(0)("AR_SLNO").ToString
                    VatTxt.Value = "0.00"
                    CesTxt.Value = "0.00"
                    AdvStldTxt.Value = "0.00"
                    PtntTxt.Value = "0.00"
                    CrAdvStldTxt.Value = "0.00"
                    CrdtAmntTxt.Value = "0.00"

                    DisVouTxt.Value = "0.00"
                    VatClctdTxt.Value = "0.00"
                    CesscltdTxt.Value = "0.00"
                    RcvdAmntTxt.Value = GetbilldetailAdv.Rows(0)("REFUNDAMNT").ToString
                    CncsnTxt.Value = "0.00"


                Else
                    _genFun.RunScript(Me, "ShowError1('Warning','Bill Not Found');", False)
                    ScriptManager.RegisterClientScriptBlock(Page, Page.GetType(), "getscript22", "reload();", True)
                End If

                ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)
                ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript12", "todecml();", True)
            End If
            ' ToDisable runs after every successful load; the repeated "getscript" registration
            ' below is ignored because a branch above already registered that key.
            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript1", "ToDisable()", True)

            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)
        Catch ex As Exception
            Dim ar As New AppSettings
            _genFun.RunScript(Me, "ShowError1('Warning','Please Try Again');", False)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a bill for a new receipt: finds it by number, type and date, refuses it when another
    ''' session is editing it, when it is flagged modified or when a transaction block exists, fills
    ''' the bill figures and default payment amounts, and records a track-log lock for this session.
    ''' Bills of type "A" follow a separate advance path. A lock is inserted only after the figures
    ''' are filled.
    ''' </summary>
    Sub detailsfetch()
        Try
            Dim obj As New ReceiptEntryBLL
            Dim dto As New ReceiptEntryDto
            Dim res As Boolean = True
            ' Padding, e.g. "4521" becomes "004521", lets users omit leading zeros.
            BillTxt.Text = BillTxt.Text.PadLeft(6, "0")

            Dim dt As DateTime
            Dim DMC_NO As String = BillTxt.Text
            Dim _Type As String = TypeSelect.Value
            ' Unlike SearchLoad_Click, DateTxt is parsed as a date only, matching the dd/MM/yyyy
            ' value Page_Load and the query strings place there.
            _genFun.ConvertToDate(DateTxt.Value, dt, "dd/MM/yyyy")

            If TypeSelect.Value <> "A" Then
                Dim Getbilldetailcash As DataTable = obj.Getdatacash(DMC_NO, _Type, dt)


                ' The bill serial goes to Hidmcslnum only when the bill is found; otherwise the
                ' previous value stays and deltrack below releases the lock on that earlier bill.
                If Getbilldetailcash.Rows.Count > 0 Then
                    Hidmcslnum.Value = Getbilldetailcash.Rows(0)("DMC_SLNO").ToString
                End If

                ' Releases any lock this session already holds on the serial in Hidmcslnum before
                ' checking and taking it again.
                deltrack()

                Dim billblocklist As New DataTable()
                Dim obipdiscbill As New IpDischargeBillBLL()
                ' An existing editing block on this bill is accepted only when it comes from this
                ' client address and this web session; otherwise the holder's name and machine are
                ' shown and loading stops.
                billblocklist = obipdiscbill.SelectBlockListForEditing(Hidmcslnum.Value, "DBED")

                If billblocklist.Rows.Count > 0 Then
                    If billblocklist.Rows(0)("Trc_Machine").ToString <> _genFun.GetClientIPAddress Or billblocklist.Rows(0)("Trc_Websessionid").ToString <> System.Web.HttpContext.Current.Session.SessionID Then

                        _genFun.RunScript(Me, "ShowError('Warning','Bill is already taken for editing by " + billblocklist.Rows(0)("Usc_Name").ToString + " Machine : " + billblocklist.Rows(0)("Trc_Machine").ToString + "');", False)
                        Exit Sub

                    End If
                End If

                Dim _Dmc_Detmodified = ""
                Dim datatable11 As DataTable = obipdiscbill.GetSearchData(Hidmcslnum.Value)
                If datatable11.Rows.Count > 0 Then
                    _Dmc_Detmodified = datatable11.Rows(0)("Dmc_Detmodified").ToString
                End If

                ' A bill whose Dmc_Detmodified flag is "Y" is refused; a missing row leaves the
                ' flag empty and loading continues.
                If _Dmc_Detmodified = "Y" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Bill modification found');", False)
                    Exit Sub
                End If

                ' CheckTransactionBlock returns the literal text "null" when nothing blocks the
                ' bill; any other text is shown as the warning and no figures are loaded.
                Dim chkblock As String = obj.CheckTransactionBlock(Hidmcslnum.Value)

                If chkblock = "null" Then
                    If Getbilldetailcash.Rows.Count <> 0 Then

                        ' Three cases follow: with pastry receipts allowed and the hospital
                        ' setting "N", any pastry due stops the load and clears the form; with the
                        ' setting "Y", a due shows a warning and the figures are not loaded;
                        ' without the right, figures load with no pastry check.
                        Dim pastrytable As String = obj.Getpastrydueinfo(Session("HoCode").ToString)

                        If Getbilldetailcash.Rows.Count <> 0 Then

                            hidipno.Value = Getbilldetailcash.Rows(0)("IP_NO").ToString

                            Dim pastryamt As String = obj.Getpastrydueamnt(Getbilldetailcash.Rows(0)("IP_NO").ToString, Session("HoCode").ToString)
                            If hidpastryallow.Value = "yes" And pastrytable = "N" Then
                                ' IIf evaluates both branches, which is harmless here; an empty
                                ' due text counts as 0.
                                If (Convert.ToDouble(IIf(pastryamt = "", "0", pastryamt))) > 0 Then
                                    _genFun.RunScript(Me, "Showerror1('Warning','This Patient Already Having a Diet due of Rs." & pastryamt & "')", False)
                                    reset()
                                    Exit Sub
                                Else

                                    ' A new receipt serial is reserved in ircslno; EditDelRights
                                    ' treats the form as having a serial on the next request.
                                    ircslno.Value = obj.GEN_IRCSLNO(Session("HoCode").ToString)

                                    Dim GetPatDetailcash As DataTable = obj.GetPatDetcash(Getbilldetailcash.Rows(0)("IP_NO").ToString)

                                    PatientTxt.Value = GetPatDetailcash.Rows(0)("PT_NO").ToString
                                    SltnTxt.Value = GetPatDetailcash.Rows(0)("SACALIAS").ToString
                                    PTNameTxt.Value = GetPatDetailcash.Rows(0)("PTC_PTNAME").ToString
                                    hidptname.Value = GetPatDetailcash.Rows(0)("PTC_PTNAME").ToString

                                    BillamntTxt.Value = Getbilldetailcash.Rows(0)("DMNNETAMNT").ToString
                                    VatTxt.Value = Getbilldetailcash.Rows(0)("SALESTAXCH").ToString
                                    CesTxt.Value = Getbilldetailcash.Rows(0)("CESSCH").ToString
                                    AdvStldTxt.Value = Getbilldetailcash.Rows(0)("ADVANCECH").ToString
                                    CrAdvStldTxt.Value = Getbilldetailcash.Rows(0)("AdvanceCr").ToString
                                    CrdtAmntTxt.Value = Getbilldetailcash.Rows(0)("DMN_CREDIT").ToString
                                    PtntTxt.Value = Getbilldetailcash.Rows(0)("FINALPAYABLE").ToString

                                    Dim Getdmslnocash As DataTable = obj.GetDmslnocash(Getbilldetailcash.Rows(0)("DMC_SLNO").ToString)
                                    dmcslno.Value = Getbilldetailcash.Rows(0)("DMC_SLNO").ToString
                                    DisVouTxt.Value = Getdmslnocash.Rows(0)("IRNDISCOUNT").ToString
                                    VatClctdTxt.Value = Getdmslnocash.Rows(0)("SALESTAXCOL").ToString
                                    CesscltdTxt.Value = Getdmslnocash.Rows(0)("CESSCOL").ToString
                                    RcvdAmntTxt.Value = Getdmslnocash.Rows(0)("RCVDAMNT").ToString
                                    hdnMobileNo.Value = GetPatDetailcash.Rows(0)("PTC_MOBILE").ToString

                                    If CesscltdTxt.Value = "" Then
                                        CesscltdTxt.Value = "0"
                                    End If

                                    If VatClctdTxt.Value = "" Then
                                        VatClctdTxt.Value = "0"
                                    End If

                                    If AdvStldTxt.Value = "" Then
                                        AdvStldTxt.Value = "0"
                                    End If

                                    If PtntTxt.Value = "" Then
                                        PtntTxt.Value = "0"
                                    End If

                                    If DisVouTxt.Value = "" Then
                                        DisVouTxt.Value = "0"
                                    End If

                                    If RcvdAmntTxt.Value = "" Then
                                        RcvdAmntTxt.Value = "0"
                                    End If

                                    If BlncTxt.Value = "" Then
                                        BlncTxt.Value = "0"
                                    End If

                                    If CncsnTxt.Value = "" Then
                                        CncsnTxt.Value = "0"
                                    End If

                                    ' Same balance rule as SearchLoad_Click, e.g. payable 5000,
                                    ' discount 200, received 1000 gives 3800; the suggested cash
                                    ' is then balance minus concession, e.g. 3800 − 0 = 3800.
                                    BlncTxt.Value = Math.Abs(Convert.ToDouble(PtntTxt.Value) - Convert.ToDouble(DisVouTxt.Value) - Convert.ToDouble(RcvdAmntTxt.Value))

                                    CashRcptTxt.Value = Math.Abs(Convert.ToDouble(BlncTxt.Value) - Convert.ToDouble(CncsnTxt.Value))

                                    ' A positive payable after discount is a collection, so the
                                    ' refund boxes are zeroed; otherwise the bill is a refund,
                                    ' e.g. payable −500 with no discount and nothing received puts
                                    ' 500 in CashRcptTxt2 and zeroes every collection amount.
                                    If Convert.ToDouble(PtntTxt.Value) - Convert.ToDouble(DisVouTxt.Value) > 0 Then

                                        CashRcptTxt2.Value = "0.00"
                                        ChkAmnt2Txt.Value = "0.00"
                                        cardAmnt2Txt.Value = "0.00"
                                    Else
                                        CashRcptTxt2.Value = Math.Abs(Convert.ToDouble(PtntTxt.Value) - Convert.ToDouble(DisVouTxt.Value) - Convert.ToDouble(RcvdAmntTxt.Value))
                                        CashRcptTxt.Value = "0.00"
                                        TrnsAmnt1Txt.Value = "0.00"
                                        cardAmnt1Txt.Value = "0.00"
                                        Chkamnt1Txt.Value = "0.00"
                                    End If

                                    ' The track-log row locks this bill serial for this user,
                                    ' client address and web session; hidtransblockflag records
                                    ' whether the insert succeeded. deltrack removes the same row
                                    ' later using the same identifying values.
                                    dto.trc_pkslno = Getbilldetailcash.Rows(0)("DMC_SLNO").ToString
                                    dto.trc_MACHINE = _genFun.GetClientIPAddress
                                    dto.trc_EDUSCODE = Session("UserCode").ToString
                                    dto.trc_OSUSER = ""
                                    dto.trn_orasid = ""
                                    dto.trn_oraserial = ""
                                    dto.trc_websessionid = Session.SessionID
                                    dto.trn_type = "IPRD"


                                    res = obj.Inserttracklog(dto)

                                    If res = True Then
                                        hidtransblockflag.Value = "1"
                                    Else
                                        hidtransblockflag.Value = "0"
                                    End If

                                    ' Because the balance is an absolute value, only an exact zero
                                    ' reaches this branch; the form is cleared and the lock just
                                    ' taken is released.
                                    If Convert.ToDouble(BlncTxt.Value) <= 0 Then
                                        _genFun.RunScript(Me, "ShowError1('Warning','Bill already paid');", False)
                                        reset()
                                        deltrack()
                                    End If

                                End If
                            ElseIf hidpastryallow.Value = "yes" And pastrytable = "Y" Then
                                If (Convert.ToDouble(IIf(pastryamt = "", "0", pastryamt))) > 0 Then
                                    _genFun.RunScript(Me, "Showerror1('Warning','This Patient Already Having a Diet due of Rs." & pastryamt & "')", False)
                                Else

                                    ' Same loading, defaulting and locking steps as the first
                                    ' pastry branch, reached only when no pastry due exists.
                                    ircslno.Value = obj.GEN_IRCSLNO(Session("HoCode").ToString)

                                    Dim GetPatDetailcash As DataTable = obj.GetPatDetcash(Getbilldetailcash.Rows(0)("IP_NO").ToString)

                                    PatientTxt.Value = GetPatDetailcash.Rows(0)("PT_NO").ToString
                                    SltnTxt.Value = GetPatDetailcash.Rows(0)("SACALIAS").ToString
                                    PTNameTxt.Value = GetPatDetailcash.Rows(0)("PTC_PTNAME").ToString


                                    BillamntTxt.Value = Getbilldetailcash.Rows(0)("DMNNETAMNT").ToString
                                    VatTxt.Value = Getbilldetailcash.Rows(0)("SALESTAXCH").ToString
                                    CesTxt.Value = Getbilldetailcash.Rows(0)("CESSCH").ToString
                                    AdvStldTxt.Value = Getbilldetailcash.Rows(0)("ADVANCECH").ToString
                                    CrAdvStldTxt.Value = Getbilldetailcash.Rows(0)("AdvanceCr").ToString
                                    CrdtAmntTxt.Value = Getbilldetailcash.Rows(0)("DMN_CREDIT").ToString
                                    PtntTxt.Value = Getbilldetailcash.Rows(0)("FINALPAYABLE").ToString

                                    Dim Getdmslnocash As DataTable = obj.GetDmslnocash(Getbilldetailcash.Rows(0)("DMC_SLNO").ToString)
                                    dmcslno.Value = Getbilldetailcash.Rows(0)("DMC_SLNO").ToString
                                    DisVouTxt.Value = Getdmslnocash.Rows(0)("IRNDISCOUNT").ToString
                                    VatClctdTxt.Value = Getdmslnocash.Rows(0)("SALESTAXCOL").ToString
                                    CesscltdTxt.Value = Getdmslnocash.Rows(0)("CESSCOL").ToString
                                    RcvdAmntTxt.Value = Getdmslnocash.Rows(0)("RCVDAMNT").ToString

                                    If CesscltdTxt.Value = "" Then
                                        CesscltdTxt.Value = "0"
                                    End If

                                    If VatClctdTxt.Value = "" Then
                                        VatClctdTxt.Value = "0"
                                    End If

                                    If AdvStldTxt.Value = "" Then
                                        AdvStldTxt.Value = "0"
                                    End If

                                    If PtntTxt.Value = "" Then
                                        PtntTxt.Value = "0"
                                    End If

                                    If DisVouTxt.Value = "" Then
                                        DisVouTxt.Value = "0"
                                    End If

                                    If RcvdAmntTxt.Value = "" Then
                                        RcvdAmntTxt.Value = "0"
                                    End If

                                    If BlncTxt.Value = "" Then
                                        BlncTxt.Value = "0"
                                    End If

                                    If CncsnTxt.Value = "" Then
                                        CncsnTxt.Value = "0"
                                    End If

                                    BlncTxt.Value = Math.Abs(Convert.ToDouble(PtntTxt.Value) - Convert.ToDouble(DisVouTxt.Value) - Convert.ToDouble(RcvdAmntTxt.Value))

                                    CashRcptTxt.Value = Math.Abs(Convert.ToDouble(BlncTxt.Value) - Convert.ToDouble(CncsnTxt.Value))

                                    If Convert.ToDouble(PtntTxt.Value) - Convert.ToDouble(DisVouTxt.Value) > 0 Then

                                        CashRcptTxt2.Value = "0.00"
                                        ChkAmnt2Txt.Value = "0.00"
                                        cardAmnt2Txt.Value = "0.00"
                                    Else
                                        CashRcptTxt2.Value = Math.Abs(Convert.ToDouble(PtntTxt.Value) - Convert.ToDouble(DisVouTxt.Value) - Convert.ToDouble(RcvdAmntTxt.Value))
                                        CashRcptTxt.Value = "0.00"
                                        TrnsAmnt1Txt.Value = "0.00"
                                        cardAmnt1Txt.Value = "0.00"
                                        Chkamnt1Txt.Value = "0.00"
                                    End If
                                    Dim Getvsession As DataTable = obj.Getvsession()

                                    dto.trc_pkslno = Getbilldetailcash.Rows(0)("DMC_SLNO").ToString
                                    dto.trc_MACHINE = _genFun.GetClientIPAddress
                                    dto.trc_EDUSCODE = Session("UserCode").ToString
                                    dto.trc_OSUSER = ""
                                    dto.trn_orasid = ""
                                    dto.trn_oraserial = ""
                                    dto.trn_type = "IPRD"
                                    dto.trc_websessionid = Session.SessionID

                                    res = obj.Inserttracklog(dto)

                                    If res = True Then
                                        hidtransblockflag.Value = "1"
                                    Else
                                        hidtransblockflag.Value = "0"
                                    End If

                                    If Convert.ToDouble(BlncTxt.Value) <= 0 Then
                                        _genFun.RunScript(Me, "ShowError1('Warning','Bill already paid');", False)
                                        reset()
                                        deltrack()
                                    End If

                                End If
                            Else

                                ' Same loading, defaulting and locking steps as the pastry
                                ' branches, without any pastry due check.
                                ircslno.Value = obj.GEN_IRCSLNO(Session("HoCode").ToString)

                                Dim GetPatDetailcash As DataTable = obj.GetPatDetcash(Getbilldetailcash.Rows(0)("IP_NO").ToString)

                                PatientTxt.Value = GetPatDetailcash.Rows(0)("PT_NO").ToString
                                SltnTxt.Value = GetPatDetailcash.Rows(0)("SACALIAS").ToString
                                PTNameTxt.Value = GetPatDetailcash.Rows(0)("PTC_PTNAME").ToString

                                BillamntTxt.Value = Getbilldetailcash.Rows(0)("DMNNETAMNT").ToString
                                VatTxt.Value = Getbilldetailcash.Rows(0)("SALESTAXCH").ToString
                                CesTxt.Value = Getbilldetailcash.Rows(0)("CESSCH").ToString
                                AdvStldTxt.Value = Getbilldetailcash.Rows(0)("ADVANCECH").ToString
                                CrAdvStldTxt.Value = Getbilldetailcash.Rows(0)("AdvanceCr").ToString
                                CrdtAmntTxt.Value = Getbilldetailcash.Rows(0)("DMN_CREDIT").ToString
                                PtntTxt.Value = Getbilldetailcash.Rows(0)("FINALPAYABLE").ToString

                                Dim Getdmslnocash As DataTable = obj.GetDmslnocash(Getbilldetailcash.Rows(0)("DMC_SLNO").ToString)
                                dmcslno.Value = Getbilldetailcash.Rows(0)("DMC_SLNO").ToString
                                DisVouTxt.Value = Getdmslnocash.Rows(0)("IRNDISCOUNT").ToString
                                VatClctdTxt.Value = Getdmslnocash.Rows(0)("SALESTAXCOL").ToString
                                CesscltdTxt.Value = Getdmslnocash.Rows(0)("CESSCOL").ToString
                                RcvdAmntTxt.Value = Getdmslnocash.Rows(0)("RCVDAMNT").ToString

                                If CesscltdTxt.Value = "" Then
                                    CesscltdTxt.Value = "0"
                                End If

                                If VatClctdTxt.Value = "" Then
                                    VatClctdTxt.Value = "0"
                                End If

                                If AdvStldTxt.Value = "" Then
                                    AdvStldTxt.Value = "0"
                                End If

                                If PtntTxt.Value = "" Then
                                    PtntTxt.Value = "0"
                                End If

                                If DisVouTxt.Value = "" Then
                                    DisVouTxt.Value = "0"
                                End If

                                If RcvdAmntTxt.Value = "" Then
                                    RcvdAmntTxt.Value = "0"
                                End If

                                If BlncTxt.Value = "" Then
                                    BlncTxt.Value = "0"
                                End If

                                If CncsnTxt.Value = "" Then
                                    CncsnTxt.Value = "0"
                                End If

                                BlncTxt.Value = Math.Abs(Convert.ToDouble(PtntTxt.Value) - Convert.ToDouble(DisVouTxt.Value) - Convert.ToDouble(RcvdAmntTxt.Value))

                                CashRcptTxt.Value = Math.Abs(Convert.ToDouble(BlncTxt.Value) - Convert.ToDouble(CncsnTxt.Value))

                                If Convert.ToDouble(PtntTxt.Value) - Convert.ToDouble(DisVouTxt.Value) > 0 Then
                                    CashRcptTxt2.Value = "0.00"
                                    ChkAmnt2Txt.Value = "0.00"
                                    cardAmnt2Txt.Value = "0.00"
                                Else
                                    CashRcptTxt2.Value = Math.Abs(Convert.ToDouble(PtntTxt.Value) - Convert.ToDouble(DisVouTxt.Value) - Convert.ToDouble(RcvdAmntTxt.Value))
                                    CashRcptTxt.Value = "0.00"
                                    TrnsAmnt1Txt.Value = "0.00"
                                    cardAmnt1Txt.Value = "0.00"
                                    Chkamnt1Txt.Value = "0.00"
                                End If

                                Dim Getvsession As DataTable = obj.Getvsession()

                                dto.trc_pkslno = Getbilldetailcash.Rows(0)("DMC_SLNO").ToString
                                dto.trc_MACHINE = _genFun.GetClientIPAddress
                                dto.trc_EDUSCODE = Session("UserCode").ToString
                                dto.trc_OSUSER = ""
                                dto.trn_orasid = ""
                                dto.trn_oraserial = ""
                                dto.trn_type = "IPRD"
                                dto.trc_websessionid = Session.SessionID

                                res = obj.Inserttracklog(dto)

                                If res = True Then
                                    hidtransblockflag.Value = "1"
                                Else
                                    hidtransblockflag.Value = "0"
                                End If

                                If Convert.ToDouble(BlncTxt.Value) <= 0 Then
                                    _genFun.RunScript(Me, "ShowError1('Warning','Bill already paid');", False)
                                    reset()
                                    deltrack()
                                End If

                            End If
                        Else
                            ' Not-found cases clear the form and release any lock held on the
                            ' serial still in Hidmcslnum; this inner one also reloads the page.
                            _genFun.RunScript(Me, "ShowError1('Warning','Bill Not Found');", False)
                            reset()
                            deltrack()

                            ScriptManager.RegisterClientScriptBlock(Page, Page.GetType(), "getscript22", "reload()", True)
                        End If
                    Else
                        _genFun.RunScript(Me, "ShowError1('Warning','Bill Not Found');", False)
                        reset()
                        deltrack()
                    End If
                Else
                    ' The block message is shown as returned; the figures keep whatever values
                    ' they had.
                    _genFun.RunScript(Me, " ShowError('Warning', '" & chkblock & "');", True)
                End If

                ' The input mode follows the sign of the payable: zero or positive enables the
                ' collection modes and concession and zeroes the refund boxes; negative enables
                ' the refund modes, disables concession and preloads the refund cash with the
                ' balance. This runs even after a block or not-found message, using whatever
                ' PtntTxt holds.
                If Convert.ToDouble(PtntTxt.Value) >= 0 Then
                    CashRcptTxt.Disabled = False
                    cardAmnt1Txt.Disabled = False
                    Chkamnt1Txt.Disabled = False
                    TrnsAmnt1Txt.Disabled = False

                    CashRcptTxt2.Disabled = True
                    cardAmnt2Txt.Disabled = True
                    ChkAmnt2Txt.Disabled = True
                    CashRcptTxt2.Value = "0.00"
                    cardAmnt2Txt.Value = "0.00"
                    ChkAmnt2Txt.Value = "0.00"

                    CncsnTxt.Disabled = False
                Else
                    CashRcptTxt.Disabled = True
                    cardAmnt1Txt.Disabled = True
                    Chkamnt1Txt.Disabled = True
                    TrnsAmnt1Txt.Disabled = True

                    CashRcptTxt2.Disabled = False
                    cardAmnt2Txt.Disabled = False
                    ChkAmnt2Txt.Disabled = False
                    cardAmnt1Txt.Value = "0.00"
                    Chkamnt1Txt.Value = "0.00"
                    TrnsAmnt1Txt.Value = "0.00"
                    CashRcptTxt.Value = "0.00"

                    CncsnTxt.Disabled = True
                    CashRcptTxt2.Value = BlncTxt.Value
                End If

                Dim cashlimitchck As String = "0"

                Dim chckcashlimit As New IPAdmissionBLL
                ' CheckCashLimit with amount 0 and mode "A" returns "0" when there is nothing to
                ' report; that is mapped to empty text so it can be appended to the due message.
                cashlimitchck = chckcashlimit.CheckCashLimit(0, "A", hidipno.Value, Session("HoCode"), 0)
                If cashlimitchck = "0" Then
                    cashlimitchck = ""
                End If

                ' Example: a due of "350" and a limit message show together, separated by a line
                ' break; with no due, only the limit message shows; with neither, no warning
                ' appears.
                Dim duemsg As String = _ipadmdll.getdueamt(PatientTxt.Value, Session("HoCode"))
                If (Convert.ToDouble(IIf(duemsg = "", "0", duemsg))) > 0 Then
                    _genFun.RunScript(Me, "ShowError1('Warning','Patient had a due amount of  Rs. " & duemsg & IIf(cashlimitchck = "", "", " <br />" & cashlimitchck) & "');", False)
                ElseIf cashlimitchck <> "" Then
                    _genFun.RunScript(Me, "ShowError1('Warning','" & IIf(cashlimitchck = "", "", cashlimitchck) & "');", False)
                End If

                ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)
                ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript12", "todecml();", True)
            Else

                ' Advance path: the receipt is found by number, type and date, and its AR_SLNO
                ' serves as the serial for the lock. This path has no editing-block list or
                ' modification check.
                Dim GetbilldetailAdv As DataTable = obj.GetdataAdv(DMC_NO, _Type, dt)

                If GetbilldetailAdv.Rows.Count > 0 Then
                    Hidmcslnum.Value = GetbilldetailAdv.Rows(0)("AR_SLNO").ToString
                End If

                deltrack()

                Dim chkblock As String = obj.CheckTransactionBlock(Hidmcslnum.Value)

                If chkblock = "null" Then

                    If GetbilldetailAdv.Rows.Count <> 0 Then

                        Dim GetPatDetailcash As DataTable = obj.GetPatDetcash(GetbilldetailAdv.Rows(0)("IP_NO").ToString)

                        PatientTxt.Value = GetPatDetailcash.Rows(0)("PT_NO").ToString
                        SltnTxt.Value = GetPatDetailcash.Rows(0)("SACALIAS").ToString
                        PTNameTxt.Value = GetPatDetailcash.Rows(0)("PTC_PTNAME").ToString
                        CncsnTxt.Disabled = True

                        ' Advances always open in refund mode: the balance is |total − refunded|,
                        ' e.g. 10000 − 4000 = 6000, which also becomes the preset refund cash
                        ' below.
                        BlncTxt.Value = Math.Abs(Convert.ToDouble(GetbilldetailAdv.Rows(0)("TOTAMOUNT").ToString) - Convert.ToDouble(GetbilldetailAdv.Rows(0)("REFUNDAMNT").ToString))

                        BillamntTxt.Value = GetbilldetailAdv.Rows(0)("TOTAMOUNT").ToString
                        dmcslno.Value = GetbilldetailAdv.Rows(0)("AR_SLNO").ToString
                        VatTxt.Value = "0.00"
                        CesTxt.Value = "0.00"
                        AdvStldTxt.Value = "0.00"
                        PtntTxt.Value = "0.00"
                        CrAdvStldTxt.Value = "0.00"
                        CrdtAmntTxt.Value = "0.00"

                        DisVouTxt.Value = "0.00"
                        VatClctdTxt.Value = "0.00"
                        CesscltdTxt.Value = "0.00"
                        RcvdAmntTxt.Value = GetbilldetailAdv.Rows(0)("REFUNDAMNT").ToString
                        CncsnTxt.Value = "0.00"

                        CashRcptTxt.Disabled = True
                        cardAmnt1Txt.Disabled = True
                        Chkamnt1Txt.Disabled = True
                        TrnsAmnt1Txt.Disabled = True

                        CashRcptTxt2.Disabled = False
                        cardAmnt2Txt.Disabled = False
                        ChkAmnt2Txt.Disabled = False
                        cardAmnt1Txt.Value = "0.00"
                        Chkamnt1Txt.Value = "0.00"
                        TrnsAmnt1Txt.Value = "0.00"
                        CashRcptTxt.Value = "0.00"
                        CashRcptTxt2.Value = Math.Abs(Convert.ToDouble(GetbilldetailAdv.Rows(0)("TOTAMOUNT").ToString) - Convert.ToDouble(GetbilldetailAdv.Rows(0)("REFUNDAMNT").ToString))

                    Else
                        _genFun.RunScript(Me, "ShowError1('Warning','Bill Not Found');", False)
                        reset()
                        deltrack()
                        ScriptManager.RegisterClientScriptBlock(Page, Page.GetType(), "getscript22", "reload();", True)
                        Exit Sub
                    End If

                    ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)
                    ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript12", "todecml();", True)

                    ' The lock uses type "IPRA"; deltrack derives the same type from TypeSelect,
                    ' so TypeSelect must still read "A" when the lock is released.
                    dto.trc_pkslno = GetbilldetailAdv.Rows(0)("AR_SLNO").ToString
                    dto.trc_MACHINE = _genFun.GetClientIPAddress
                    dto.trc_EDUSCODE = Session("UserCode").ToString
                    dto.trc_OSUSER = ""
                    dto.trn_orasid = ""
                    dto.trn_oraserial = ""
                    dto.trn_type = "IPRA"
                    dto.trc_websessionid = Session.SessionID

                    res = obj.Inserttracklog(dto)

                    If res = True Then
                        hidtransblockflag.Value = "1"
                    Else
                        hidtransblockflag.Value = "0"
                    End If

                    ' Only the due warning is shown on the advance path; there is no cash-limit
                    ' message.
                    Dim duemsg As String = _ipadmdll.getdueamt(PatientTxt.Value, Session("HoCode"))
                    If (Convert.ToDouble(IIf(duemsg = "", "0", duemsg))) > 0 Then
                        _genFun.RunScript(Me, "ShowError1('Warning','Patient had a due amount of Rs. " & duemsg & " ');", False)
                    End If
                Else
                    _genFun.RunScript(Me, " ShowError('Warning', '" & chkblock & "');", True)
                End If

            End If

        Catch ex As Exception
            Dim ar As New AppSettings
            ' Any failure, including a missing patient or bill row, ends here with a retry warning
            ' and a log entry.
            _genFun.RunScript(Me, "ShowError1('Warning','Please Try Again');", False)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")

            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)

        End Try
    End Sub

    ''' <summary>
    ''' Clears every entry field to "" or "0.00", resets both dates to today and shows the next
    ''' receipt number for the session counter. Hidden keys such as Hidmcslnum, ircslno, dmcslno,
    ''' hidipno and TypeSelect are left alone, which lets callers run deltrack after reset and lets
    ''' Sendpassreq_Click use values stored before it.
    ''' </summary>
    Sub reset()
        PatientTxt.Value = ""
        SltnTxt.Value = ""
        PTNameTxt.Value = ""
        BillTxt.Text = ""
        BillamntTxt.Value = "0.00"
        VatTxt.Value = "0.00"
        CesTxt.Value = "0.00"
        AdvStldTxt.Value = "0.00"
        PtntTxt.Value = "0.00"
        CrAdvStldTxt.Value = "0.00"
        CrdtAmntTxt.Value = "0.00"
        DisVouTxt.Value = "0.00"
        VatClctdTxt.Value = "0.00"
        CesscltdTxt.Value = "0.00"
        RcvdAmntTxt.Value = "0.00"
        BlncTxt.Value = "0.00"
        CncsnTxt.Value = "0.00"
        RmrksTxt.Value = ""
        CashRcptTxt.Value = "0.00"
        CashRcptTxt2.Value = "0.00"

        Ref1Txt.Value = ""
        TransDateTxt1.Value = ""
        Card1Txt.Value = ""
        ExpDate1Txt.Value = ""
        CN1Txt.Value = ""
        Auc1Txt.Value = ""
        Rcpt1Txt.Value = ""
        Chk1Txt.Value = ""
        Chkdate1Txt.Value = ""
        Acno1Txt.Value = ""
        BN1Txt.Value = ""
        cardAmnt1Txt.Value = "0.00"
        TrnsAmnt1Txt.Value = "0.00"
        Chkamnt1Txt.Value = "0.00"

        Card2Txt.Value = ""
        ExpDate2Txt.Value = ""
        CN2Txt.Value = ""
        Auc2Txt.Value = ""
        ChkAmnt2Txt.Value = "0.00"
        Chk2Txt.Value = ""
        Chkdate2Txt.Value = ""
        Acno2Txt.Value = ""
        BN2Txt.Value = ""
        BankSelect.Value = ""
        SelectSwipMachine.Value = ""
        SelectBankPayment.Value = ""
        Select2BankPayment.Value = ""

        AuthoritySelect.Value = ""
        CategorySelect.Value = ""

        cardAmnt2Txt.Value = "0.00"

        hdnMobileNo.Value = ""
        hdnEmail.Value = ""

        Dim obj As New ReceiptEntryBLL
        Dim datestr As String
        Dim todat As Date = DateTime.Now
        datestr = todat.Date.ToString("dd/MM/yyyy")
        DateTxt.Value = datestr
        DateTxt2.Value = datestr

        Dim genereceiptno As String

        genereceiptno = obj.GEN_RECEIPT_NO(Session("IpCounter").ToString)

        RcptTxt.Value = genereceiptno

        DateTxt.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the loaded receipt after four gates: the Delete right at the session hospital, no
    ''' cash close covering the receipt, no IP credit note on the bill, and a result of "True" from
    ''' the delete call. Each refusal re-registers ToDisable and paging so the form stays read-only.
    ''' </summary>
    Protected Sub DeleteBtnSvr_Click(sender As Object, e As EventArgs) Handles DeleteBtnSvr.Click
        Dim Delcashtyp As String
        If Not New UserProfileDAL().GetUserRightsByUniqueid(Session("UserCode"), "IP", "RECEIPTENTRY", Session("HoCode")).Delete Then
            _genFun.RunScript(Me, "ShowError1('Warning','No rights to delete');", False)
            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript1", "ToDisable()", True)
            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)
            Exit Sub
        End If
        Dim dt1 As DateTime
        ' hidIRDDATE holds the timestamp set by SearchLoad_Click, parsed here with the same
        ' 12-hour pattern.
        _genFun.ConvertToDate(hidIRDDATE.Value, dt1, "dd/MM/yyyy hh:mm:ss tt")

        Dim TrackId As String
        Dim CashCloseHOspital As String = Obj_RcptNtry.Getcashclosehospital(Session("HoCode").ToString)
        If CashCloseHOspital = "Y" Then
            TrackId = Obj_RcptNtry.ChkcashclosedoneY(hidUsCode.Value, ircslno.Value, dt1)
        Else
            TrackId = Obj_RcptNtry.ChkcashclosedoneN(Session("IpCounter").ToString, ircslno.Value)
        End If



        ' The same cash-close rule as SearchLoad_Click, but here a count above zero blocks the
        ' delete instead of only warning.
        If Convert.ToDouble(TrackId) > 0 Then
            _genFun.RunScript(Me, "ShowError1('Warning','Cash close done. Cannot delete');", False)
            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript1", "ToDisable()", True)
            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)
            Exit Sub
        End If

        Dim ObjIpDischargeBill As New IpDischargeBillBLL()

        Dim count As String = ObjIpDischargeBill.CheckCreditnotetatus(dmcslno.Value.Trim)


        ' A credit-note count above zero means the bill is covered by a credit note and the
        ' receipt cannot be removed.
        If Convert.ToDouble(count) > 0 Then
            _genFun.RunScript(Me, "ShowError1('Warning','Ip Credit Note given for this bill. Cannot delete.');", False)
            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript1", "ToDisable()", True)
            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "getscript", "setPageNation();", True)
            Exit Sub
        End If

        Delcashtyp = ""

        ' Delete type: "B" when cash was collected, "R" when cash was refunded, otherwise empty
        ' for receipts with no cash in either box. Example: CashRcptTxt "0.00" and CashRcptTxt2
        ' "250.00" give "R".
        If Val(CashRcptTxt.Value) > 0 Then
            Delcashtyp = "B"
        ElseIf Val(CashRcptTxt2.Value) > 0 Then
            Delcashtyp = "R"
        End If

        ' Apostrophes in the reason are doubled as in an SQL literal; apostrophes in a returned
        ' message are stripped so it fits the quoted script argument.
        Dim DelResult As String = Obj_RcptNtry.deleteIPreceipt(ircslno.Value, Delcashtyp, hidReason.Value.Replace("'", "''"))
        If DelResult = "True" Then
            _genFun.RunScript(Me, "ShowError1('Info','Deleted Successfully');", True)
            reset()

        ElseIf DelResult = "False" Then
            _genFun.RunScript(Me, "ShowError1('Warning','Please Try Again');", False)
        Else
            _genFun.RunScript(Me, "ShowError1('Warning','" & DelResult.Replace("'", "") & "');", False)
        End If

    End Sub

    ''' <summary>
    ''' Releases the bill lock, then closes the hosting dialog according to how the page was opened:
    ''' from the allocation screens it closes that dialog and reloads the outer page's frame; from
    ''' other callers it closes CallingPageDiv; standalone, hidMode "C" closes the dialog, "P" does
    ''' nothing and any other mode reloads the page.
    ''' </summary>
    Protected Sub deltrackloBtn_Click(sender As Object, e As EventArgs) Handles deltrackloBtn.Click
        deltrack()
        If Not IsNothing(Request("from")) Then
            If Request("from").ToString = "payalloc" Or Request("from").ToString = "payallocpending" Then
                _genFun.RunScript(Me, " window.parent.$('#CallingDisbillpayeealloc').dialog('close'); window.parent.parent.$('#CallingPageDiv').each(function () {this.contentWindow.location.reload(true);});", False)
            Else
                _genFun.RunScript(Me, " window.parent.$('#CallingPageDiv').dialog('close');", False)
            End If
        Else
            If hidMode.Value = "C" Then
                _genFun.RunScript(Me, " window.parent.$('#CallingPageDiv').dialog('close');", False)
            ElseIf hidMode.Value = "P" Then
            Else
                _genFun.RunScript(Me, "location.reload();", False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the track-log lock for the serial in Hidmcslnum, identified by client address, user,
    ''' web session and a type taken from TypeSelect ("IPRA" for advances, "IPRD" otherwise), the
    ''' same values detailsfetch inserted. hidtransblockflag becomes "0" on success and "1"
    ''' otherwise. Callers must run it before Hidmcslnum or TypeSelect change, or a different row is
    ''' targeted.
    ''' </summary>
    Sub deltrack()
        Dim obj As New ReceiptEntryBLL
        Dim dto As New ReceiptEntryDto
        Dim Deltrk As Boolean
        Dim Getvsession As DataTable = obj.Getvsession()
        dto.trc_pkslno = Hidmcslnum.Value
        dto.trc_MACHINE = _genFun.GetClientIPAddress
        dto.trc_EDUSCODE = Session("UserCode").ToString
        dto.trc_OSUSER = ""
        dto.trc_websessionid = Session.SessionID
        dto.trn_orasid = ""
        dto.trn_oraserial = ""
        If TypeSelect.Value = "A" Then
            dto.trn_type = "IPRA"
        Else
            dto.trn_type = "IPRD"
        End If

        Deltrk = obj.Deletetracklog(dto)

        If Deltrk = True Then
            hidtransblockflag.Value = "0"
        Else
            hidtransblockflag.Value = "1"
        End If

    End Sub

    ''' <summary>
    ''' Scans the user's IP menu rights for two unique ids and sets hidpastryallow and
    ''' hidrecpdelallow to "yes" when present; it never sets them back, so values set on the first
    ''' load persist through postbacks in the hidden fields.
    ''' </summary>
    Private Sub PastrybillRights()
        Dim menuBLL As New MenuBLL()
        Dim dtMenuMain As New DataTable()
        Dim sb As StringBuilder = New StringBuilder()
        Dim strFunction As String = ""
        dtMenuMain = menuBLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "IP", "S", "")

        If (dtMenuMain.Rows.Count > 0) Then
            For i As Integer = 0 To (dtMenuMain.Rows.Count) - 1
                If (dtMenuMain.Rows(i)("CMENU_UNIQUEID").ToString() = "ALLOW_PATIENT_RECEIPT") Then
                    hidpastryallow.Value = "yes"
                End If

                If (dtMenuMain.Rows(i)("CMENU_UNIQUEID").ToString() = "ALLOW_RECEIPTENTRY_DELETE") Then
                    hidrecpdelallow.Value = "yes"
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Sends a release request built from values stored before reset: hospital, patient number and
    ''' name, receipt timestamp, bill serial and admission number, plus the remarks typed in the
    ''' dialog. The plain print dialog follows unless digital printing is enabled; the request
    ''' result is not inspected.
    ''' </summary>
    Protected Sub Sendpassreq_Click(sender As Object, e As EventArgs) Handles Sendpassreq.Click
        Dim dto As New ReceiptEntryDto()
        Dim obj As New ReceiptEntryBLL()

        dto.IPC_MHCODE = Session("Hocode").ToString
        dto.PT_NO = hidptno.Value
        dto.IRD_DATE = hidIRDDATE.Value
        dto.US_CODE = Session("UserCode").ToString
        dto.DMC_SLNO = dmcslno.Value

        Dim res As Boolean = obj.Sendreq(dto, hidipno.Value, passremarks.Value, hidptname.Value)
        If (hdnDigitalPrint.Value <> "Y") Then
            _genFun.RunScript(Me, " ShowPrintDialog();", False)
        End If
    End Sub

    ''' <summary>
    ''' Page method called from client script: given a "swcode" entry, it returns a dictionary with
    ''' the default bank code under "Bkc_Code". Being Shared, it cannot touch page controls and
    ''' creates its own helpers. A missing key or a failed lookup is logged and returns Nothing,
    ''' which the caller receives as null.
    ''' </summary>
    <WebMethod()>
    Public Shared Function Getswipemachine(paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)

        Dim objVar As New Dictionary(Of String, String)

        Dim _IPAdmissionBLL As New IPAdmissionBLL
        Dim _genFun As New GenFunction
        Try

            Dim BkcCode As String
            Dim SwCode As String = paramData.Item("swcode")
            BkcCode = _IPAdmissionBLL.GetSwipemachinesdefault(SwCode)
            objVar.Add("Bkc_Code", BkcCode)

            Return objVar
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Releases the lock before reset; deltrack reads Hidmcslnum and TypeSelect, which reset leaves
    ''' intact, so this order also works in reverse.
    ''' </summary>
    Protected Sub btnresetcontrols_ServerClick(sender As Object, e As EventArgs) Handles btnresetcontrols.ServerClick
        deltrack()
        reset()
    End Sub

    ''' <summary>
    ''' Enables one button from the user's rights at the session hospital: with a receipt serial in
    ''' ircslno the Delete button follows the Delete right, otherwise the Save button follows the
    ''' Add right. Failures are only logged, leaving the buttons as the markup set them.
    ''' </summary>
    Private Sub EditDelRights()
        Try
            Dim menuBLL As New MenuBLL()
            Dim dtMenuMain As New DataTable()
            Dim sb As StringBuilder = New StringBuilder()
            Dim strFunction As String = ""

            Dim objuser As New UserRightsDto
            Dim objprofile As New UserProfileDAL

            objuser = objprofile.GetUserRightsByUniqueid(Session("UserCode"), "IP", "RECEIPTENTRY", Session("HoCode"))

            If ircslno.Value <> "" Then
                If objuser.Delete = True Then
                    DeleteBtn.Disabled = False
                Else
                    DeleteBtn.Disabled = True
                End If
            Else
                If objuser.Add = True Then
                    SaveBtn.Disabled = False
                Else
                    SaveBtn.Disabled = True
                End If
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
