-- Stand-in for the hospital system's master data (hospital, outlets, stores, users, items, batches): sample rows only.

INSERT INTO hospital (MH_CODE, MHC_DESC, MHN_DECIMAL, MHN_INVDECIMAL) VALUES
    ('H1', 'CITY GENERAL HOSPITAL', 2, 3);

INSERT INTO outlet (OU_CODE, OUC_DESC, OUC_MHCODE) VALUES
    ('OP1', 'Main Pharmacy', 'H1'),
    ('OP2', 'Ward Pharmacy', 'H1');

INSERT INTO store (PS_CODE, PSC_DESC, PSC_OUCODE) VALUES
    ('ST1', 'Main Store', 'OP1'),
    ('ST2', 'Counter Store', 'OP1'),
    ('ST3', 'Ward Store', 'OP2');

INSERT INTO app_user (US_CODE, USC_NAME, USC_MHCODE) VALUES
    ('U1', 'ANITA KUMAR', 'H1'),
    ('U2', 'RAVI DAS', 'H1');

-- U1 may see purchase rates; U2 has no such right.
INSERT INTO user_rights (URC_USCODE, URC_MODULE, URC_RIGHT, URC_MHCODE, URC_PROCESS) VALUES
    ('U1', 'IT', 'REP_SHOW_RATE', 'H1', 'Y');

INSERT INTO item_category (MC_CODE, MCC_DESC) VALUES
    ('MC1', 'TABLETS'),
    ('MC2', 'SYRUPS'),
    ('MC3', 'CAPSULES'),
    ('MC4', 'CONSUMABLES'),
    ('MC5', 'INJECTIONS');

INSERT INTO supplier (SU_CODE, SUC_NAME) VALUES
    ('SU1', 'MEDLINE DISTRIBUTORS');

INSERT INTO tax (TX_CODE, TXC_DESC, TXN_RATE) VALUES
    ('TX1', 'GST 12%', 12);

INSERT INTO item (IT_CODE, ITC_ALIAS, ITC_DESC, ITC_MCCODE, ITC_TYPE, ITC_BREAKABLE, ITN_BREAKQTY,
                  ITN_PACK, ITN_STRIP, ITC_PURTYPE, ITC_MRPTYPE, ITN_PRATE, ITN_MRP, ITC_TXCODE) VALUES
    ('IT001', 'PARA500', 'PARACETAMOL 500MG TAB',  'MC1', 'DRUG',       'Y', 10, 10, 10, 'P', 'P', 12.50, 20.00, 'TX1'),
    ('IT002', 'CEFSYR',  'CEFIXIME SYRUP 50ML',    'MC2', 'DRUG',       'N', 0,  1,  1,  'N', 'N', 45.00, 68.00, 'TX1'),
    ('IT003', 'AMOX250', 'AMOXICILLIN 250MG CAP',  'MC3', 'DRUG',       'Y', 10, 10, 10, 'P', 'P', 30.00, 52.00, 'TX1'),
    ('IT004', 'CANN20',  'IV CANNULA 20G',         'MC4', 'CONSUMABLE', 'N', 0,  1,  1,  'N', 'N', 18.00, 35.00, 'TX1'),
    ('IT005', 'PANTO40', 'PANTOPRAZOLE 40MG TAB',  'MC1', 'DRUG',       'Y', 15, 15, 15, 'P', 'P', 40.00, 75.00, 'TX1'),
    ('IT006', 'INSGLA',  'INSULIN GLARGINE PEN',   'MC5', 'DRUG',       'N', 0,  1,  1,  'N', 'N', 650.00, 890.00, 'TX1');

