-- Update step 18 of the installer (Installer.Update), run in master: brings the shop database to 2011.1.2.
UPDATE [TORRAVAN].[dbo].[WERSJA] SET NR_WERSJI = '2011.1.2'
