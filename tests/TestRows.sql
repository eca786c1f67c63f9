-- The tests' own rows. Counter T1 works a day ahead of today; pharmacy PH1 of head office HO1.
INSERT INTO PH_COUNTER (PHC_COUNTER, PHD_WDATE) VALUES ('T1', date('now', 'localtime', '+1 days'));
INSERT INTO PH_PARAM (HO_CODE, PH_CODE, PHC_PRIORAPPR_WITHOUTSTOCK) VALUES ('HO1', 'PH1', 'N');
INSERT INTO INSURANCE (IN_CODE, INC_DESC) VALUES ('INS1', 'Alpha Insurance'), ('INS2', 'Beta Insurance');
INSERT INTO CUSTOMER (CU_CODE, CUC_NAME) VALUES ('CUS1', 'Alpha Payer LLC');
INSERT INTO DOCTOR (DO_CODE, DOC_NAME) VALUES ('DR1', 'Test Doctor');
INSERT INTO PATIENT (PT_NO, PTC_PTNAME, EMIRATESID) VALUES
    ('TP000001', 'Test Patient One', '784-2000-1111111-1'), ('TP000002', 'Test Patient Two', '784-2000-2222222-2');
INSERT INTO ICD_MASTER (DIA_CODE, ICC_DESC) VALUES ('A01', 'First disease'), ('B02', 'Second disease'), ('C03', 'Third disease');
INSERT INTO MOLECULE (MC_CODE, MCC_ALIAS) VALUES ('MC1', 'Generic One');
INSERT INTO ITEM (IT_CODE, ITC_DESC, MC_CODE) VALUES ('ITA', 'Medicine A 10mg', 'MC1'), ('ITB', 'Medicine B 20mg', 'MC1');
INSERT INTO ERX (DR_SLNO, ERXUPID, ERXREFNO, PH_CODE, PT_NO, MEMBERID, DO_CODE, IN_CODE, TRANSDATE, DRD_DATE, CURRENT_STAT, DRC_CANCEL) VALUES
    (11, 1101, '2000011', 'PH1', 'TP000001', 'MEM-11', 'DR1', 'INS1', datetime('now', 'localtime'), '2026-01-02', 'Send P.A. Req.', 'N'),
    (12, 1102, '2000012', 'PH1', 'TP000002', 'MEM-12', 'DR1', 'INS2', datetime('now', 'localtime', '-1 days'), '2026-01-02', 'Download eRx', 'N'),
    (13, 1103, '2000013', 'PH1', 'TP000002', 'MEM-12', 'DR1', 'INS2', datetime('now', 'localtime', '-2 days'), '2026-01-02', 'Update Dispense', 'N'),
    (14, 1104, '2000014', 'PH1', 'TP000002', 'MEM-12', 'DR1', 'INS2', datetime('now', 'localtime', '-3 days'), '2026-01-02', 'Waiting for Auth', 'N'),
    (15, 1105, '2000015', 'PH1', 'TP000002', 'MEM-12', 'DR1', 'INS2', datetime('now', 'localtime', '-4 days'), '2026-01-02', 'Bill Now', 'N'),
    (16, 1106, '2000016', 'PH1', 'TP000002', 'MEM-12', 'DR1', 'INS2', datetime('now', 'localtime', '-1 days'), '2026-01-02', 'Cancelled', 'Y'),
    (17, 1107, '2000017', 'PH1', 'TP000002', 'MEM-12', 'DR1', 'INS2', datetime('now', 'localtime', '-10 days'), '2026-01-02', 'Send P.A. Req.', 'N'),
    (18, 1108, '2000018', 'PH2', 'TP000002', 'MEM-12', 'DR1', 'INS2', datetime('now', 'localtime'), '2026-01-02', 'Send P.A. Req.', 'N'),
    (19, 1109, '2000019', 'PH1', 'TP000002', 'MEM-19', 'DR1', 'INS1', datetime('now', 'localtime', '-1 days'), '2026-01-02', 'Send P.A. Req.', 'N'),
    (20, 1110, '2000020', 'PH2', 'TP000002', 'MEM-20', 'DR1', 'INS1', datetime('now', 'localtime'), '2026-01-02', 'Send P.A. Req.', 'N');
INSERT INTO ERX_DIAGNOSIS (DR_SLNO, DIA_CODE, DIA_TYPE) VALUES (11, 'A01', 1), (11, 'B02', 2), (19, 'A01', 1), (19, 'B02', 2), (20, 'C03', 2);
INSERT INTO ERX_MEDICINE (DR_SLNO, IT_CODE, ACT_CODE, DRN_QTY, ITN_RATE, PTN_DISPER, DOSAGE, DURATION, DAYS) VALUES
    (11, 'ITA', 'ACT-A', 10, 2.5, 0, 'twice a day', '5 days', 5),
    (19, 'ITA', 'ACT-A', 10, 2.5, 0, 'twice a day', '5 days', 5),
    (19, 'ITB', 'ACT-B', 20, 0, 0, 'once a day', '10 days', 10),
    (12, 'ITB', 'ACT-B', 20, 0, 0, 'once a day', '10 days', 10),
    (20, 'ITA', 'ACT-A', 10, 2.5, 0, 'twice a day', '5 days', 5);
INSERT INTO PRIORAUTH_MAST (DR_SLNO, CU_CODE) VALUES (11, 'CUS1');
INSERT INTO PATIENT_ALLERGY (PT_NO, MEDDESC, GEN_DESC, OTHERALLERGY) VALUES ('TP000001', 'Penicillin V 250mg', 'Phenoxymethylpenicillin', 'Dust');
-- A credit bill of 2000013 whose medicine came back, and a cash bill of 2000015 whose did not.
INSERT INTO BILL_MAST (BMC_SLNO, BM_NO, BMC_TYPE, BMD_DATE, PT_NO, HOC_PTNAME, ERXREFNO, BMN_NETAMT) VALUES
    (31, 'CR-13', 'CREDIT', datetime('now', 'localtime', '-2 days'), 'TP000002', 'Test Patient Two', '2000013', 12.5),
    (32, 'CS-15', 'CASH', datetime('now', 'localtime', '-4 days'), 'TP000002', 'Test Patient Two', '2000015', 40);
INSERT INTO BILL_DETAIL (BMC_SLNO, IT_CODE, BDN_QTY) VALUES (31, 'ITA', 5), (32, 'ITB', 10);
INSERT INTO BILL_RETURN (BMC_SLNO, IT_CODE, BRN_QTY) VALUES (31, 'ITA', 5);
