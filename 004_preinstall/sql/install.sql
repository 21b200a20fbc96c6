-- Torravan shop database: fresh install (tables, default rows, stored procedures).
--
-- How to run:
-- - Run it with the shop database (TORRAVAN) as the current database. The script creates no
--   database and holds no USE: the caller creates the database first (CREATE DATABASE TORRAVAN)
--   and connects to it, or sends CREATE DATABASE / USE TORRAVAN before it.
-- - Batches are split on lines that hold only GO, as SMO does; each batch is one statement.
-- - Sessions run with sql_mode=MSSQL (brackets and double quotes quote names, || concatenates),
--   so string literals use single quotes only. MariaDB runs with lower_case_table_names=1.
-- - Written for the SQL Server stand-in, which hands every batch and procedure call on to
--   MariaDB: a client's parameter named like id_sesji (with the T-SQL at sign) is the procedure
--   parameter id_sesji, output parameters are OUT parameters, result sets are plain SELECTs.
--
-- Inside procedures every column is qualified with its table alias: a parameter shadows a column
-- of the same name (for example id_sesji and SESJE.ID_SESJI).

-- The current database keeps Polish text: tables and procedure parameters created below take
-- this character set.
ALTER DATABASE CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci
GO

-- ---------------------------------------------------------------------------------------------
-- Tables
-- ---------------------------------------------------------------------------------------------

-- Database version, read at application start (SH_SelectWersja) and by the installer
-- (nr_wersji, data_wydania; czy_replikacja is set by the installer's update and marks a pending
-- replication refresh).
CREATE TABLE WERSJA (
    NR_WERSJI VARCHAR(20) NOT NULL,
    DATA_WYDANIA DATETIME NULL,
    CZY_REPLIKACJA VARCHAR(3) NULL
)
GO

-- Name of the warehouse (ERP) database; Application_Start writes it to every row.
CREATE TABLE BAZA_MAG (
    BAZA_MAG VARCHAR(50) NULL
)
GO

-- The scheduled jobs of the shop (the replication job, as a MariaDB event). Application_Start
-- counts its rows to see whether the replication job exists.
CREATE TABLE P_ScheduledJobs (
    JOB_NAME VARCHAR(128) NOT NULL PRIMARY KEY
)
GO

-- The shop's parameters. GlobalMod.Param(n) reads row n-1 of SH_SelectParametry, so the ids run
-- from 1 without gaps, including the ids no longer used.
CREATE TABLE PARAMETRY (
    ID_PARAMETRU INT NOT NULL PRIMARY KEY,
    OPIS_PARAMETRU_KROTKI VARCHAR(100) NOT NULL,
    WARTOSC_PARAMETRU VARCHAR(50) NULL,
    WARTOSC_PARAMETRU_DEFAULT VARCHAR(50) NULL,
    OPIS_PARAMETRU VARCHAR(500) NULL
)
GO

-- Start filters of the catalogue (ids 1-8, 13, 14) and the numbers of rows per page (ids 9-12).
CREATE TABLE KONFIGURATOR (
    ID_ZAPISU INT NOT NULL PRIMARY KEY,
    WARTOSC VARCHAR(50) NULL
)
GO

-- The licence data; one row. The licence is in force only when KOD_AKTYWACYJNY matches the key
-- computed from the other columns.
CREATE TABLE LICENCJA (
    NR_LICENCJI VARCHAR(6) NULL,
    KOD_INSTALACYJNY VARCHAR(14) NULL,
    NIP VARCHAR(13) NULL,
    ADRES_EMAIL VARCHAR(50) NULL,
    KOD_AKTYWACYJNY VARCHAR(19) NULL
)
GO

-- Own texts shown on pages and added to mails (edited in Definicje), read by RT_SelectKomunikaty.
CREATE TABLE KOMUNIKATY (
    ID_KOMUNIKATU INT NOT NULL PRIMARY KEY,
    TEKST VARCHAR(1000) NOT NULL
)
GO

-- Meta tags of the shop pages: 1 description, 2 keywords.
CREATE TABLE METATAGI (
    ID_TAGA INT NOT NULL PRIMARY KEY,
    NAZWA_TAGA VARCHAR(50) NOT NULL,
    ZAWARTOSC VARCHAR(1000) NULL
)
GO

