-- Update step 2 of the installer (Installer.Update), run in master: brings the shop database to 2008.1.2.
UPDATE [TORRAVAN].[dbo].[WERSJA] SET NR_WERSJI = '2008.1.2'
