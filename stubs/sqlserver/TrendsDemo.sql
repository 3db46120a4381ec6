-- The sample catalog TrendsDemo's own database, as the SQL Server stand-in makes it on first start.
CREATE TABLE SYS_INFO (SYSI_DATABASE_PATH TEXT COLLATE NOCASE);
INSERT INTO SYS_INFO VALUES ('/tmp/CYBELIO/TrendsDemo');