-- The company header shown above the menu when parameter 57 is TAK; one row.
CREATE TABLE NAGLOWEK_FIRMY (
    NAGLOWEK VARCHAR(500) NOT NULL
)
GO

-- Article fields: NAZWA_POLA_MAG is the column name, NAZWA_POLA_TORRAVAN the name shown. The
-- flags (1/0) say whether the field can be searched, is shown in the article window, is shown on
-- the list, and is exported to the file. Field 1 is the name, field 4 the description.
CREATE TABLE POLA_WYSZUKIWANIA (
    ID_POLA INT NOT NULL PRIMARY KEY,
    NAZWA_POLA_MAG VARCHAR(50) NOT NULL,
    NAZWA_POLA_TORRAVAN VARCHAR(50) NULL,
    CZY_UDOSTEPNIAC INT NOT NULL DEFAULT 0,
    CZY_POKAZYWAC_OKNO INT NOT NULL DEFAULT 0,
    CZY_POKAZYWAC_LISTA INT NOT NULL DEFAULT 0,
    CZY_EKSPORT_TXT INT NOT NULL DEFAULT 0
)
GO

-- Sessions of the shop. A row is added when a session starts; ending the session (logout,
-- session end, application start) sets DATA_ZAKONCZENIA, so rows with DATA_ZAKONCZENIA NULL are
-- the active sessions and all rows are the session history. ID_UZYTKOWNIKA is NULL for a
-- visitor who is not signed in.
CREATE TABLE SESJE (
    ID_SESJI VARCHAR(50) NOT NULL PRIMARY KEY,
    ID_UZYTKOWNIKA INT NULL,
    NUMER_IP VARCHAR(15) NULL,
    DATA_SESJI DATETIME NOT NULL,
    DATA_ZAKONCZENIA DATETIME NULL
)
GO

-- Events (login, logout, cart opened, order sent ...), by event definition id.
CREATE TABLE ZDARZENIA (
    ID_ZDARZENIA INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    ID_DEFINICJI_ZDARZENIA INT NOT NULL,
    ID_SESJI VARCHAR(50) NULL,
    ID_UZYTKOWNIKA INT NULL,
    ID_KOSZYKA INT NULL,
    CZAS DATETIME NOT NULL
)
GO

-- ---------------------------------------------------------------------------------------------
-- Default rows
-- ---------------------------------------------------------------------------------------------

INSERT INTO WERSJA (NR_WERSJI, DATA_WYDANIA, CZY_REPLIKACJA) VALUES ('2014.1.1', '2014-01-01', NULL)
GO

INSERT INTO BAZA_MAG (BAZA_MAG) VALUES (NULL)
GO

-- No activation key: the licence check stays in force and the shop shows that it is not
-- registered.
INSERT INTO LICENCJA (NR_LICENCJI, KOD_INSTALACYJNY, NIP, ADRES_EMAIL, KOD_AKTYWACYJNY)
VALUES ('', '', '', '', '')
GO

