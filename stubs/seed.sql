-- Stand-in data of the hospital system's other modules (patients, doctors with their settings,
-- ER visits, inpatient admissions, care-desk settings), loaded after src/App_Data/Schema.sql.
INSERT INTO PATIENT (PTC_PTNO, PTC_PTNAME) VALUES
    ('P1001', 'Asha Menon'), ('P1002', 'Ravi Kumar'), ('P1003', 'Leela Das'),
    ('P2001', 'Joseph Thomas'), ('P2002', 'Mary George');

-- D02 starts each new assessment with the patient's previous sites.
INSERT INTO DOCTOR (DOC_CODE, DOC_NAME, DT_CODE, LOAD_HISTORY) VALUES
    ('D01', 'Dr. Anil Nair', 'EMR', 'N'), ('D02', 'Dr. Sara Paul', 'EMR', 'Y'), ('D03', 'Dr. Vinod Iyer', 'MED', 'N');

INSERT INTO CAREDESK_SETTINGS (HO_CODE, PAINSCALE) VALUES ('H1', 'U'), ('H2', 'E');

INSERT INTO IP_ADMISSION (IP_NO, PTC_PTNO, DOC_CODE, ADMIT_DATE) VALUES
    ('IP5001', 'P2001', 'D03', '2026-12-10 09:00:00'), ('IP5002', 'P2002', 'D03', '2026-12-12 11:30:00');

-- ER visit V1001 of P1001 with a saved assessment, and P1003's earlier visit V1003 with one.
-- Visit V1002 of P1002 has none.
INSERT INTO NURSE_ASSESSMENT (NA_SLNO, NA_CODE, NA_TYPE, PTC_PTNO, VS_SLNO, VISIT_DATE, VISIT_STATUS, HO_CODE, DOC_CODE, US_CODE, ENT_DATE, PAIN, PAIN_SCORE) VALUES
    (1, 1, 'ERASSESSMENT', 'P1001', 'V1001', '2026-12-14 00:00:00', 'O', 'H1', 'D01', 'N01', '2026-12-14 10:15:00', 'Y', '6'),
    (2, 1, 'ERASSESSMENT', 'P1003', 'V1003', '2026-12-01 00:00:00', 'C', 'H1', 'D02', 'N01', '2026-12-01 16:40:00', 'Y', '4');

INSERT INTO NURSE_PAIN (NA_SLNO, NP_SLNO, NP_LOCATION, NP_INTENSITY, NP_FREQ, NP_DURATION, NCH_CODE, NP_RADIATION) VALUES
    (1, 1, 'Lower back', 6, 'Constant', '2 days', 1, 'Left leg'),
    (1, 2, 'Head', 3, 'Intermittent', '5 hours', 9, ''),
    (2, 1, 'Right knee', 4, 'On walking', '1 week', 6, 'Ankle');

-- Admission IP5001 with a saved entry; IP5002 has none.
INSERT INTO IP_NURSE_ASSESSMENT (IPN_SLNO, IPN_CNT, IP_NO, PTC_PTNO, HO_CODE, DOC_CODE, US_CODE, IPD_ENTDATE, IPC_PAIN, IPN_PAINSCORE) VALUES
    (1, 1, 'IP5001', 'P2001', 'H1', 'D03', 'N02', '2026-12-11 08:00:00', 'Y', '8');

INSERT INTO IP_NURSE_PAIN (IPN_SLNO, IPN_ORDER, IPN_CNT, IPC_LOCATION, IPC_INTENSITY, IPC_FREQUENCY, IPC_DURATION, NCH_CODE, IPC_RADIATION, US_CODE) VALUES
    (1, 1, 1, 'Abdomen', 8, 'Constant', '1 day', 3, 'Back', 'N02');
