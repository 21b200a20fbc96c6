-- Torravan: master objects, run in the master database by TworzenieMasterObjects (instancje,
-- My.Resources.installscript) through SMO, so batches are split on GO lines.
-- Written for the SQL Server stand-in (MariaDB in sql_mode=MSSQL); it may run again and again.
--
-- TORRAVAN_DBS is the register of the Torravan shop databases on the server: one row per
-- database, by its name. The installer removes the row of the TORRAVAN database when it drops that database
-- (DELETE FROM [master].[dbo].[TORRAVAN_DBS] WHERE nazwa_bazy='TORRAVAN').
-- WAPRODBREG, the register of the databases of the warehouse program that the tool checks,
-- belongs to the warehouse program and is not created here.

CREATE TABLE IF NOT EXISTS [TORRAVAN_DBS] (
    [nazwa_bazy] VARCHAR(128) NOT NULL,
    PRIMARY KEY ([nazwa_bazy])
)
GO