-- Parameter 11 (company id in the warehouse program) is empty: Application_Start starts the
-- replication only when it is set.
INSERT INTO PARAMETRY (ID_PARAMETRU, OPIS_PARAMETRU_KROTKI, WARTOSC_PARAMETRU, WARTOSC_PARAMETRU_DEFAULT, OPIS_PARAMETRU) VALUES
(1, 'Minimalna wartość zamówienia', '0', '0', 'Minimalna wartość koszyka, od której można wysłać zamówienie (0 - bez ograniczenia)'),
(2, 'Ilość dni na autoryzację zamówienia', '7', '7', 'Po tylu dniach nieautoryzowane zamówienie jest automatycznie usuwane'),
(3, 'Parametr nieużywany', '', '', 'Parametr nieużywany'),
(4, 'ID kontrahenta detalicznego', '1', '1', 'Identyfikator kontrahenta w Magu, na którego są zapisywane zamówienia klientów detalicznych'),
(5, 'Szablon numeru zamówienia', 'WWW', 'WWW', 'Przyrostek numeru zamówienia internetowego'),
(6, 'Adres e-mail sklepu', 'sklep@torravan.local', '', 'Adres nadawcy wiadomości wysyłanych przez sklep'),
(7, 'Serwer SMTP', '127.0.0.1', '', 'Adres serwera poczty wychodzącej (SMTP)'),
(8, 'Tryb B2B', 'NIE', 'NIE', 'TAK - sklep jest dostępny tylko dla zalogowanych klientów'),
(9, 'Parametr nieużywany', '', '', 'Parametr nieużywany'),
(10, 'Plik regulaminu', 'regulamin.pdf', '', 'Nazwa pliku regulaminu sklepu w katalogu Obrazki'),
(11, 'ID firmy w Magu', '', '', 'Identyfikator firmy w bazie programu magazynowego; replikacja działa tylko, gdy jest podany'),
(12, 'Rodzaj kategorii', 'KJ', 'KJ', 'KJ - kategorie jednopoziomowe, KW - kategorie wielopoziomowe'),
(13, 'Poziom cen', '', '', 'Poziom ceny z Maga proponowany przy dodawaniu artykułów do oferty'),
(14, 'Towary niedostępne', 'TAK', 'TAK', 'Czy pokazywać w ofercie towary o zerowym stanie'),
(15, 'Automatyczna rezerwacja', 'NIE', 'NIE', 'Czy zamówienia zapisane w Magu mają automatycznie rezerwować towar'),
(16, 'Domyślny magazyn', '1', '1', 'Identyfikator magazynu w Magu, którego oferta jest pokazywana domyślnie'),
(17, 'Sklejanie indeksu z nazwą', 'NIE', 'NIE', 'Czy na liście pokazywać nazwę długą (indeks sklejony z nazwą)'),
(18, 'Ceny domyślne', 'TAK', 'TAK', 'Czy przy dodawaniu artykułów do oferty używać domyślnej ceny artykułu'),
(19, 'Ceny promocyjne', 'TAK', 'TAK', 'Czy pokazywać ceny promocyjne'),
(20, 'Parametr nieużywany', '', '', 'Parametr nieużywany'),
(21, 'Parametr nieużywany', '', '', 'Parametr nieużywany'),
(22, 'Nazwa sklepu', 'Sklep Torravan', '', 'Nazwa sklepu w tytułach stron i w wiadomościach e-mail'),
(23, 'Adres internetowy sklepu', 'http://127.0.0.1:8080', '', 'Adres sklepu używany w linkach wysyłanych pocztą'),
(24, 'Parametr nieużywany', '', '', 'Parametr nieużywany'),
(25, 'Login SMTP', 'sklep@torravan.local', '', 'Nazwa użytkownika serwera SMTP'),
(26, 'Hasło SMTP', '', '', 'Hasło użytkownika serwera SMTP'),
(27, 'Uwierzytelnianie SMTP', 'NIE', 'NIE', 'Czy serwer SMTP wymaga logowania'),
(28, 'Port SMTP', '2525', '25', 'Port serwera SMTP'),
(29, 'Logo', 'logo.gif', '', 'Nazwa pliku logo w katalogu Obrazki'),
(30, 'Czas sesji (min)', '20', '20', 'Czas bezczynności w minutach, po którym sesja wygasa'),
(31, 'Sposób pokazywania stanów', '0', '0', '0 - stan, 1 - stan maskowany, 2 - tylko dostępność'),
(32, 'Tryb techniczny', 'NIE', 'NIE', 'TAK - sklep jest niedostępny dla klientów z powodu przerwy technicznej'),
(33, 'Filtr tylko dostępne', 'TAK', 'TAK', 'Czy pokazywać filtr towarów dostępnych'),
(34, 'Lista rozszerzona', 'NIE', 'NIE', 'TAK - lista artykułów ze zdjęciami i opisem, NIE - lista klasyczna'),
(35, 'Rozmiar miniatur (px)', '80', '80', 'Rozmiar miniatur zdjęć w pikselach (30-150)'),
(36, 'Długość opisu na liście', '200', '200', 'Ilość znaków opisu pokazywanych na liście (0-1000)'),
(37, 'Pole opisu', 'OPIS', 'OPIS', 'Pole artykułu w Magu używane jako opis'),
(38, 'Szerokość okna (px)', '400', '400', 'Szerokość okna ze szczegółami artykułu (100-500)'),
(39, 'Autoryzacja zamówień', 'NIE', 'NIE', 'TAK - klient potwierdza zamówienie linkiem z wiadomości e-mail'),
(40, 'Każdy klient jako kontrahent', 'NIE', 'NIE', 'Czy dla każdego nowego klienta zakładać kontrahenta w Magu'),
(41, 'Promocje dla grup cenowych', 'NIE', 'NIE', 'Czy pokazywać promocje klientom z grupami cenowymi'),
(42, 'Rabat na zamówieniu', 'NIE', 'NIE', 'Czy uwzględniać rabat kontrahenta na zamówieniu'),
(43, 'Sortuj według', 'NAZWA', 'NAZWA', 'Domyślne pole sortowania listy artykułów'),
(44, 'Akceptacja regulaminu', 'NIE', 'NIE', 'Czy pole akceptacji regulaminu jest domyślnie zaznaczone'),
(45, 'Filtr nowości', 'TAK', 'TAK', 'Czy pokazywać filtr nowości'),
(46, 'Nowość przez (dni)', '30', '30', 'Ilość dni, przez które dodany artykuł jest nowością'),
(47, 'Drzewo kategorii w przeglądarce', 'TAK', 'TAK', 'Czy rozwijać drzewo kategorii bez odświeżania strony'),
(48, 'Numer zamówienia z Maga', 'TAK', 'TAK', 'Czy pokazywać numer zamówienia nadany w Magu'),
(49, 'Jednostki sprzedaży', 'M', 'M', 'M - tylko jednostka magazynowa, D - domyślna jednostka sprzedaży, W - do wyboru przez użytkownika'),
(50, 'Domyślna grupa uprawnień', '1', '1', 'Grupa uprawnień nadawana nowym użytkownikom'),
(51, 'Uwagi do pozycji koszyka', 'TAK', 'TAK', 'Czy klient może dopisać uwagi do pozycji koszyka'),
(52, 'Zamówienia do bufora', 'TAK', 'TAK', 'Czy zamówienia internetowe są zapisywane w Magu do bufora'),
(53, 'Sesje lokalne', 'TAK', 'TAK', 'Czy uwzględniać w zestawieniach sesje z adresów lokalnych'),
(54, 'Co ile minut replikować dane', '30', '30', 'Odstęp w minutach między replikacjami danych z Maga (min. 5)'),
(55, 'Grupa kontrahentów', '', '', 'Grupa kontrahentów z Maga przypisywana importowanym klientom'),
(56, 'Klasyfikacja kontrahentów', '', '', 'Klasyfikacja kontrahentów z Maga przypisywana importowanym klientom'),
(57, 'Nagłówek firmy', 'TAK', 'TAK', 'Czy pokazywać nagłówek firmy z logo i regulaminem'),
(58, 'Zamienniki', 'TAK', 'TAK', 'Czy pokazywać zamienniki artykułów'),
(59, 'Domyślna grupa klientów', '', '', 'Grupa przypisywana nowym klientom'),
(60, 'Widok oferty', 'LISTA', 'LISTA', 'LISTA - lista artykułów, KARTY - karty artykułów'),
(61, 'Próg maskowania stanów', '5', '5', 'Stan powyżej tej wartości jest pokazywany jako maska'),
(62, 'Nazwa głównej gałęzi drzewa', '', '', 'Nazwa głównej gałęzi drzewa kategorii (pusta - nazwa domyślna)'),
(63, 'Potwierdzenie zamówienia e-mailem', 'TAK', 'TAK', 'Czy wysyłać klientowi e-mail z zamówieniem, gdy zamówienia nie wymagają autoryzacji'),
(64, 'Nazwa kategorii jednopoziomowych', 'Kategorie', 'Kategorie', 'Nazwa widoku kategorii jednopoziomowych'),
(65, 'Nazwa kategorii wielopoziomowych', 'Grupy towarowe', 'Grupy towarowe', 'Nazwa widoku kategorii wielopoziomowych'),
(66, 'Przełączanie kategorii', 'NIE', 'NIE', 'Czy klient może przełączać rodzaj kategorii'),
(67, 'Artykuły powiązane', 'TAK', 'TAK', 'Czy pokazywać artykuły powiązane'),
(68, 'Blokada przy braku stanu', 'NIE', 'NIE', 'Czy blokować zamawianie artykułów o zerowym stanie'),
(69, 'Program lojalnościowy', 'NIE', 'NIE', 'Czy obsługiwać program lojalnościowy'),
(70, 'Kolejność zdjęć', 'ID_BLOBA', 'ID_BLOBA', 'Kolejność zdjęć artykułu: wg kolejności dodania lub wg nazwy'),
(71, 'Kierunek sortowania zdjęć', 'ASC', 'ASC', 'ASC - rosnąco, DESC - malejąco'),
(72, 'Godzina pełnej replikacji', '03:00', '03:00', 'Godzina (GG:MM) codziennej pełnej replikacji danych'),
(73, 'Miniatury generowane', 'TAK', 'TAK', 'Czy miniatury zdjęć zawsze generować, zamiast używać plików z katalogu Obrazki/mini'),
(74, 'SSL dla SMTP', 'NIE', 'NIE', 'Czy połączenie z serwerem SMTP ma używać SSL'),
(75, 'Rabat dla grup cenowych', 'NIE', 'NIE', 'Czy pokazywać rabat klientom z grupami cenowymi'),
(76, 'Parametr dodatkowy', 'NIE', 'NIE', 'Parametr dodatkowy')
GO

