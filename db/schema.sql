-- IP Receipt Entry: the tables and columns its classes read and write, and the plainest master rows.
-- Load into an empty database: psql -v ON_ERROR_STOP=1 -f db/schema.sql

-- Hospital and its settings (Y/N flags; panlimit: PAN needed from this payable; cashlimit: cash per admission, 0 = none)
CREATE TABLE mhospital (
    mh_code varchar(10) PRIMARY KEY,
    mhc_name varchar(100) NOT NULL,
    mhn_decimal int NOT NULL DEFAULT 2,
    mhc_usercashshift char(1) NOT NULL DEFAULT 'N',
    mhc_digitalbill char(1) NOT NULL DEFAULT 'N',
    mhc_cardexpdt char(1) NOT NULL DEFAULT 'N',
    mhc_cashclose char(1) NOT NULL DEFAULT 'N',
    mhc_pastrydue char(1) NOT NULL DEFAULT 'N',
    mhc_dispassissuereq char(1) NOT NULL DEFAULT 'N',
    mhn_panlimit numeric(12,2) NOT NULL DEFAULT 0,
    mhn_cashlimit numeric(12,2) NOT NULL DEFAULT 0
);
CREATE TABLE mcounter (cn_code varchar(10) PRIMARY KEY, cnc_desc varchar(50), cnn_lastrcptno int NOT NULL DEFAULT 0);
CREATE TABLE muser (us_code varchar(10) PRIMARY KEY, usc_name varchar(50) NOT NULL);
CREATE TABLE muserrights (
    us_code varchar(10) REFERENCES muser, mh_code varchar(10) REFERENCES mhospital, urc_module varchar(10), urc_form varchar(30),
    urb_add boolean NOT NULL DEFAULT false, urb_delete boolean NOT NULL DEFAULT false
);
CREATE TABLE musermenu (us_code varchar(10) REFERENCES muser, mh_code varchar(10) REFERENCES mhospital, cmenu_module varchar(10), cmenu_uniqueid varchar(50));
CREATE TABLE mauthority (da_code varchar(10) PRIMARY KEY, dac_desc varchar(50) NOT NULL);
CREATE TABLE mcategory (dc_code varchar(10) PRIMARY KEY, dcc_desc varchar(50) NOT NULL);
CREATE TABLE mbank (bkc_code varchar(10) PRIMARY KEY, bkc_desc varchar(50) NOT NULL);
-- bpc_type: B bank transfer, D deposit
CREATE TABLE mbankpaytype (bp_code varchar(10) PRIMARY KEY, bpc_paytypes varchar(50) NOT NULL, bpc_type char(1) NOT NULL);
CREATE TABLE mswipemachine (sw_code varchar(10) PRIMARY KEY, swc_desc varchar(50) NOT NULL, bkc_code varchar(10) NOT NULL REFERENCES mbank);

CREATE TABLE patient (
    pt_no varchar(20) PRIMARY KEY, sac_alias varchar(10), ptc_ptname varchar(100) NOT NULL, ptc_mobile varchar(20), ptc_email varchar(100)
);
CREATE TABLE ipadmission (ip_no varchar(20) PRIMARY KEY, pt_no varchar(20) NOT NULL REFERENCES patient, mh_code varchar(10) REFERENCES mhospital);
-- Discharge bills: dm_no six digits, dmc_type C cash / R credit. Payable = net - advance - credit-party advance - credit.
CREATE TABLE dischargebill (
    dmc_slno varchar(20) PRIMARY KEY,
    dm_no varchar(6) NOT NULL,
    dmc_type char(1) NOT NULL,
    dmd_date timestamp NOT NULL,
    ip_no varchar(20) NOT NULL REFERENCES ipadmission,
    dmn_netamt numeric(12,2) NOT NULL DEFAULT 0,
    dmn_salestax numeric(12,2) NOT NULL DEFAULT 0,
    dmn_cess numeric(12,2) NOT NULL DEFAULT 0,
    dmn_advance numeric(12,2) NOT NULL DEFAULT 0,
    dmn_advancecr numeric(12,2) NOT NULL DEFAULT 0,
    dmn_credit numeric(12,2) NOT NULL DEFAULT 0,
    dmc_detmodified char(1) NOT NULL DEFAULT 'N'
);
CREATE TABLE ipadvance (
    ar_slno varchar(20) PRIMARY KEY, ar_no varchar(6) NOT NULL, arc_type char(1) NOT NULL DEFAULT 'A', ard_date timestamp NOT NULL,
    ip_no varchar(20) NOT NULL REFERENCES ipadmission, arn_amount numeric(12,2) NOT NULL DEFAULT 0
);

