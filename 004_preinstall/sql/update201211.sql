-- Update step 20 of the installer (Installer.Update), run in master: brings the shop database to 2012.1.1.
UPDATE [TORRAVAN].[dbo].[WERSJA] SET NR_WERSJI = '2012.1.1'