-- Batches. OP1 owns ST1 and ST2; ST3 belongs to OP2, which OP1 must not see.
-- Batches with no stock: one stocked 10 days ago and one 100 days ago (IT001, IT002), one 10 days ago (IT003).
-- IT006 has no batch at all.
INSERT INTO batch_stock (PHC_ITCODE, PHC_STCODE, PHC_BATCH, PHC_DOCTYPE, PHC_DOCNO, PHC_SLNO, PHD_DOCDT, PHD_EXPDATE,
                         PHN_QTY, PHN_LOOSE, PHN_PRATE, PHN_MRP, PHN_ORGMRP, PHC_SUCODE, PHC_TXCODE,
                         PHN_STRIP, PHN_PACK, PHC_PURTYPE, PHC_MRPTYPE) VALUES
    ('IT001', 'ST1', 'P1001', 'P', 'GRN101', '001', DATE '2026-06-10',   DATE '2028-05-31', 100, 5, 12.50, 20.00, 20.00, 'SU1', 'TX1', 10, 10, 'P', 'P'),
    ('IT001', 'ST2', 'P1002', 'P', 'GRN102', '001', DATE '2026-08-05',   DATE '2028-07-31',  40, 0, 12.75, 20.50, 20.50, 'SU1', 'TX1', 10, 10, 'P', 'P'),
    ('IT001', 'ST1', 'P1003', 'P', 'GRN103', '001', current_date - 10,   DATE '2028-11-30',   0, 0, 13.00, 21.00, 21.00, 'SU1', 'TX1', 10, 10, 'P', 'P'),
    ('IT001', 'ST2', 'P1004', 'P', 'GRN090', '001', current_date - 100,  DATE '2028-02-29',   0, 0, 12.00, 19.50, 19.50, 'SU1', 'TX1', 10, 10, 'P', 'P'),
    ('IT001', 'ST3', 'P1005', 'P', 'GRN201', '001', DATE '2026-07-01',   DATE '2028-06-30',  60, 3, 12.50, 20.00, 20.00, 'SU1', 'TX1', 10, 10, 'P', 'P'),

    ('IT002', 'ST1', 'C2001', 'P', 'GRN101', '002', DATE '2026-06-10',   DATE '2027-12-31',  24, 0, 45.00, 68.00, 68.00, 'SU1', 'TX1', 1, 1, 'N', 'N'),
    ('IT002', 'ST2', 'C2002', 'P', 'GRN102', '002', DATE '2026-08-05',   DATE '2028-01-31',  12, 0, 46.00, 70.00, 70.00, 'SU1', 'TX1', 1, 1, 'N', 'N'),
    ('IT002', 'ST1', 'C2003', 'P', 'GRN103', '002', current_date - 10,   DATE '2028-09-30',   0, 0, 47.00, 72.00, 72.00, 'SU1', 'TX1', 1, 1, 'N', 'N'),
    ('IT002', 'ST1', 'C2004', 'P', 'GRN090', '002', current_date - 100,  DATE '2027-10-31',   0, 0, 44.00, 66.00, 66.00, 'SU1', 'TX1', 1, 1, 'N', 'N'),
    ('IT002', 'ST3', 'C2005', 'P', 'GRN201', '002', DATE '2026-07-01',   DATE '2028-03-31',  30, 0, 45.00, 68.00, 68.00, 'SU1', 'TX1', 1, 1, 'N', 'N'),

    ('IT003', 'ST1', 'A3001', 'P', 'GRN101', '003', DATE '2026-06-10',   DATE '2028-04-30',  80, 4, 30.00, 52.00, 52.00, 'SU1', 'TX1', 10, 10, 'P', 'P'),
    ('IT003', 'ST2', 'A3002', 'P', 'GRN102', '003', DATE '2026-08-05',   DATE '2028-08-31',  20, 0, 31.00, 53.00, 53.00, 'SU1', 'TX1', 10, 10, 'P', 'P'),
    ('IT003', 'ST1', 'A3003', 'P', 'GRN103', '003', current_date - 10,   DATE '2028-12-31',   0, 0, 32.00, 54.00, 54.00, 'SU1', 'TX1', 10, 10, 'P', 'P'),

    ('IT004', 'ST1', 'V4001', 'P', 'GRN101', '004', DATE '2026-06-10',   DATE '2029-06-30', 150, 0, 18.00, 35.00, 35.00, 'SU1', 'TX1', 1, 1, 'N', 'N'),
    ('IT004', 'ST2', 'V4002', 'P', 'GRN102', '004', DATE '2026-08-05',   DATE '2029-08-31',  60, 0, 18.50, 35.00, 35.00, 'SU1', 'TX1', 1, 1, 'N', 'N'),

    ('IT005', 'ST1', 'T5001', 'P', 'GRN101', '005', DATE '2026-06-10',   DATE '2028-03-31',  45, 7, 40.00, 75.00, 75.00, 'SU1', 'TX1', 15, 15, 'P', 'P'),
    ('IT005', 'ST2', 'T5002', 'P', 'GRN102', '005', DATE '2026-08-05',   DATE '2028-06-30',  30, 0, 41.00, 76.00, 76.00, 'SU1', 'TX1', 15, 15, 'P', 'P'),
    ('IT005', 'ST1', 'T5003', 'P', 'GRN104', '001', DATE '2026-09-20',   DATE '2028-10-31',  12, 0, 42.00, 78.00, 78.00, 'SU1', 'TX1', 15, 15, 'P', 'P');

-- OP1 has run its monthly process for January 2020: adjustments dated in that month are refused.
INSERT INTO monthly_process (MPC_OUCODE, MPD_MONTH) VALUES
    ('OP1', DATE '2020-01-01');
