-- Pain assessment database (SQLite). Dates are stored as ISO 8601 text ('yyyy-MM-dd HH:mm:ss', seconds may carry a fraction).

-- Owned by other modules of the hospital system; this page only reads them.
CREATE TABLE PATIENT (
    PTC_PTNO   TEXT PRIMARY KEY,
    PTC_PTNAME TEXT
);

CREATE TABLE DOCTOR (
    DOC_CODE     TEXT PRIMARY KEY,
    DOC_NAME     TEXT,
    DT_CODE      TEXT,
    LOAD_HISTORY TEXT            -- 'Y': a new assessment starts with the previous one's sites
);

CREATE TABLE IP_ADMISSION (
    IP_NO      TEXT PRIMARY KEY,
    PTC_PTNO   TEXT,
    DOC_CODE   TEXT,
    ADMIT_DATE DATETIME
);

CREATE TABLE CAREDESK_SETTINGS (
    HO_CODE   TEXT PRIMARY KEY,
    PAINSCALE TEXT               -- 'U': scores 0-10, anything else: the even scores
);

-- The characters of pain that the Character list offers.
CREATE TABLE PAIN_CHARACTER (
    NCH_CODE INTEGER PRIMARY KEY,
    NCH_DESC TEXT NOT NULL
);

INSERT INTO PAIN_CHARACTER (NCH_CODE, NCH_DESC) VALUES
    (1, 'Aching'), (2, 'Burning'), (3, 'Cramping'), (4, 'Dull'), (5, 'Pressure'),
    (6, 'Sharp'), (7, 'Shooting'), (8, 'Stabbing'), (9, 'Throbbing'), (10, 'Tingling');

-- ER assessments (NA_TYPE 'ERASSESSMENT'), NA_CODE numbering them within the visit.
CREATE TABLE NURSE_ASSESSMENT (
    NA_SLNO      INTEGER PRIMARY KEY AUTOINCREMENT,
    NA_CODE      INTEGER NOT NULL,
    NA_TYPE      TEXT NOT NULL,
    PTC_PTNO     TEXT NOT NULL,
    VS_SLNO      TEXT NOT NULL,
    VISIT_DATE   DATETIME,
    VISIT_STATUS TEXT,
    HO_CODE      TEXT,
    DOC_CODE     TEXT,
    US_CODE      TEXT,
    ENT_DATE     DATETIME NOT NULL,
    EDIT_DATE    DATETIME,
    PAIN         TEXT,           -- 'Y', 'N' or ''
    PAIN_SCORE   TEXT            -- '0' to '10'
);

CREATE TABLE NURSE_PAIN (
    NA_SLNO      INTEGER NOT NULL REFERENCES NURSE_ASSESSMENT (NA_SLNO),
    NP_SLNO      INTEGER NOT NULL,
    NP_LOCATION  TEXT,
    NP_INTENSITY INTEGER,
    NP_FREQ      TEXT,
    NP_DURATION  TEXT,
    NCH_CODE     INTEGER,
    NP_RADIATION TEXT,
    PRIMARY KEY (NA_SLNO, NP_SLNO)
);

-- Inpatient (nurse station) entries, IPN_CNT numbering them within the admission.
CREATE TABLE IP_NURSE_ASSESSMENT (
    IPN_SLNO      INTEGER PRIMARY KEY AUTOINCREMENT,
    IPN_CNT       INTEGER NOT NULL,
    IP_NO         TEXT NOT NULL,
    PTC_PTNO      TEXT NOT NULL,
    HO_CODE       TEXT,
    DOC_CODE      TEXT,
    US_CODE       TEXT,
    IPD_ENTDATE   DATETIME NOT NULL,
    IPC_PAIN      TEXT,
    IPN_PAINSCORE TEXT
);

CREATE TABLE IP_NURSE_PAIN (
    IPN_SLNO      INTEGER NOT NULL REFERENCES IP_NURSE_ASSESSMENT (IPN_SLNO),
    IPN_ORDER     INTEGER NOT NULL,
    IPN_CNT       INTEGER,       -- the entry in which the site was first recorded
    IPC_LOCATION  TEXT,
    IPC_INTENSITY INTEGER,
    IPC_FREQUENCY TEXT,
    IPC_DURATION  TEXT,
    NCH_CODE      INTEGER,
    IPC_RADIATION TEXT,
    US_CODE       TEXT,
    PRIMARY KEY (IPN_SLNO, IPN_ORDER)
);