-- 1 only available, 2 only promotions, 3 only new articles, 4 start category (single-level
-- categories), 5 start category (multi-level), 6 default search field (NULL: the first one),
-- 7 only loyalty-point articles, 8 only sales, 9 rows per page of the article list, 10 rows per
-- page of the customer's lists, 11 rows per page of the admin article lists, 12 rows per page of
-- the admin reports, 13 default search text, 14 only discounted articles.
INSERT INTO KONFIGURATOR (ID_ZAPISU, WARTOSC) VALUES
(1, 'NIE'),
(2, 'NIE'),
(3, 'NIE'),
(4, ''),
(5, ''),
(6, NULL),
(7, 'NIE'),
(8, 'NIE'),
(9, '21'),
(10, '20'),
(11, '20'),
(12, '20'),
(13, ''),
(14, 'NIE')
GO

-- 1 own elements of the header (above the menu; the home page description), 2 information for a
-- visitor who is not signed in, 3 additional information in the order e-mail, 4 additional
-- information in the new account e-mail, 5 information for a signed-in user, 6 description beside
-- the B2B login box, 7 the customer's sales block message, 9 information after the order is
-- confirmed (info.aspx?id=6).
INSERT INTO KOMUNIKATY (ID_KOMUNIKATU, TEKST) VALUES
(1, 'Zapraszamy do zakupów w naszym sklepie internetowym.'),
(2, 'Nie jesteś zalogowany. Zaloguj się, aby zobaczyć ceny dla swojej firmy i historię swoich zamówień.'),
(3, 'Dziękujemy za złożenie zamówienia. W razie pytań prosimy o kontakt z obsługą sklepu.'),
(4, 'Prosimy zachować dane logowania. Hasło można zmienić po zalogowaniu, w danych swojego konta.'),
(5, 'Witamy ponownie! Zapraszamy do zapoznania się z aktualną ofertą.'),
(6, 'Sklep jest dostępny tylko dla zarejestrowanych klientów. Zaloguj się, aby kontynuować.'),
(7, 'Sprzedaż dla Twojej firmy jest zablokowana. Prosimy o kontakt z naszym działem handlowym.'),
(9, 'Twoje zamówienie zostało przyjęte do realizacji. Dziękujemy za zakupy.')
GO

