-- The sample catalog ActivityDemo's own database, as the SQL Server stand-in makes it on first start.
CREATE TABLE SYS_INFO (SYSI_DATABASE_PATH TEXT COLLATE NOCASE);
INSERT INTO SYS_INFO VALUES ('/tmp/CYBELIO/ActivityDemo');
