-- The CYBELIO service's database, as the SQL Server stand-in makes it on first start: the tables
-- and columns that the server client names, and sample catalogs and backups.
CREATE TABLE CATALOGS (
    CAT_AUTOINC_KEY INTEGER PRIMARY KEY AUTOINCREMENT,
    CAT_NAME TEXT COLLATE NOCASE NOT NULL,
    CAT_FRIENDLY TEXT COLLATE NOCASE,
    CAT_SCHOOL TEXT COLLATE NOCASE,
    PROD_ID INTEGER NOT NULL
);

CREATE TABLE diskbackup (
    DISK_AUTOINC_KEY INTEGER PRIMARY KEY AUTOINCREMENT,
    DISK_NAME TEXT COLLATE NOCASE,
    DISK_DATETIME DATETIME,
    DISK_PATH TEXT COLLATE NOCASE,
    DISK_DESCR TEXT COLLATE NOCASE,
    TYPE_AUTOINC_KEY INTEGER,
    PROD_ID INTEGER,
    CAT_AUTOINC_KEY INTEGER REFERENCES CATALOGS (CAT_AUTOINC_KEY)
);

CREATE TABLE REQUESTS (
    REQ_AUTOINC_KEY INTEGER PRIMARY KEY AUTOINCREMENT,
    RQID_TYPE INTEGER NOT NULL,
    CAT_AUTOINC_KEY INTEGER,
    DISK_AUTOINC_KEY INTEGER,
    REQ_BACKDATE DATETIME,
    REQ_PERCENT INTEGER NOT NULL DEFAULT 0,
    REQ_COMPLETE INTEGER NOT NULL DEFAULT -1
);

-- PROD_ID 1 Activity, 2 Treasury, 3 Trends.
INSERT INTO CATALOGS (CAT_NAME, CAT_FRIENDLY, CAT_SCHOOL, PROD_ID) VALUES
    ('ActivityDemo', 'Demo High School Activity Fund', '0525', 1),
    ('TreasuryDemo', 'Demo District Treasury', '0525', 2),
    ('TrendsDemo', 'Demo District Trends', '0525', 3);

-- TYPE_AUTOINC_KEY 3 Workstation, 4 Monthly, 6 Offsite, 8 Legacy Treasury.
INSERT INTO diskbackup (DISK_NAME, DISK_DATETIME, DISK_PATH, DISK_DESCR, TYPE_AUTOINC_KEY, PROD_ID, CAT_AUTOINC_KEY) VALUES
    ('ActivityDemo_WS_20261201.bak', '2026-12-01 17:30:00', '/var/backups/cybelio/ActivityDemo', 'Workstation backup', 3, 1, 1),
    ('ActivityDemo_WS_20261210.bak', '2026-12-10 17:30:00', '/var/backups/cybelio/ActivityDemo', 'Workstation backup', 3, 1, 1),
    ('ActivityDemo_M_202611.bak', '2026-11-30 23:00:00', '/var/backups/cybelio/ActivityDemo', 'Month-end backup, November', 4, 1, 1),
    ('ActivityDemo_OS_20261207.bak', '2026-12-07 02:00:00', 'offsite/ActivityDemo', 'Offsite copy', 6, 1, 1),
    ('TreasuryDemo_WS_20261211.bak', '2026-12-11 16:45:00', '/var/backups/cybelio/TreasuryDemo', 'Workstation backup', 3, 2, 2),
    ('TreasuryDemo_M_202611.bak', '2026-11-30 23:00:00', '/var/backups/cybelio/TreasuryDemo', 'Month-end backup, November', 4, 2, 2),
    ('TreasuryDemo_OS_20261207.bak', '2026-12-07 02:00:00', 'offsite/TreasuryDemo', 'Offsite copy', 6, 2, 2),
    ('TreasuryDemo_Legacy_2019.bak', '2019-06-30 12:00:00', '/var/backups/cybelio/TreasuryDemo/legacy', 'Legacy Treasury year-end', 8, 2, 2),
    ('TrendsDemo_WS_20261212.bak', '2026-12-12 18:10:00', '/var/backups/cybelio/TrendsDemo', 'Workstation backup', 3, 3, 3),
    ('TrendsDemo_M_202611.bak', '2026-11-30 23:00:00', '/var/backups/cybelio/TrendsDemo', 'Month-end backup, November', 4, 3, 3),
    ('TrendsDemo_OS_20261207.bak', '2026-12-07 02:00:00', 'offsite/TrendsDemo', 'Offsite copy', 6, 3, 3);
