-- Part of the SQL Server stand-in: the system tables of SQL Server's master database that the
-- project's own SQL reads, as views over MariaDB's information_schema (run in master by db.sh).
-- sysdatabases: one row a database (name, dbid), as the installer reads it
-- (SELECT dbid FROM [master].[dbo].[sysdatabases] WHERE name='TORRAVAN').
-- sysobjects: one row a table, view or procedure of master (name, id, xtype U, V or P), as the
-- master objects tool reads it to test a login (SELECT * FROM [master].[dbo].[sysobjects]).
CREATE OR REPLACE VIEW sysdatabases AS
    SELECT s.SCHEMA_NAME AS name, CAST(ROW_NUMBER() OVER (ORDER BY s.SCHEMA_NAME) AS INT) AS dbid
    FROM information_schema.SCHEMATA s;
CREATE OR REPLACE VIEW sysobjects AS
    SELECT o.name, CAST(ROW_NUMBER() OVER (ORDER BY o.name) AS INT) AS id, o.xtype FROM (
        SELECT t.TABLE_NAME AS name, CASE t.TABLE_TYPE WHEN 'VIEW' THEN 'V' ELSE 'U' END AS xtype
        FROM information_schema.TABLES t WHERE t.TABLE_SCHEMA = 'master'
        UNION ALL
        SELECT r.ROUTINE_NAME, 'P' FROM information_schema.ROUTINES r WHERE r.ROUTINE_SCHEMA = 'master') o;