-- Receipts: one column per ReceiptEntryDto field (but trc_*/trn_*). dmc_slno: the bill's, or the advance's when dmc_type = 'A'.
-- irn_amount/cheque/card/neft are taken, irn_balance/refcheq/refcard paid back. irc_cancel 'C': cancelled.
CREATE SEQUENCE ircslno_seq;
CREATE TABLE ipreceipt (
    irc_slno varchar(20) PRIMARY KEY, ir_no varchar(10) NOT NULL, irc_close varchar(1), irc_finyear varchar(10),
    dmc_type varchar(1) NOT NULL, dmc_slno varchar(20) NOT NULL, ip_no varchar(20), pt_no varchar(20), us_code varchar(10), cn_code varchar(10),
    ipc_mhcode varchar(10), ipc_ent varchar(1), da_code varchar(10), dc_code varchar(10), sw_code varchar(10), bp_code varchar(10),
    irc_desc varchar(200), irc_chqno varchar(20), irc_accno varchar(30), irc_bank varchar(50), irc_cardno varchar(30), irc_cardname varchar(50),
    irc_ccauthcode varchar(20), irc_cardappcode varchar(20), irc_refchqno varchar(20), irc_refaccno varchar(30), irc_refbank varchar(50),
    irc_refcardno varchar(30), irc_refcardname varchar(50), irc_refccauthcode varchar(20), irc_banktranstype varchar(1), irc_hosbkccode varchar(10),
    irc_neftrefno varchar(30), irc_cancel varchar(1), irc_cancelreason varchar(200), irc_patient varchar(1), irc_pan varchar(20),
    irn_total numeric(12,2) NOT NULL DEFAULT 0, irn_discount numeric(12,2) NOT NULL DEFAULT 0, irn_amount numeric(12,2) NOT NULL DEFAULT 0,
    irn_cheque numeric(12,2) NOT NULL DEFAULT 0, irn_card numeric(12,2) NOT NULL DEFAULT 0, irn_neft numeric(12,2) NOT NULL DEFAULT 0,
    irn_balance numeric(12,2) NOT NULL DEFAULT 0, irn_refcheq numeric(12,2) NOT NULL DEFAULT 0, irn_refcard numeric(12,2) NOT NULL DEFAULT 0,
    irn_saletax numeric(12,2) NOT NULL DEFAULT 0, irn_cess numeric(12,2) NOT NULL DEFAULT 0, irn_saletaxcoll numeric(12,2) NOT NULL DEFAULT 0,
    irn_cesscoll numeric(12,2) NOT NULL DEFAULT 0, irn_collected numeric(12,2) NOT NULL DEFAULT 0, irn_outstand numeric(12,2) NOT NULL DEFAULT 0,
    irn_adjpaid numeric(12,2) NOT NULL DEFAULT 0, irn_adjrecv numeric(12,2) NOT NULL DEFAULT 0,
    ird_date timestamp NOT NULL, ird_chqdate timestamp, ird_cardexpdt timestamp, ird_neftdate timestamp, ird_refchqdt timestamp, ird_refcardexpdt timestamp
);

-- Edit locks: one row per record and web session; trn_type IPRD/IPRA receipt on a bill/advance, DBED discharge bill editing.
CREATE TABLE tracklog (
    trc_pkslno varchar(20) NOT NULL, trn_type varchar(10) NOT NULL, trc_machine varchar(50), trc_eduscode varchar(10), trc_osuser varchar(50),
    trc_websessionid varchar(100), trn_orasid varchar(20), trn_oraserial varchar(20), trd_date timestamp NOT NULL DEFAULT now()
);
-- Cash closes: a close covers the user's (or counter's) receipts made up to ccd_date.
CREATE TABLE cashclose (us_code varchar(10), cn_code varchar(10), mh_code varchar(10), ccd_date timestamp NOT NULL);
CREATE TABLE ipcreditnote (crn_slno varchar(20) PRIMARY KEY, dmc_slno varchar(20) NOT NULL, crn_amount numeric(12,2) NOT NULL DEFAULT 0);
CREATE TABLE usershift (us_code varchar(10) NOT NULL, mh_code varchar(10) NOT NULL, usd_start timestamp NOT NULL, usd_end timestamp);
-- Patient release (pass) requests
CREATE TABLE releasereq (
    ip_no varchar(20) NOT NULL, pt_no varchar(20), ptc_ptname varchar(100), rrc_remarks varchar(500), mh_code varchar(10), us_code varchar(10),
    dmc_slno varchar(20), ird_date timestamp
);
-- Dues: pdc_type P diet (pastry) due of the admission, G other dues of the patient; unpaid = pdn_amount - pdn_paid
CREATE TABLE patientdue (
    pt_no varchar(20) NOT NULL, ip_no varchar(20), mh_code varchar(10) NOT NULL, pdc_type char(1) NOT NULL DEFAULT 'G',
    pdn_amount numeric(12,2) NOT NULL DEFAULT 0, pdn_paid numeric(12,2) NOT NULL DEFAULT 0
);

INSERT INTO mhospital (mh_code, mhc_name) VALUES ('H01', 'General Hospital');
INSERT INTO mcounter VALUES ('C01', 'IP Counter 1', 0);
INSERT INTO muser VALUES ('U001', 'Cashier');
INSERT INTO muserrights VALUES ('U001', 'H01', 'IP', 'RECEIPTENTRY', true, true);
INSERT INTO musermenu VALUES ('U001', 'H01', 'IP', 'ALLOW_PATIENT_RECEIPT'), ('U001', 'H01', 'IP', 'ALLOW_RECEIPTENTRY_DELETE');
INSERT INTO mauthority VALUES ('DA1', 'Medical Superintendent'), ('DA2', 'Administrator');
INSERT INTO mcategory VALUES ('DC1', 'Staff'), ('DC2', 'Senior Citizen');
INSERT INTO mbank VALUES ('BK1', 'State Bank'), ('BK2', 'City Bank');
INSERT INTO mbankpaytype VALUES ('BP1', 'NEFT', 'B'), ('BP2', 'RTGS', 'B'), ('BP3', 'Cash Deposit', 'D');
INSERT INTO mswipemachine VALUES ('SW1', 'Counter 1 Card Machine', 'BK1'), ('SW2', 'Counter 2 Card Machine', 'BK2');
