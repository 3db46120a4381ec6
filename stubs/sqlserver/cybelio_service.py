"""Stand-in for the CYBELIO service, the server program that works the requests that clients queue
in CYBELIOService's REQUESTS table (it commands other machines, so it is not rebuilt here).

It picks up each new request (REQ_COMPLETE -1 becomes 0), raises its REQ_PERCENT a step a second
and ends it at 100 with REQ_COMPLETE 1. A restore request (RQID_TYPE 1102 local, 1103 offsite)
whose DISK_AUTOINC_KEY is not a backup in diskbackup fails: REQ_COMPLETE 1 below 100. So does a
lockdown request (9021 notice, 9023 command, 9022 release) whose CAT_AUTOINC_KEY is not a catalog.
sqlserver.py starts it with the server.
"""
import sqlite3, time

STEP = 25


def work(path, pause=1.0):
    db = sqlite3.connect(path, timeout=10, isolation_level=None)
    while True:
        db.execute("UPDATE REQUESTS SET REQ_COMPLETE = 0, REQ_PERCENT = 0 WHERE REQ_COMPLETE = -1")
        time.sleep(pause)
        for key, kind, disk, cat, percent in db.execute(
                "SELECT REQ_AUTOINC_KEY, RQID_TYPE, DISK_AUTOINC_KEY, CAT_AUTOINC_KEY, REQ_PERCENT FROM REQUESTS WHERE REQ_COMPLETE = 0").fetchall():
            known = db.execute("SELECT COUNT(*) FROM diskbackup WHERE DISK_AUTOINC_KEY = ?", (disk,)).fetchone()[0]
            catalog = db.execute("SELECT COUNT(*) FROM CATALOGS WHERE CAT_AUTOINC_KEY = ?", (cat,)).fetchone()[0]
            if kind in (1102, 1103) and not known or kind in (9021, 9022, 9023) and not catalog:
                db.execute("UPDATE REQUESTS SET REQ_COMPLETE = 1 WHERE REQ_AUTOINC_KEY = ?", (key,))
            else:
                percent = min(100, percent + STEP)
                db.execute("UPDATE REQUESTS SET REQ_PERCENT = ?, REQ_COMPLETE = ? WHERE REQ_AUTOINC_KEY = ?",
                           (percent, 1 if percent == 100 else 0, key))