INSERT INTO METATAGI (ID_TAGA, NAZWA_TAGA, ZAWARTOSC) VALUES
(1, 'description', 'Sklep internetowy Torravan - zamówienia hurtowe online'),
(2, 'keywords', 'sklep internetowy, hurtownia, B2B, zamówienia')
GO

INSERT INTO NAGLOWEK_FIRMY (NAGLOWEK) VALUES ('Torravan Sp. z o.o.
ul. Przykładowa 1, 00-001 Warszawa
tel. 22 000 00 00, e-mail: sklep@torravan.local')
GO

INSERT INTO POLA_WYSZUKIWANIA (ID_POLA, NAZWA_POLA_MAG, NAZWA_POLA_TORRAVAN, CZY_UDOSTEPNIAC, CZY_POKAZYWAC_OKNO, CZY_POKAZYWAC_LISTA, CZY_EKSPORT_TXT) VALUES
(1, 'NAZWA', 'Nazwa', 1, 1, 1, 1),
(2, 'INDEKS_KATALOGOWY', 'Indeks', 1, 1, 0, 1),
(3, 'INDEKS_HANDLOWY', 'Indeks handlowy', 1, 1, 0, 1),
(4, 'OPIS', 'Opis', 1, 0, 0, 0)
GO

-- ---------------------------------------------------------------------------------------------
-- Procedures
-- ---------------------------------------------------------------------------------------------

-- One parameter value (Global.asax, default, info, Site1.Master ...).
CREATE PROCEDURE SH_SelectParametr (
    IN id_parametru DECIMAL(9,0),
    OUT wartosc_parametru VARCHAR(50)
)
BEGIN
    SET wartosc_parametru = (SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = id_parametru);
END
GO

-- All parameters in id order; column 2 is the value (GlobalMod reads Rows(id - 1)(2)).
CREATE PROCEDURE SH_SelectParametry ()
BEGIN
    SELECT p.ID_PARAMETRU AS id_parametru,
           p.OPIS_PARAMETRU_KROTKI AS opis_parametru_krotki,
           p.WARTOSC_PARAMETRU AS wartosc_parametru,
           p.WARTOSC_PARAMETRU_DEFAULT AS wartosc_parametru_default,
           p.OPIS_PARAMETRU AS opis_parametru
    FROM PARAMETRY p
    ORDER BY p.ID_PARAMETRU;
END
GO

-- Numbers of rows per page: the rows of ids 9, 10, 11 and 12 in this order (Data.vb reads
-- Rows(id - 9)("WARTOSC")).
CREATE PROCEDURE SH_SelectIloscWierszy ()
BEGIN
    SELECT k.ID_ZAPISU, k.WARTOSC
    FROM KONFIGURATOR k
    WHERE k.ID_ZAPISU BETWEEN 9 AND 12
    ORDER BY k.ID_ZAPISU;
END
GO

CREATE PROCEDURE SH_UpdateKonfigurator (
    IN id_zapisu DECIMAL(10,0),
    IN wartosc VARCHAR(50)
)
BEGIN
    UPDATE KONFIGURATOR k SET k.WARTOSC = wartosc WHERE k.ID_ZAPISU = id_zapisu;
END
GO

-- Number of fields shown in the article window besides the name and the description: when it is
-- above 0, an article without picture and description still opens its window.
CREATE PROCEDURE SH_CzyZawszeLinki (
    OUT ilosc_pol INT
)
BEGIN
    SET ilosc_pol = (SELECT COUNT(*) FROM POLA_WYSZUKIWANIA p
                     WHERE p.CZY_POKAZYWAC_OKNO = 1 AND p.NAZWA_POLA_MAG NOT IN ('NAZWA', 'OPIS'));
END
GO

-- One article field; column 2 is the name shown.
CREATE PROCEDURE SH_SelectPoleWyszukiwania (
    IN id_pola DECIMAL(14,0)
)
BEGIN
    SELECT p.ID_POLA, p.NAZWA_POLA_MAG, p.NAZWA_POLA_TORRAVAN, p.CZY_UDOSTEPNIAC,
           p.CZY_POKAZYWAC_OKNO, p.CZY_POKAZYWAC_LISTA, p.CZY_EKSPORT_TXT
    FROM POLA_WYSZUKIWANIA p
    WHERE p.ID_POLA = id_pola;
END
GO

-- Licence columns in the order the callers index them: 0 licence number, 1 installation code,
-- 2 NIP, 3 e-mail, 4 activation code.
CREATE PROCEDURE SH_SelectLicencja ()
BEGIN
    SELECT l.NR_LICENCJI, l.KOD_INSTALACYJNY, l.NIP, l.ADRES_EMAIL, l.KOD_AKTYWACYJNY
    FROM LICENCJA l;
END
GO

CREATE PROCEDURE SH_SelectWersja ()
BEGIN
    SELECT w.NR_WERSJI FROM WERSJA w;
END
GO

-- Meta tags in id order; column 2 is the content (GlobalMod reads Rows(id - 1)(2)).
CREATE PROCEDURE SH_SelectMetatagi ()
BEGIN
    SELECT m.ID_TAGA, m.NAZWA_TAGA, m.ZAWARTOSC
    FROM METATAGI m
    ORDER BY m.ID_TAGA;
END
GO

CREATE PROCEDURE SH_UpdateMetatag (
    IN id_taga DECIMAL(9,0),
    IN zawartosc VARCHAR(1000)
)
BEGIN
    UPDATE METATAGI m SET m.ZAWARTOSC = zawartosc WHERE m.ID_TAGA = id_taga;
END
GO

CREATE PROCEDURE SH_SelectNaglowekFirmy ()
BEGIN
    SELECT n.NAGLOWEK FROM NAGLOWEK_FIRMY n;
END
GO

-- Text of one own message (KOMUNIKATY).
CREATE PROCEDURE RT_SelectKomunikaty (
    IN id_komunikatu DECIMAL(4,0)
)
BEGIN
    SELECT k.TEKST FROM KOMUNIKATY k WHERE k.ID_KOMUNIKATU = id_komunikatu;
END
GO

-- Where the pictures of the warehouse's articles are kept: B - in the database. The warehouse
-- stand-in keeps them in its database, so the answer is always B.
CREATE PROCEDURE SH_GdzieObrazki (
    IN baza_mag VARCHAR(50),
    IN id_firmy DECIMAL(12,0),
    OUT gdzie_obrazki CHAR(1)
)
BEGIN
    SET gdzie_obrazki = 'B';
END
GO

-- Starts a session and returns its new id. A user id of 0 or NULL is a visitor who is not
-- signed in.
CREATE PROCEDURE SH_InsertSesja (
    IN id_uzytkownika DECIMAL(9,0),
    IN numer_ip VARCHAR(15),
    OUT id_sesji VARCHAR(50)
)
BEGIN
    SET id_sesji = UUID();
    INSERT INTO SESJE (ID_SESJI, ID_UZYTKOWNIKA, NUMER_IP, DATA_SESJI, DATA_ZAKONCZENIA)
    VALUES (id_sesji, NULLIF(id_uzytkownika, 0), numer_ip, NOW(), NULL);
END
GO

-- Ends one session (logout, session end).
CREATE PROCEDURE SH_DeleteSesja (
    IN id_sesji VARCHAR(50)
)
BEGIN
    UPDATE SESJE s SET s.DATA_ZAKONCZENIA = NOW()
    WHERE s.ID_SESJI = id_sesji AND s.DATA_ZAKONCZENIA IS NULL;
END
GO

-- Ends every open session (application start).
CREATE PROCEDURE SH_DeleteSesje ()
BEGIN
    UPDATE SESJE s SET s.DATA_ZAKONCZENIA = NOW() WHERE s.DATA_ZAKONCZENIA IS NULL;
END
GO

-- Records an event. Returns its time as yyyy-MM-dd HH:mm:ss and the name of the user (first
-- name and surname from UZYTKOWNICY; Gość for a visitor who is not signed in).
CREATE PROCEDURE SH_InsertZdarzenie (
    IN id_sesji VARCHAR(50),
    IN id_definicji_zdarzenia DECIMAL(12,0),
    IN id_uzytkownika DECIMAL(12,0),
    OUT czas VARCHAR(19),
    OUT uzytkownik VARCHAR(81),
    IN id_koszyka DECIMAL(9,0)
)
BEGIN
    DECLARE teraz DATETIME DEFAULT NOW();
    INSERT INTO ZDARZENIA (ID_DEFINICJI_ZDARZENIA, ID_SESJI, ID_UZYTKOWNIKA, ID_KOSZYKA, CZAS)
    VALUES (id_definicji_zdarzenia, id_sesji, NULLIF(id_uzytkownika, 0), id_koszyka, teraz);
    SET czas = DATE_FORMAT(teraz, '%Y-%m-%d %H:%i:%s');
    IF IFNULL(id_uzytkownika, 0) > 0 THEN
        SET uzytkownik = IFNULL((SELECT TRIM(CONCAT(IFNULL(u.IMIE_U, ''), ' ', IFNULL(u.NAZWISKO_U, '')))
                                 FROM UZYTKOWNICY u WHERE u.ID_UZYTKOWNIKA = id_uzytkownika), '');
    ELSE
        SET uzytkownik = 'Gość';
    END IF;
END
GO
