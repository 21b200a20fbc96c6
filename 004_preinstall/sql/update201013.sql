-- Update step 15 of the installer (Installer.Update), run in master: brings the shop database to 2010.1.3.
UPDATE [TORRAVAN].[dbo].[WERSJA] SET NR_WERSJI = '2010.1.3'
