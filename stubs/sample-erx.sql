-- Stand-in data: a few eRx as the payers' exchange would deliver them, with the masters they need.
-- Loaded into a new database by host/start.sh; dates are relative to the day the database is made.
INSERT INTO PH_COUNTER (PHC_COUNTER, PHD_WDATE) VALUES ('C1', date('now', 'localtime'));
INSERT INTO PH_PARAM (HO_CODE, PH_CODE, PHC_PRIORAPPR_WITHOUTSTOCK) VALUES ('HO01', 'PH01', 'N');
INSERT INTO INSURANCE (IN_CODE, INC_DESC) VALUES ('DAMAN', 'Daman National Health'), ('NAS', 'NAS Administration'), ('THIQA', 'Thiqa');
INSERT INTO CUSTOMER (CU_CODE, CUC_NAME) VALUES ('CU01', 'Daman National Health Insurance'), ('CU02', 'NAS Administration Services');
INSERT INTO DOCTOR (DO_CODE, DOC_NAME) VALUES ('D001', 'Ahmed Saleh'), ('D002', 'Maria Thomas');
INSERT INTO PATIENT (PT_NO, PTC_PTNAME, EMIRATESID) VALUES
    ('PT000101', 'Fatima Al Mansoori', '784-1985-1234567-1'),
    ('PT000102', 'John Mathew', '784-1990-7654321-2'),
    ('PT000103', 'Aisha Khan', '784-1978-5556667-3');
INSERT INTO ICD_MASTER (DIA_CODE, ICC_DESC) VALUES
    ('J06.9', 'Acute upper respiratory infection, unspecified'),
    ('E11.9', 'Type 2 diabetes mellitus without complications'),
    ('I10', 'Essential (primary) hypertension'),
    ('R50.9', 'Fever, unspecified');
INSERT INTO MOLECULE (MC_CODE, MCC_ALIAS) VALUES ('M01', 'Paracetamol'), ('M02', 'Metformin'), ('M03', 'Amlodipine');
INSERT INTO ITEM (IT_CODE, ITC_DESC, MC_CODE) VALUES
    ('IT001', 'Panadol 500mg Tablets', 'M01'), ('IT002', 'Glucophage 500mg Tablets', 'M02'), ('IT003', 'Norvasc 5mg Tablets', 'M03');
INSERT INTO ERX (DR_SLNO, ERXUPID, ERXREFNO, PH_CODE, PT_NO, MEMBERID, DO_CODE, IN_CODE, TRANSDATE, DRD_DATE, CURRENT_STAT, DRC_CANCEL) VALUES
    (1, 501, '1000001', 'PH01', 'PT000101', 'DM-2201', 'D001', 'DAMAN', datetime('now', 'localtime', '-1 hours'), date('now', 'localtime'), 'Send P.A. Req.', 'N'),
    (2, 502, '1000002', 'PH01', 'PT000102', 'NAS-3302', 'D002', 'NAS', datetime('now', 'localtime', '-1 days'), date('now', 'localtime', '-1 days'), 'Waiting for Auth', 'N'),
    (3, 503, '1000003', 'PH01', 'PT000103', 'TQ-4403', 'D001', 'THIQA', datetime('now', 'localtime', '-2 days'), date('now', 'localtime', '-2 days'), 'Download eRx', 'N'),
    (4, 504, '1000004', 'PH01', 'PT000101', 'DM-2201', 'D002', 'DAMAN', datetime('now', 'localtime', '-3 days'), date('now', 'localtime', '-3 days'), 'Update Dispense', 'N'),
    (5, 505, '1000005', 'PH01', 'PT000102', 'NAS-3302', 'D001', 'NAS', datetime('now', 'localtime', '-4 days'), date('now', 'localtime', '-4 days'), 'Bill Now', 'N'),
    (6, 506, '1000006', 'PH01', 'PT000103', 'TQ-4403', 'D002', 'THIQA', datetime('now', 'localtime', '-2 days'), date('now', 'localtime', '-2 days'), 'Cancelled', 'Y');
INSERT INTO ERX_DIAGNOSIS (DR_SLNO, DIA_CODE, DIA_TYPE) VALUES
    (1, 'J06.9', 1), (1, 'R50.9', 2), (2, 'E11.9', 1), (3, 'I10', 1), (4, 'J06.9', 1), (5, 'E11.9', 1), (6, 'I10', 1);
INSERT INTO ERX_MEDICINE (DR_SLNO, IT_CODE, ACT_CODE, DRN_QTY, ITN_RATE, PTN_DISPER, DOSAGE, DURATION, DAYS) VALUES
    (1, 'IT001', '0000-000001-001', 20, 1.5, 0, '1 tablet 3 times a day', '5 days', 5),
    (2, 'IT002', '0000-000002-001', 60, 0.9, 10, '1 tablet twice a day', '30 days', 30),
    (3, 'IT003', '0000-000003-001', 30, 2.25, 0, '1 tablet once a day', '30 days', 30),
    (4, 'IT001', '0000-000001-001', 10, 1.5, 0, '1 tablet when needed', '5 days', 5),
    (5, 'IT002', '0000-000002-001', 60, 0, 10, '1 tablet twice a day', '30 days', 30);
INSERT INTO PRIORAUTH_MAST (DR_SLNO, CU_CODE) VALUES (1, 'CU01'), (2, 'CU02'), (4, 'CU01'), (5, 'CU02');
INSERT INTO PATIENT_ALLERGY (PT_NO, MEDDESC, GEN_DESC, OTHERALLERGY) VALUES
    ('PT000101', 'Augmentin 625mg Tablets', 'Amoxicillin + Clavulanic acid', 'Peanuts');
INSERT INTO BILL_MAST (BMC_SLNO, BM_NO, BMC_TYPE, BMD_DATE, PT_NO, HOC_PTNAME, ERXREFNO, BMN_NETAMT) VALUES
    (1, 'CB-0001', 'CREDIT', datetime('now', 'localtime', '-3 days'), 'PT000101', 'Fatima Al Mansoori', '1000004', 15);
INSERT INTO BILL_DETAIL (BMC_SLNO, IT_CODE, BDN_QTY) VALUES (1, 'IT001', 10);
