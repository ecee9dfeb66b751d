Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>IP receipts: a receipt's dmc_slno is a discharge bill's serial, or an advance's when dmc_type is "A".</summary>
    Public Class ReceiptEntryBLL
        ''' <summary>
        ''' Bill query prefix that ends in WHERE, so each caller appends its own condition.
        ''' finalpayable is net minus advance, advance credit and credit: 10000 − 3000 − 500 − 2000
        ''' = 4500.
        ''' </summary>
        Private Const Bill As String = "SELECT dmc_slno, ip_no, dmn_netamt dmnnetamnt, dmn_salestax salestaxch, dmn_cess cessch, dmn_advance advancech, " &
            "dmn_advancecr advancecr, dmn_credit, dmn_netamt-dmn_advance-dmn_advancecr-dmn_credit finalpayable FROM dischargebill WHERE "
        ''' <summary>
        ''' Advance query prefix, also ending in WHERE. refundamnt totals what non-cancelled type A
        ''' receipts of this advance paid back; the subquery is matched through ar_slno, and
        ''' COALESCE turns "no receipts" into 0.
        ''' </summary>
        Private Const Adv As String = "SELECT ar_slno, ip_no, arn_amount totamount, (SELECT COALESCE(SUM(irn_balance+irn_refcheq+irn_refcard),0) " &
            "FROM ipreceipt WHERE dmc_type='A' AND dmc_slno=ar_slno AND irc_cancel IS DISTINCT FROM 'C') refundamnt FROM ipadvance WHERE "
        ''' <summary>
        ''' Appended after ipreceipt r. Because the two dmc_type conditions exclude each other, only
        ''' one of b and a can match a given receipt, so COALESCE over them picks that document's
        ''' number or date.
        ''' </summary>
        Private Const Docs As String = " LEFT JOIN dischargebill b ON r.dmc_type<>'A' AND b.dmc_slno=r.dmc_slno LEFT JOIN ipadvance a ON r.dmc_type='A' AND a.ar_slno=r.dmc_slno"

        ''' <summary>
        ''' Reads the current request's session; outside a request HttpContext.Current is Nothing,
        ''' so this access throws.
        ''' </summary>
        Private ReadOnly Property Session As HttpSessionState
            Get
                Return HttpContext.Current.Session
            End Get
        End Property

        ''' <summary>
        ''' The column name is spliced into the SQL text because an identifier cannot be a bound
        ''' parameter; every caller here passes a fixed mhc_ column.
        ''' </summary>
        Private Function Setting(column As String, hocode As String) As String
            Return Db.Scalar("SELECT " & column & " FROM mhospital WHERE mh_code=@h", "h", hocode)
        End Function

        Public Function GetAuthority() As DataTable
            Return Db.GetTable("SELECT da_code, dac_desc FROM mauthority ORDER BY dac_desc")
        End Function

        Public Function GetCategory() As DataTable
            Return Db.GetTable("SELECT dc_code, dcc_desc FROM mcategory ORDER BY dcc_desc")
        End Function

        Public Function GetBankDetails() As DataTable
            Return Db.GetTable("SELECT bkc_code, bkc_desc FROM mbank ORDER BY bkc_desc")
        End Function

        Public Function GetBankPaymenttype() As DataTable
            Return Db.GetTable("SELECT bp_code, bpc_paytypes FROM mbankpaytype ORDER BY bpc_paytypes")
        End Function

        Public Function GetSwipMachine() As DataTable
            ' Values have the form "bank,machine", the same shape that SearchResult rebuilds and
            ' that GetSwipemachinesdefault splits.
            Return Db.GetTable("SELECT bkc_code||','||sw_code sw_code, swc_desc FROM mswipemachine ORDER BY swc_desc")
        End Function

        Public Function CheckCreditcardExpdt() As String
            ' Takes the hospital code from the session key HoCode instead of from an argument.
            Return Setting("mhc_cardexpdt", Session("HoCode"))
        End Function

        ''' <summary>The counter's next receipt number, not taken (SaveIpReceipt takes it).</summary>
        Public Function GEN_RECEIPT_NO(counter As String) As String
            ' Only reads the counter: it adds one and pads to six digits, so 41 gives 000042.
            ' Another save between this call and SaveIpReceipt moves the counter, so the number
            ' shown can differ from the one stored.
            Return Db.Scalar("SELECT lpad((cnn_lastrcptno+1)::text,6,'0') FROM mcounter WHERE cn_code=@c", "c", counter)
        End Function

        Public Function GEN_IRCSLNO(hocode As String) As String
            ' nextval advances ircslno_seq even if the drawn value is never saved.
            Return Db.Scalar("SELECT nextval('ircslno_seq')")
        End Function

        ''' <summary>The financial year (April to March), e.g. 2025-2026.</summary>
        Public Function GEN_FINYEAR() As String
            ' Moving back three months keeps April–December in the same year and pushes
            ' January–March into the year before. A February day of year Y gives (Y-1)-Y; an April
            ' day gives Y-(Y+1).
            Dim y As Integer = Date.Today.AddMonths(-3).Year
            Return y & "-" & (y + 1)
        End Function

        Public Function GetIpAdmiss(fromdate As Date, todate As Date) As DataTable
            ' Adding one day to the end date makes the upper bound the next midnight, exclusive,
            ' so bills from late on the last day are still kept. Type 'C' shows as Cash; any other
            ' value, null included, shows as Credit.
            Return Db.GetTable("SELECT b.dmd_date, b.dm_no, b.ip_no, p.pt_no, p.ptc_ptname, b.dmn_netamt, CASE b.dmc_type WHEN 'C' THEN 'Cash' ELSE 'Credit' END dmccacr, " &
                "b.dmc_type dmc_cacr FROM dischargebill b JOIN ipadmission i ON i.ip_no=b.ip_no JOIN patient p ON p.pt_no=i.pt_no " &
                "WHERE b.dmd_date>=@f AND b.dmd_date<@t::date+1 ORDER BY b.dmd_date DESC", "f", fromdate, "t", todate)
        End Function

        Public Function GetIpAdvance(fromdate As Date, todate As Date) As DataTable
            ' Uses the same whole-last-day bound as GetIpAdmiss, plus a fixed Advance label for
            ' display.
            Return Db.GetTable("SELECT a.ard_date, a.ar_no, a.ip_no, p.pt_no, p.ptc_ptname, a.arn_amount, 'Advance' arctype, a.arc_type " &
                "FROM ipadvance a JOIN ipadmission i ON i.ip_no=a.ip_no JOIN patient p ON p.pt_no=i.pt_no " &
                "WHERE a.ard_date>=@f AND a.ard_date<@t::date+1 ORDER BY a.ard_date DESC", "f", fromdate, "t", todate)
        End Function

        Public Function GetIpReceipt(hocode As String, fromdate As Date, todate As Date) As DataTable
            ' The number shown comes from the bill, or from the advance for type A receipts. The
            ' LEFT JOIN keeps receipts whose user has no muser row.
            Return Db.GetTable("SELECT COALESCE(b.dm_no,a.ar_no) dm_no, r.pt_no, p.ptc_ptname, r.irn_amount, r.irc_desc, u.usc_name, r.us_code, r.irc_cancel, " &
                "r.dmc_type, r.irc_slno, r.ir_no, r.ird_date FROM ipreceipt r JOIN patient p ON p.pt_no=r.pt_no LEFT JOIN muser u ON u.us_code=r.us_code" & Docs &
                " WHERE r.ipc_mhcode=@h AND r.ird_date>=@f AND r.ird_date<@t::date+1 ORDER BY r.ird_date DESC", "h", hocode, "f", fromdate, "t", todate)
        End Function

        Public Function Getdatacash(dmno As String, type As String, billdate As Date) As DataTable
            ' Both sides are cast to date, so only the bill's day is compared, not its time.
            Return Db.GetTable(Bill & "dm_no=@n AND dmc_type=@t AND dmd_date::date=@d::date", "n", dmno, "t", type, "d", billdate)
        End Function

        Public Function Getdatacashsrch(dmcslno As String) As DataTable
            Return Db.GetTable(Bill & "dmc_slno=@s", "s", dmcslno)
        End Function

        ''' <summary>What the bill's receipts (not cancelled) already took; refunds count negative.</summary>
        Public Function GetDmslnocash(dmcslno As String) As DataTable
            ' rcvdamnt is what was collected net of change and refunds: cash 2000 + card 500 −
            ' balance 300 = 2200. IS DISTINCT FROM keeps receipts whose cancel flag is null, which
            ' <> 'C' would drop.
            Return Db.GetTable("SELECT COALESCE(SUM(irn_discount),0) irndiscount, COALESCE(SUM(irn_saletaxcoll),0) salestaxcol, COALESCE(SUM(irn_cesscoll),0) cesscol, " &
                "COALESCE(SUM(irn_amount+irn_cheque+irn_card+irn_neft-irn_balance-irn_refcheq-irn_refcard),0) rcvdamnt " &
                "FROM ipreceipt WHERE dmc_type<>'A' AND dmc_slno=@s AND irc_cancel IS DISTINCT FROM 'C'", "s", dmcslno)
        End Function

        Public Function GetdataAdv(arno As String, type As String, advdate As Date) As DataTable
            ' Matches on the day only, like Getdatacash, but against the advance table.
            Return Db.GetTable(Adv & "ar_no=@n AND arc_type=@t AND ard_date::date=@d::date", "n", arno, "t", type, "d", advdate)
        End Function

        Public Function GetdataAdvsrch(arslno As String) As DataTable
            Return Db.GetTable(Adv & "ar_slno=@s", "s", arslno)
        End Function

        Public Function GetPatDetcash(ipno As String) As DataTable
            Return Db.GetTable("SELECT p.pt_no, p.sac_alias sacalias, p.ptc_ptname, p.ptc_mobile FROM ipadmission i JOIN patient p ON p.pt_no=i.pt_no WHERE i.ip_no=@i", "i", ipno)
        End Function

        ''' <summary>One receipt. The text columns come first: Fill names r.*'s same-named columns ird_date1 etc.</summary>
        Public Function SearchResult(ircslno As String) As DataTable
            ' sw_code rebuilds GetSwipMachine's "bank,machine" value so it matches a list entry.
            ' It is null when there is no swipe machine, since || with null yields null.
            Return Db.GetTable("SELECT to_char(r.ird_date,'DD/MM/YYYY HH12:MI:SS AM') ird_date, to_char(COALESCE(b.dmd_date,a.ard_date),'DD/MM/YYYY HH12:MI:SS AM') dmd_date, " &
                "to_char(r.ird_refchqdt,'DD/MM/YYYY') ird_refchqdt, s.bkc_code||','||s.sw_code sw_code, p.sac_alias, p.ptc_ptname, p.ptc_mobile, p.ptc_email, r.* " &
                "FROM ipreceipt r JOIN patient p ON p.pt_no=r.pt_no LEFT JOIN mswipemachine s ON s.sw_code=r.sw_code" & Docs & " WHERE r.irc_slno=@s", "s", ircslno)
        End Function

        ''' <summary>"null" when no other web session holds the bill for a receipt, else who holds it.</summary>
        Public Function CheckTransactionBlock(slno As String) As String
            ' Only IPRD and IPRA locks count. Locks from this request's own session are skipped,
            ' so reopening the same bill is not blocked. If turns a Nothing result into "null".
            Return If(Db.Scalar("SELECT 'Bill is already taken for receipt by '||COALESCE(u.usc_name,t.trc_eduscode)||' Machine : '||t.trc_machine FROM tracklog t " &
                "LEFT JOIN muser u ON u.us_code=t.trc_eduscode WHERE t.trc_pkslno=@s AND t.trn_type IN ('IPRD','IPRA') AND t.trc_websessionid<>@w LIMIT 1",
                "s", slno, "w", Session.SessionID), "null")
        End Function

        Public Function Getpastrydueinfo(hocode As String) As String
            Return Setting("mhc_pastrydue", hocode)
        End Function

        Public Function Getpastrydueamnt(ipno As String, hocode As String) As String
            ' Sums the admission's unpaid 'P' dues, which getdueamt leaves out: 500 due with 200
            ' paid adds 300, and no dues gives 0.
            Return Db.Scalar("SELECT COALESCE(SUM(pdn_amount-pdn_paid),0) FROM patientdue WHERE pdc_type='P' AND ip_no=@i AND mh_code=@h", "i", ipno, "h", hocode)
        End Function

        Public Function Getcashclosehospital(hocode As String) As String
            Return Setting("mhc_cashclose", hocode)
        End Function

        ''' <summary>Cash closes of the user made at or after the receipt's time.</summary>
        Public Function ChkcashclosedoneY(uscode As String, ircslno As String, irddate As Date) As String
            Return Db.Scalar("SELECT count(*) FROM cashclose WHERE us_code=@u AND ccd_date>=@d", "u", uscode, "d", irddate)
        End Function

        ''' <summary>Cash closes of the counter made at or after the receipt's time.</summary>
        Public Function ChkcashclosedoneN(counter As String, ircslno As String) As String
            ' The receipt's time comes through the join on its serial; an unknown serial matches
            ' no receipt and gives 0.
            Return Db.Scalar("SELECT count(*) FROM cashclose c JOIN ipreceipt r ON r.irc_slno=@s WHERE c.cn_code=@c AND c.ccd_date>=r.ird_date", "c", counter, "s", ircslno)
        End Function

        Public Function GetIPPATIENTRELEASEREQcount(ipno As String) As String
            ' Counts the release requests that Sendreq inserts.
            Return Db.Scalar("SELECT count(*) FROM releasereq WHERE ip_no=@i", "i", ipno)
        End Function

        Public Function Getipc_dispassissuereq(hocode As String) As String
            Return Setting("mhc_dispassissuereq", hocode)
        End Function

        ''' <summary>Stores the receipt under the counter's next number, which it takes; every field but trc_*/trn_* is a column.</summary>
        Public Function SaveIpReceipt(dto As ReceiptEntryDto) As Boolean
            ' GetFields returns public fields only, not properties. The case-sensitive "tr" prefix
            ' drops the tracklog fields, and IR_NO is left out because the counter supplies it.
            Dim f = dto.GetType().GetFields().Where(Function(x) Not x.Name.StartsWith("tr") AndAlso x.Name <> "IR_NO").ToArray()
            Dim names = f.Select(Function(x) x.Name)
            ' The CTE raises the counter and hands the new padded number to the insert within one
            ' statement. Each field name serves as both column and @parameter, so the dto needs a
            ' CN_CODE field. For an unknown counter c is empty, nothing is inserted, and the
            ' result is False.
            Return Db.Execute("WITH c AS (UPDATE mcounter SET cnn_lastrcptno=cnn_lastrcptno+1 WHERE cn_code=@CN_CODE RETURNING lpad(cnn_lastrcptno::text,6,'0') n) " &
                "INSERT INTO ipreceipt(ir_no," & String.Join(",", names) & ") SELECT n,@" & String.Join(",@", names) & " FROM c",
                f.SelectMany(Function(x) New Object() {x.Name, x.GetValue(dto)}).ToArray()) = 1
        End Function

        ''' <summary>Cancels the receipt (the page doubled the reason's quotes for SQL text; undone here).</summary>
        Public Function deleteIPreceipt(ircslno As String, type As String, reason As String) As String
            ' Returns "True" or "False" as text; it is true when at least one row changed.
            Return (Db.Execute("UPDATE ipreceipt SET irc_cancel='C', irc_cancelreason=@r WHERE irc_slno=@s", "r", reason.Replace("''", "'"), "s", ircslno) > 0).ToString()
        End Function

        Public Function Inserttracklog(dto As ReceiptEntryDto) As Boolean
            ' Adds the lock that CheckTransactionBlock reports to other sessions; trc_websessionid
            ' records which session owns it.
            Return Db.Execute("INSERT INTO tracklog(trc_pkslno,trn_type,trc_machine,trc_eduscode,trc_osuser,trc_websessionid,trn_orasid,trn_oraserial) " &
                "VALUES(@k,@t,@m,@u,@o,@w,@s,@r)", "k", dto.trc_pkslno, "t", dto.trn_type, "m", dto.trc_MACHINE, "u", dto.trc_EDUSCODE,
                "o", dto.trc_OSUSER, "w", dto.trc_websessionid, "s", dto.trn_orasid, "r", dto.trn_oraserial) = 1
        End Function

        Public Function Deletetracklog(dto As ReceiptEntryDto) As Boolean
            ' Removes every lock of this type held by the session, not just one bill's lock; the
            ' result is True whether or not any row was deleted.
            Db.Execute("DELETE FROM tracklog WHERE trc_websessionid=@w AND trn_type=@t", "w", dto.trc_websessionid, "t", dto.trn_type)
            Return True
        End Function

        Public Function Getvsession() As DataTable
            ' Returns the server process id of the connection that runs the query, in a column
            ' named sid.
            Return Db.GetTable("SELECT pg_backend_pid() sid")
        End Function

        ''' <summary>Records a release (pass) request for the admission.</summary>
        Public Function Sendreq(dto As ReceiptEntryDto, ipno As String, remarks As String, ptname As String) As Boolean
            ' Returns True only when exactly one request row is inserted; the patient, hospital,
            ' user, bill serial and date come from the dto.
            Return Db.Execute("INSERT INTO releasereq(ip_no,pt_no,ptc_ptname,rrc_remarks,mh_code,us_code,dmc_slno,ird_date) VALUES(@i,@p,@n,@r,@h,@u,@d,@t)",
                "i", ipno, "p", dto.PT_NO, "n", ptname, "r", remarks, "h", dto.IPC_MHCODE, "u", dto.US_CODE, "d", dto.DMC_SLNO, "t", dto.IRD_DATE) = 1
        End Function
    End Class
End Namespace
