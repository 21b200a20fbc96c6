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

-- CZY_REPLIKACJA TAK: a fresh database has no copy of the warehouse data yet, so the first
-- application start runs the replication at once (Global.asax AktualizujPoUpdate).
INSERT INTO WERSJA (NR_WERSJI, DATA_WYDANIA, CZY_REPLIKACJA) VALUES ('2014.1.1', '2014-01-01', 'TAK')
GO

INSERT INTO BAZA_MAG (BAZA_MAG) VALUES (NULL)
GO

-- No activation key: the licence check stays in force and the shop shows that it is not
-- registered.
INSERT INTO LICENCJA (NR_LICENCJI, KOD_INSTALACYJNY, NIP, ADRES_EMAIL, KOD_AKTYWACYJNY)
VALUES ('', '', '', '', '')
GO

-- Parameter 11 is the company id in the warehouse database (FIRMA 1 of the stand-in): with it
-- and bazamag set, Application_Start creates the replication job. Parameters 4 (retail
-- contractor), 16 (default warehouse) and 50 (default permission group) name rows that exist:
-- KONTRAHENT 1 and MAGAZYN 1 in the warehouse, GRUPY_UPRAWNIEN 2 here.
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
(11, 'ID firmy w Magu', '1', '1', 'Identyfikator firmy w bazie programu magazynowego; replikacja działa tylko, gdy jest podany'),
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
(50, 'Domyślna grupa uprawnień', '2', '2', 'Grupa uprawnień nadawana nowym użytkownikom'),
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

-- =============================================================================================
-- Area S2: warehouse data and replication
-- =============================================================================================
--
-- The warehouse (ERP) database is the one named in BAZA_MAG (the setting bazamag; MAGAZYN here,
-- a stand-in in stubs/Magazyn). The shop reaches it through views MAGV_<table> (one per
-- warehouse table, SELECT * FROM <bazamag>.<table>), which RT_PolaczMagazyn creates in this
-- database when the first replication runs or the warehouse database changes; the shop's own
-- procedures may read them (and insert orders through MAGV_ZAMOWIENIE and
-- MAGV_POZYCJA_ZAMOWIENIA) without naming the warehouse database.
--
-- Replication (SH_UpdateTowaryMag) copies the warehouse tables of the company in parameter 11
-- into the tables MAG_<table> below (same columns as the warehouse table) and refreshes the
-- offered articles (TOWARY) from them; SH_InsertCennikiIndywidualne builds the contractors'
-- price lists (CENNIKI_INDYWIDUALNE). The replication job is two MariaDB events made by
-- SH_UtworzReplikacje: REPLIKACJA every parameter-54 minutes and REPLIKACJA_PELNA (with the price
-- lists) daily at parameter 72 (HH:MM), both calling RT_Replikacja. P_ScheduledJobs lists them,
-- SH_JobStart / SH_JobStop enable and disable them. A replication holds the named lock
-- '<database>.replikacja' while it runs (RT_CzyTrwaReplikacja) and records its outcome in
-- REPLIKACJA_STAN (SH_SelectInfoReplikacji).

-- ---------------------------------------------------------------------------------------------
-- Tables
-- ---------------------------------------------------------------------------------------------

-- The scheduled jobs of the shop: the replication events of the session's current database (the
-- shop database the caller is connected to). Application_Start counts its rows to see whether
-- the replication job exists; STATUS is ENABLED or DISABLED (SH_JobStart / SH_JobStop).
CREATE VIEW P_ScheduledJobs AS
SELECT e.EVENT_NAME AS JOB_NAME, e.STATUS, e.INTERVAL_VALUE, e.INTERVAL_FIELD, e.STARTS, e.LAST_EXECUTED
FROM information_schema.EVENTS e
WHERE e.EVENT_SCHEMA = DATABASE() AND e.EVENT_NAME IN ('REPLIKACJA', 'REPLIKACJA_PELNA')
GO

-- State of the replication; one row. BAZA_MAG: the warehouse database the MAGV_ views read.
-- STATUS: W TOKU, OK or BLAD (BLAD holds the error message) for the last run, which started at
-- POCZATEK and ended at KONIEC.
CREATE TABLE REPLIKACJA_STAN (
    BAZA_MAG VARCHAR(50) NULL,
    POCZATEK DATETIME NULL,
    KONIEC DATETIME NULL,
    STATUS VARCHAR(10) NULL,
    BLAD VARCHAR(4000) NULL
)
GO

INSERT INTO REPLIKACJA_STAN (BAZA_MAG, POCZATEK, KONIEC, STATUS, BLAD) VALUES (NULL, NULL, NULL, NULL, NULL)
GO

-- Permission groups of the shop's users (TAK / NIE per right). Group 1 is the administrators' group
-- (the sign-in pages send a user of group 1 to the admin pages); group 2 is the default group of
-- new users (parameter 50).
CREATE TABLE GRUPY_UPRAWNIEN (
    ID_GRUPY INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    NAZWA_GRUPY VARCHAR(50) NOT NULL,
    CZY_MAGAZYNY CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_STANY CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_ZAMOWIENIA CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_WSZYSTKIE_ZAMOWIENIA CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_STAN_REALIZACJI CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_FAKTURY CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_ROZRACHUNKI CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_MAILING CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_ZABLOKOWANY CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_CENY CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_WZ CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_EXPORT_TXT CHAR(3) NOT NULL DEFAULT 'NIE'
)
GO

INSERT INTO GRUPY_UPRAWNIEN (ID_GRUPY, NAZWA_GRUPY, CZY_MAGAZYNY, CZY_STANY, CZY_ZAMOWIENIA, CZY_WSZYSTKIE_ZAMOWIENIA, CZY_STAN_REALIZACJI, CZY_FAKTURY, CZY_ROZRACHUNKI, CZY_MAILING, CZY_ZABLOKOWANY, CZY_CENY, CZY_WZ, CZY_EXPORT_TXT)
VALUES (1, 'Administrator', 'TAK', 'TAK', 'TAK', 'TAK', 'TAK', 'TAK', 'TAK', 'TAK', 'NIE', 'TAK', 'TAK', 'TAK'),
       (2, 'Klienci', 'TAK', 'TAK', 'TAK', 'NIE', 'TAK', 'TAK', 'TAK', 'NIE', 'NIE', 'TAK', 'TAK', 'TAK')
GO

-- The articles the shop offers: one row per warehouse article (ID_ARTYKULU of MAG_ARTYKUL, so an
-- index offered from two warehouses is two rows). The offer settings are the shop's own
-- (articles admin): ID_CENY the price level sold at, CZY_NOWOSC / NOWOSC_DO novelty,
-- RODZAJ_PROMOCJI P promotion or W sale (used while the warehouse has a promotion price,
-- CZY_PROMOCJA 1), ZAWSZE_DOSTEPNY shown as available whatever the stock.
-- The other columns are refreshed from the warehouse copy by every replication (RT_OdswiezTowary):
-- AKTYWNY 0 when the article is gone from the warehouse; NAZWA_DLUGA index and name; OPIS the
-- field chosen by parameter 37, JEST_OPIS 1 when it is not empty; JEST_ZDJECIE the number of
-- pictures; ID_JEDNOSTKI / JM / PODZIELNA the unit sold in (parameter 49: M stock unit, D default
-- sales unit, W stock unit with the others to choose), PRZELICZNIK stock units per that unit;
-- prices (CENA_NETTO / CENA_BRUTTO at level ID_CENY, CENA_PROMOCJI_N / _B until PROMOCJA_DO),
-- STAN and DOSTEPNE (stock less reservations) in that unit; CZY_ZAMIENNIKI / CZY_WIAZANE 1 when
-- the article has substitutes / related articles; PRG_LOJAL / PRG_ILOSC loyalty points.
CREATE TABLE TOWARY (
    ID_ARTYKULU INT NOT NULL PRIMARY KEY,
    ID_MAGAZYNU INT NOT NULL,
    ID_CENY INT NOT NULL,
    CZY_NOWOSC TINYINT NOT NULL DEFAULT 0,
    NOWOSC_DO DATETIME NULL,
    RODZAJ_PROMOCJI CHAR(1) NULL,
    ZAWSZE_DOSTEPNY TINYINT NOT NULL DEFAULT 0,
    DATA_DODANIA DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
    AKTYWNY TINYINT NOT NULL DEFAULT 0,
    INDEKS_KATALOGOWY VARCHAR(20) NULL,
    INDEKS_HANDLOWY VARCHAR(20) NULL,
    NAZWA VARCHAR(100) NULL,
    NAZWA2 VARCHAR(100) NULL,
    NAZWA_DLUGA VARCHAR(125) NULL,
    KOD_KRESKOWY VARCHAR(20) NULL,
    PRODUCENT VARCHAR(60) NULL,
    OPIS VARCHAR(2000) NULL,
    JEST_OPIS TINYINT NOT NULL DEFAULT 0,
    JEST_ZDJECIE INT NOT NULL DEFAULT 0,
    ID_KATEGORII INT NULL,
    KOD_TREE VARCHAR(30) NULL,
    ID_JEDNOSTKI INT NULL,
    JM VARCHAR(10) NULL,
    PODZIELNA TINYINT NOT NULL DEFAULT 0,
    PRZELICZNIK DECIMAL(14,4) NOT NULL DEFAULT 1,
    KOD_VAT VARCHAR(5) NULL,
    CENA_NETTO DECIMAL(14,2) NULL,
    CENA_BRUTTO DECIMAL(14,2) NULL,
    STAN DECIMAL(14,3) NOT NULL DEFAULT 0,
    DOSTEPNE DECIMAL(14,3) NOT NULL DEFAULT 0,
    CZY_PROMOCJA TINYINT NOT NULL DEFAULT 0,
    CENA_PROMOCJI_N DECIMAL(14,2) NULL,
    CENA_PROMOCJI_B DECIMAL(14,2) NULL,
    PROMOCJA_DO DATETIME NULL,
    CZY_ZAMIENNIKI TINYINT NOT NULL DEFAULT 0,
    CZY_WIAZANE TINYINT NOT NULL DEFAULT 0,
    PRG_LOJAL TINYINT NOT NULL DEFAULT 0,
    PRG_ILOSC DECIMAL(10,2) NOT NULL DEFAULT 0,
    DATA_AKTUALIZACJI DATETIME NULL,
    KEY IX_TOWARY_MAGAZYN (ID_MAGAZYNU),
    KEY IX_TOWARY_INDEKS (INDEKS_KATALOGOWY)
)
GO

-- Contractors' own prices of the offered articles, in the unit the article is sold in (built by
-- SH_InsertCennikiIndywidualne for contractors with a price level, a discount or individual
-- prices): the individual price, else the price at the contractor's level, else the shop price
-- less the contractor's discount. RABAT_PROC: the difference to the shop price in percent.
CREATE TABLE CENNIKI_INDYWIDUALNE (
    ID_KONTRAHENTA INT NOT NULL,
    ID_ARTYKULU INT NOT NULL,
    CENA_NETTO DECIMAL(14,2) NOT NULL,
    CENA_BRUTTO DECIMAL(14,2) NOT NULL,
    RABAT_PROC DECIMAL(7,2) NOT NULL DEFAULT 0,
    PRIMARY KEY (ID_KONTRAHENTA, ID_ARTYKULU)
)
GO

-- Copies of the warehouse tables (filled by replication, company of parameter 11 only); each has
-- the columns of its warehouse table, described in stubs/Magazyn/magazyn.sql.
CREATE TABLE MAG_MAGAZYN (
    ID_MAGAZYNU INT NOT NULL PRIMARY KEY,
    ID_FIRMY INT NOT NULL,
    SYMBOL VARCHAR(10) NOT NULL,
    NAZWA VARCHAR(60) NOT NULL
)
GO

CREATE TABLE MAG_CENA (
    ID_CENY INT NOT NULL PRIMARY KEY,
    ID_FIRMY INT NOT NULL,
    NAZWA VARCHAR(40) NOT NULL
)
GO

CREATE TABLE MAG_JEDNOSTKA (
    ID_JEDNOSTKI INT NOT NULL PRIMARY KEY,
    SKROT VARCHAR(10) NOT NULL,
    NAZWA VARCHAR(40) NOT NULL,
    PODZIELNA TINYINT NOT NULL DEFAULT 0
)
GO

CREATE TABLE MAG_KATEGORIA_ARTYKULU (
    ID_KATEGORII INT NOT NULL PRIMARY KEY,
    ID_FIRMY INT NOT NULL,
    NAZWA VARCHAR(60) NOT NULL
)
GO

CREATE TABLE MAG_KATEGORIA_ARTYKULU_TREE (
    ID_KATEGORII_TREE INT NOT NULL PRIMARY KEY,
    ID_FIRMY INT NOT NULL,
    KOD_TREE VARCHAR(30) NOT NULL,
    NAZWA VARCHAR(60) NOT NULL
)
GO

CREATE TABLE MAG_ARTYKUL (
    ID_ARTYKULU INT NOT NULL PRIMARY KEY,
    ID_MAGAZYNU INT NOT NULL,
    ID_KATEGORII INT NULL,
    ID_KATEGORII_TREE INT NULL,
    INDEKS_KATALOGOWY VARCHAR(20) NOT NULL,
    INDEKS_HANDLOWY VARCHAR(20) NULL,
    NAZWA VARCHAR(100) NOT NULL,
    NAZWA2 VARCHAR(100) NULL,
    KOD_KRESKOWY VARCHAR(20) NULL,
    PRODUCENT VARCHAR(60) NULL,
    OPIS VARCHAR(2000) NULL,
    UWAGI VARCHAR(1000) NULL,
    OSTRZEZENIE VARCHAR(1000) NULL,
    ID_JEDNOSTKI INT NOT NULL,
    ID_JEDNOSTKI_SPRZ INT NULL,
    ID_CENY_DOM INT NOT NULL,
    KOD_VAT VARCHAR(5) NOT NULL,
    STAN DECIMAL(14,3) NOT NULL DEFAULT 0,
    ZAREZERWOWANO DECIMAL(14,3) NOT NULL DEFAULT 0,
    PRG_LOJAL TINYINT NOT NULL DEFAULT 0,
    PRG_ILOSC DECIMAL(10,2) NOT NULL DEFAULT 0,
    KEY IX_MAG_ARTYKUL_MAGAZYN (ID_MAGAZYNU)
)
GO

CREATE TABLE MAG_JEDNOSTKA_ARTYKULU (
    ID_ARTYKULU INT NOT NULL,
    ID_JEDNOSTKI INT NOT NULL,
    PRZELICZNIK DECIMAL(14,4) NOT NULL DEFAULT 1,
    PRIMARY KEY (ID_ARTYKULU, ID_JEDNOSTKI)
)
GO

CREATE TABLE MAG_CENA_ARTYKULU (
    ID_ARTYKULU INT NOT NULL,
    ID_CENY INT NOT NULL,
    CENA_NETTO DECIMAL(14,2) NOT NULL,
    CENA_BRUTTO DECIMAL(14,2) NULL,
    PRIMARY KEY (ID_ARTYKULU, ID_CENY)
)
GO

CREATE TABLE MAG_PROMOCJA (
    ID_PROMOCJI INT NOT NULL PRIMARY KEY,
    ID_ARTYKULU INT NOT NULL,
    CENA_NETTO DECIMAL(14,2) NOT NULL,
    CENA_BRUTTO DECIMAL(14,2) NOT NULL,
    DATA_OD DATETIME NOT NULL,
    DATA_DO DATETIME NOT NULL
)
GO

CREATE TABLE MAG_ZAMIENNIK (
    ID_ARTYKULU INT NOT NULL,
    ID_ZAMIENNIKA INT NOT NULL,
    PRIMARY KEY (ID_ARTYKULU, ID_ZAMIENNIKA)
)
GO

CREATE TABLE MAG_ARTYKUL_POWIAZANY (
    ID_ARTYKULU INT NOT NULL,
    ID_POWIAZANEGO INT NOT NULL,
    PRIMARY KEY (ID_ARTYKULU, ID_POWIAZANEGO)
)
GO

CREATE TABLE MAG_ZDJECIE_ARTYKULU (
    ID_BLOBA INT NOT NULL PRIMARY KEY,
    ID_ARTYKULU INT NOT NULL,
    NAZWA_PLIKU VARCHAR(100) NOT NULL,
    ROZSZERZENIE VARCHAR(5) NOT NULL,
    ZDJECIE LONGBLOB NULL
)
GO

CREATE TABLE MAG_GRUPA_KONTRAHENTOW (
    ID_GRUPY INT NOT NULL PRIMARY KEY,
    ID_FIRMY INT NOT NULL,
    NAZWA VARCHAR(60) NOT NULL
)
GO

CREATE TABLE MAG_KLASYFIKACJA_KONTRAHENTOW (
    ID_KLASYFIKACJI INT NOT NULL PRIMARY KEY,
    ID_FIRMY INT NOT NULL,
    NAZWA VARCHAR(60) NOT NULL
)
GO

CREATE TABLE MAG_KONTRAHENT (
    ID_KONTRAHENTA INT NOT NULL PRIMARY KEY,
    ID_FIRMY INT NOT NULL,
    ID_GRUPY INT NULL,
    ID_KLASYFIKACJI INT NULL,
    NAZWA VARCHAR(100) NOT NULL,
    NAZWA_PELNA VARCHAR(250) NULL,
    NIP VARCHAR(13) NULL,
    KOD_POCZTOWY VARCHAR(10) NULL,
    MIEJSCOWOSC VARCHAR(60) NULL,
    ULICA_LOKAL VARCHAR(100) NULL,
    ADRES_EMAIL VARCHAR(100) NULL,
    TELEFON VARCHAR(30) NULL,
    ID_CENY INT NULL,
    RABAT DECIMAL(5,2) NOT NULL DEFAULT 0,
    CZY_ZABLOKOWANY TINYINT NOT NULL DEFAULT 0,
    FORMA_PLATNOSCI VARCHAR(30) NULL,
    TERMIN_PLATNOSCI INT NOT NULL DEFAULT 0
)
GO

CREATE TABLE MAG_CENNIK_INDYWIDUALNY (
    ID_KONTRAHENTA INT NOT NULL,
    ID_ARTYKULU INT NOT NULL,
    CENA_NETTO DECIMAL(14,2) NOT NULL,
    CENA_BRUTTO DECIMAL(14,2) NOT NULL,
    PRIMARY KEY (ID_KONTRAHENTA, ID_ARTYKULU)
)
GO

CREATE TABLE MAG_ZAMOWIENIE (
    ID_ZAMOWIENIA INT NOT NULL PRIMARY KEY,
    ID_FIRMY INT NOT NULL,
    ID_MAGAZYNU INT NOT NULL,
    ID_KONTRAHENTA INT NOT NULL,
    NUMER VARCHAR(30) NOT NULL,
    DATA DATETIME NOT NULL,
    NR_ZAMOWIENIA_KLIENTA VARCHAR(30) NULL,
    STAN_REALIZ VARCHAR(20) NOT NULL DEFAULT 'przyjęte',
    WARTOSC_NETTO DECIMAL(14,2) NOT NULL DEFAULT 0,
    WARTOSC_BRUTTO DECIMAL(14,2) NOT NULL DEFAULT 0,
    UWAGI VARCHAR(1000) NULL,
    BUFOR TINYINT NOT NULL DEFAULT 0,
    REZERWACJA TINYINT NOT NULL DEFAULT 0
)
GO

CREATE TABLE MAG_POZYCJA_ZAMOWIENIA (
    ID_POZYCJI_ZAMOWIENIA INT NOT NULL PRIMARY KEY,
    ID_ZAMOWIENIA INT NOT NULL,
    ID_ARTYKULU INT NOT NULL,
    ZAMOWIONO DECIMAL(14,3) NOT NULL,
    ZREALIZOWANO DECIMAL(14,3) NOT NULL DEFAULT 0,
    JEDNOSTKA VARCHAR(10) NOT NULL,
    PRZELICZNIK DECIMAL(14,4) NOT NULL DEFAULT 1,
    CENA_NETTO DECIMAL(14,2) NOT NULL,
    CENA_BRUTTO DECIMAL(14,2) NOT NULL,
    KOD_VAT VARCHAR(5) NOT NULL,
    RABAT DECIMAL(5,2) NOT NULL DEFAULT 0,
    OPIS VARCHAR(500) NULL,
    KEY IX_MAG_POZYCJA_ZAMOWIENIA (ID_ZAMOWIENIA)
)
GO

CREATE TABLE MAG_DOKUMENT_HANDLOWY (
    ID_DOKUMENTU_HANDLOWEGO INT NOT NULL PRIMARY KEY,
    ID_FIRMY INT NOT NULL,
    ID_MAGAZYNU INT NOT NULL,
    ID_KONTRAHENTA INT NOT NULL,
    ID_ZAMOWIENIA INT NULL,
    NUMER VARCHAR(30) NOT NULL,
    DATA DATETIME NOT NULL,
    FORMA_PLATNOSCI VARCHAR(30) NOT NULL,
    TERMIN_PLATNOSCI DATETIME NOT NULL,
    WARTOSC_NETTO DECIMAL(14,2) NOT NULL DEFAULT 0,
    WARTOSC_BRUTTO DECIMAL(14,2) NOT NULL DEFAULT 0,
    NR_ZAMOWIENIA_KLIENTA VARCHAR(30) NULL,
    PUNKTY DECIMAL(10,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE MAG_POZYCJA_DOKUMENTU_HANDLOWEGO (
    ID_POZYCJI INT NOT NULL PRIMARY KEY,
    ID_DOKUMENTU_HANDLOWEGO INT NOT NULL,
    ID_ARTYKULU INT NOT NULL,
    ILOSC DECIMAL(14,3) NOT NULL,
    JEDNOSTKA VARCHAR(10) NOT NULL,
    CENA_NETTO DECIMAL(14,2) NOT NULL,
    CENA_BRUTTO DECIMAL(14,2) NOT NULL,
    KOD_VAT VARCHAR(5) NOT NULL,
    RABAT DECIMAL(5,2) NOT NULL DEFAULT 0,
    KEY IX_MAG_POZYCJA_DOKUMENTU_HANDLOWEGO (ID_DOKUMENTU_HANDLOWEGO)
)
GO

CREATE TABLE MAG_ZAPLATA (
    ID_ZAPLATY INT NOT NULL PRIMARY KEY,
    ID_DOKUMENTU_HANDLOWEGO INT NOT NULL,
    DATA DATETIME NOT NULL,
    KWOTA DECIMAL(14,2) NOT NULL
)
GO

CREATE TABLE MAG_DOKUMENT_MAGAZYNOWY (
    ID_DOK_MAGAZYNOWEGO INT NOT NULL PRIMARY KEY,
    ID_FIRMY INT NOT NULL,
    ID_MAGAZYNU INT NOT NULL,
    ID_KONTRAHENTA INT NOT NULL,
    ID_DOKUMENTU_HANDLOWEGO INT NULL,
    NUMER VARCHAR(30) NOT NULL,
    DATA DATETIME NOT NULL,
    WARTOSC_NETTO DECIMAL(14,2) NOT NULL DEFAULT 0,
    WARTOSC_BRUTTO DECIMAL(14,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE MAG_POZYCJA_DOKUMENTU_MAGAZYNOWEGO (
    ID_POZYCJI INT NOT NULL PRIMARY KEY,
    ID_DOK_MAGAZYNOWEGO INT NOT NULL,
    ID_ARTYKULU INT NOT NULL,
    ILOSC DECIMAL(14,3) NOT NULL,
    JEDNOSTKA VARCHAR(10) NOT NULL,
    CENA_NETTO DECIMAL(14,2) NOT NULL,
    CENA_BRUTTO DECIMAL(14,2) NOT NULL,
    KOD_VAT VARCHAR(5) NOT NULL,
    RABAT DECIMAL(5,2) NOT NULL DEFAULT 0,
    KEY IX_MAG_POZYCJA_DOKUMENTU_MAGAZYNOWEGO (ID_DOK_MAGAZYNOWEGO)
)
GO

-- ---------------------------------------------------------------------------------------------
-- Procedures
-- ---------------------------------------------------------------------------------------------

-- (Re)creates the views MAGV_<table> over the warehouse database baza_mag when they read another
-- database, are missing, or wymus is 1. The database name is the only text put into the SQL.
CREATE PROCEDURE RT_PolaczMagazyn (
    IN baza_mag VARCHAR(50),
    IN wymus TINYINT
)
BEGIN
    DECLARE tabele VARCHAR(1000) DEFAULT 'WERSJA_BAZY,FIRMA,MAGAZYN,CENA,JEDNOSTKA,KATEGORIA_ARTYKULU,KATEGORIA_ARTYKULU_TREE,ARTYKUL,JEDNOSTKA_ARTYKULU,CENA_ARTYKULU,PROMOCJA,ZAMIENNIK,ARTYKUL_POWIAZANY,ZDJECIE_ARTYKULU,GRUPA_KONTRAHENTOW,KLASYFIKACJA_KONTRAHENTOW,KONTRAHENT,CENNIK_INDYWIDUALNY,ZAMOWIENIE,POZYCJA_ZAMOWIENIA,DOKUMENT_HANDLOWY,POZYCJA_DOKUMENTU_HANDLOWEGO,ZAPLATA,DOKUMENT_MAGAZYNOWY,POZYCJA_DOKUMENTU_MAGAZYNOWEGO';
    DECLARE tabela VARCHAR(64);
    DECLARE polecenie VARCHAR(500);
    IF NOT EXISTS (SELECT 1 FROM information_schema.SCHEMATA s WHERE s.SCHEMA_NAME = baza_mag) THEN
        SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = 50000, MESSAGE_TEXT = 'Nie ma bazy programu magazynowego podanej w ustawieniach (bazamag).';
    END IF;
    IF IFNULL(wymus, 0) = 1
       OR NOT EXISTS (SELECT 1 FROM REPLIKACJA_STAN r WHERE r.BAZA_MAG = baza_mag)
       OR (SELECT COUNT(*) FROM information_schema.VIEWS v
           WHERE v.TABLE_SCHEMA = DATABASE() AND v.TABLE_NAME LIKE 'magv\_%') < 25 THEN
        WHILE tabele <> '' DO
            SET tabela = SUBSTRING_INDEX(tabele, ',', 1);
            SET tabele = SUBSTRING(tabele, LENGTH(tabela) + 2);
            SET polecenie = CONCAT('CREATE OR REPLACE SQL SECURITY INVOKER VIEW MAGV_', tabela,
                                   ' AS SELECT * FROM `', REPLACE(baza_mag, '`', '``'), '`.', tabela);
            PREPARE widok FROM polecenie;
            EXECUTE widok;
            DEALLOCATE PREPARE widok;
        END WHILE;
        UPDATE REPLIKACJA_STAN r SET r.BAZA_MAG = baza_mag;
    END IF;
END
GO

-- Copies the warehouse tables of the company in parameter 11 into the MAG_ tables. Pictures are
-- copied with their data only when they are kept in the database (gdzie_obrazki B). Runs inside
-- the caller's transaction.
CREATE PROCEDURE RT_KopiujMagazyn (
    IN gdzie_obrazki CHAR(1)
)
BEGIN
    DECLARE firma INT;
    SET firma = (SELECT CAST(NULLIF(TRIM(p.WARTOSC_PARAMETRU), '') AS SIGNED) FROM PARAMETRY p WHERE p.ID_PARAMETRU = 11);
    IF firma IS NULL THEN
        SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = 50000, MESSAGE_TEXT = 'Nie podano identyfikatora firmy w Magu (parametr 11).';
    END IF;

    DELETE FROM MAG_MAGAZYN;
    INSERT INTO MAG_MAGAZYN SELECT * FROM MAGV_MAGAZYN v WHERE v.ID_FIRMY = firma;
    DELETE FROM MAG_CENA;
    INSERT INTO MAG_CENA SELECT * FROM MAGV_CENA v WHERE v.ID_FIRMY = firma;
    DELETE FROM MAG_JEDNOSTKA;
    INSERT INTO MAG_JEDNOSTKA SELECT * FROM MAGV_JEDNOSTKA v;
    DELETE FROM MAG_KATEGORIA_ARTYKULU;
    INSERT INTO MAG_KATEGORIA_ARTYKULU SELECT * FROM MAGV_KATEGORIA_ARTYKULU v WHERE v.ID_FIRMY = firma;
    DELETE FROM MAG_KATEGORIA_ARTYKULU_TREE;
    INSERT INTO MAG_KATEGORIA_ARTYKULU_TREE SELECT * FROM MAGV_KATEGORIA_ARTYKULU_TREE v WHERE v.ID_FIRMY = firma;

    DELETE FROM MAG_ARTYKUL;
    INSERT INTO MAG_ARTYKUL SELECT * FROM MAGV_ARTYKUL v WHERE v.ID_MAGAZYNU IN (SELECT m.ID_MAGAZYNU FROM MAG_MAGAZYN m);
    DELETE FROM MAG_JEDNOSTKA_ARTYKULU;
    INSERT INTO MAG_JEDNOSTKA_ARTYKULU SELECT * FROM MAGV_JEDNOSTKA_ARTYKULU v WHERE v.ID_ARTYKULU IN (SELECT a.ID_ARTYKULU FROM MAG_ARTYKUL a);
    DELETE FROM MAG_CENA_ARTYKULU;
    INSERT INTO MAG_CENA_ARTYKULU SELECT * FROM MAGV_CENA_ARTYKULU v WHERE v.ID_ARTYKULU IN (SELECT a.ID_ARTYKULU FROM MAG_ARTYKUL a);
    DELETE FROM MAG_PROMOCJA;
    INSERT INTO MAG_PROMOCJA SELECT * FROM MAGV_PROMOCJA v WHERE v.ID_ARTYKULU IN (SELECT a.ID_ARTYKULU FROM MAG_ARTYKUL a);
    DELETE FROM MAG_ZAMIENNIK;
    INSERT INTO MAG_ZAMIENNIK SELECT * FROM MAGV_ZAMIENNIK v WHERE v.ID_ARTYKULU IN (SELECT a.ID_ARTYKULU FROM MAG_ARTYKUL a);
    DELETE FROM MAG_ARTYKUL_POWIAZANY;
    INSERT INTO MAG_ARTYKUL_POWIAZANY SELECT * FROM MAGV_ARTYKUL_POWIAZANY v WHERE v.ID_ARTYKULU IN (SELECT a.ID_ARTYKULU FROM MAG_ARTYKUL a);
    DELETE FROM MAG_ZDJECIE_ARTYKULU;
    INSERT INTO MAG_ZDJECIE_ARTYKULU (ID_BLOBA, ID_ARTYKULU, NAZWA_PLIKU, ROZSZERZENIE, ZDJECIE)
    SELECT v.ID_BLOBA, v.ID_ARTYKULU, v.NAZWA_PLIKU, v.ROZSZERZENIE, CASE WHEN IFNULL(gdzie_obrazki, 'B') = 'B' THEN v.ZDJECIE END
    FROM MAGV_ZDJECIE_ARTYKULU v WHERE v.ID_ARTYKULU IN (SELECT a.ID_ARTYKULU FROM MAG_ARTYKUL a);

    DELETE FROM MAG_GRUPA_KONTRAHENTOW;
    INSERT INTO MAG_GRUPA_KONTRAHENTOW SELECT * FROM MAGV_GRUPA_KONTRAHENTOW v WHERE v.ID_FIRMY = firma;
    DELETE FROM MAG_KLASYFIKACJA_KONTRAHENTOW;
    INSERT INTO MAG_KLASYFIKACJA_KONTRAHENTOW SELECT * FROM MAGV_KLASYFIKACJA_KONTRAHENTOW v WHERE v.ID_FIRMY = firma;
    DELETE FROM MAG_KONTRAHENT;
    INSERT INTO MAG_KONTRAHENT SELECT * FROM MAGV_KONTRAHENT v WHERE v.ID_FIRMY = firma;
    DELETE FROM MAG_CENNIK_INDYWIDUALNY;
    INSERT INTO MAG_CENNIK_INDYWIDUALNY SELECT * FROM MAGV_CENNIK_INDYWIDUALNY v WHERE v.ID_KONTRAHENTA IN (SELECT k.ID_KONTRAHENTA FROM MAG_KONTRAHENT k);

    DELETE FROM MAG_ZAMOWIENIE;
    INSERT INTO MAG_ZAMOWIENIE SELECT * FROM MAGV_ZAMOWIENIE v WHERE v.ID_FIRMY = firma;
    DELETE FROM MAG_POZYCJA_ZAMOWIENIA;
    INSERT INTO MAG_POZYCJA_ZAMOWIENIA SELECT * FROM MAGV_POZYCJA_ZAMOWIENIA v WHERE v.ID_ZAMOWIENIA IN (SELECT z.ID_ZAMOWIENIA FROM MAG_ZAMOWIENIE z);
    DELETE FROM MAG_DOKUMENT_HANDLOWY;
    INSERT INTO MAG_DOKUMENT_HANDLOWY SELECT * FROM MAGV_DOKUMENT_HANDLOWY v WHERE v.ID_FIRMY = firma;
    DELETE FROM MAG_POZYCJA_DOKUMENTU_HANDLOWEGO;
    INSERT INTO MAG_POZYCJA_DOKUMENTU_HANDLOWEGO SELECT * FROM MAGV_POZYCJA_DOKUMENTU_HANDLOWEGO v WHERE v.ID_DOKUMENTU_HANDLOWEGO IN (SELECT d.ID_DOKUMENTU_HANDLOWEGO FROM MAG_DOKUMENT_HANDLOWY d);
    DELETE FROM MAG_ZAPLATA;
    INSERT INTO MAG_ZAPLATA SELECT * FROM MAGV_ZAPLATA v WHERE v.ID_DOKUMENTU_HANDLOWEGO IN (SELECT d.ID_DOKUMENTU_HANDLOWEGO FROM MAG_DOKUMENT_HANDLOWY d);
    DELETE FROM MAG_DOKUMENT_MAGAZYNOWY;
    INSERT INTO MAG_DOKUMENT_MAGAZYNOWY SELECT * FROM MAGV_DOKUMENT_MAGAZYNOWY v WHERE v.ID_FIRMY = firma;
    DELETE FROM MAG_POZYCJA_DOKUMENTU_MAGAZYNOWEGO;
    INSERT INTO MAG_POZYCJA_DOKUMENTU_MAGAZYNOWEGO SELECT * FROM MAGV_POZYCJA_DOKUMENTU_MAGAZYNOWEGO v WHERE v.ID_DOK_MAGAZYNOWEGO IN (SELECT d.ID_DOK_MAGAZYNOWEGO FROM MAG_DOKUMENT_MAGAZYNOWY d);
END
GO

-- Refreshes the warehouse columns of the offered articles (TOWARY) from the MAG_ copies: all of
-- them, or only tylko_artykul when it is given (for the articles admin adding one article).
-- pole_opisu: OPIS, UWAGI or OSTRZEZENIE (parameter 37); obsluga_jm: M, D or W (parameter 49).
CREATE PROCEDURE RT_OdswiezTowary (
    IN pole_opisu VARCHAR(50),
    IN obsluga_jm CHAR(1),
    IN tylko_artykul INT
)
BEGIN
    UPDATE TOWARY t
    JOIN MAG_ARTYKUL a ON a.ID_ARTYKULU = t.ID_ARTYKULU
    LEFT JOIN MAG_JEDNOSTKA_ARTYKULU ja ON ja.ID_ARTYKULU = a.ID_ARTYKULU
        AND ja.ID_JEDNOSTKI = CASE WHEN obsluga_jm = 'D' THEN IFNULL(a.ID_JEDNOSTKI_SPRZ, a.ID_JEDNOSTKI) ELSE a.ID_JEDNOSTKI END
    LEFT JOIN MAG_JEDNOSTKA j ON j.ID_JEDNOSTKI = IFNULL(ja.ID_JEDNOSTKI, a.ID_JEDNOSTKI)
    LEFT JOIN MAG_CENA_ARTYKULU c ON c.ID_ARTYKULU = a.ID_ARTYKULU AND c.ID_CENY = t.ID_CENY
    LEFT JOIN (SELECT p.ID_ARTYKULU, MIN(p.CENA_NETTO) AS CENA_NETTO, MIN(p.CENA_BRUTTO) AS CENA_BRUTTO, MAX(p.DATA_DO) AS DATA_DO
               FROM MAG_PROMOCJA p WHERE NOW() BETWEEN p.DATA_OD AND p.DATA_DO
               GROUP BY p.ID_ARTYKULU) p ON p.ID_ARTYKULU = a.ID_ARTYKULU
    LEFT JOIN MAG_KATEGORIA_ARTYKULU_TREE kt ON kt.ID_KATEGORII_TREE = a.ID_KATEGORII_TREE
    SET t.AKTYWNY = 1,
        t.ID_MAGAZYNU = a.ID_MAGAZYNU,
        t.INDEKS_KATALOGOWY = a.INDEKS_KATALOGOWY,
        t.INDEKS_HANDLOWY = a.INDEKS_HANDLOWY,
        t.NAZWA = a.NAZWA,
        t.NAZWA2 = a.NAZWA2,
        t.NAZWA_DLUGA = CONCAT(a.INDEKS_KATALOGOWY, ' ', a.NAZWA),
        t.KOD_KRESKOWY = a.KOD_KRESKOWY,
        t.PRODUCENT = a.PRODUCENT,
        t.OPIS = CASE pole_opisu WHEN 'UWAGI' THEN a.UWAGI WHEN 'OSTRZEZENIE' THEN a.OSTRZEZENIE ELSE a.OPIS END,
        t.JEST_ZDJECIE = (SELECT COUNT(*) FROM MAG_ZDJECIE_ARTYKULU z WHERE z.ID_ARTYKULU = a.ID_ARTYKULU),
        t.ID_KATEGORII = a.ID_KATEGORII,
        t.KOD_TREE = kt.KOD_TREE,
        t.ID_JEDNOSTKI = j.ID_JEDNOSTKI,
        t.JM = j.SKROT,
        t.PODZIELNA = IFNULL(j.PODZIELNA, 0),
        t.PRZELICZNIK = IFNULL(ja.PRZELICZNIK, 1),
        t.KOD_VAT = a.KOD_VAT,
        t.CENA_NETTO = ROUND(c.CENA_NETTO * IFNULL(ja.PRZELICZNIK, 1), 2),
        t.CENA_BRUTTO = ROUND(c.CENA_BRUTTO * IFNULL(ja.PRZELICZNIK, 1), 2),
        t.STAN = a.STAN / IFNULL(ja.PRZELICZNIK, 1),
        t.DOSTEPNE = GREATEST(a.STAN - a.ZAREZERWOWANO, 0) / IFNULL(ja.PRZELICZNIK, 1),
        t.CZY_PROMOCJA = CASE WHEN p.ID_ARTYKULU IS NULL THEN 0 ELSE 1 END,
        t.CENA_PROMOCJI_N = ROUND(p.CENA_NETTO * IFNULL(ja.PRZELICZNIK, 1), 2),
        t.CENA_PROMOCJI_B = ROUND(p.CENA_BRUTTO * IFNULL(ja.PRZELICZNIK, 1), 2),
        t.PROMOCJA_DO = p.DATA_DO,
        t.CZY_ZAMIENNIKI = CASE WHEN EXISTS (SELECT 1 FROM MAG_ZAMIENNIK zm WHERE zm.ID_ARTYKULU = a.ID_ARTYKULU) THEN 1 ELSE 0 END,
        t.CZY_WIAZANE = CASE WHEN EXISTS (SELECT 1 FROM MAG_ARTYKUL_POWIAZANY pw WHERE pw.ID_ARTYKULU = a.ID_ARTYKULU) THEN 1 ELSE 0 END,
        t.PRG_LOJAL = a.PRG_LOJAL,
        t.PRG_ILOSC = a.PRG_ILOSC,
        t.DATA_AKTUALIZACJI = NOW()
    WHERE tylko_artykul IS NULL OR t.ID_ARTYKULU = tylko_artykul;

    UPDATE TOWARY t
    SET t.JEST_OPIS = CASE WHEN TRIM(IFNULL(t.OPIS, '')) = '' THEN 0 ELSE 1 END,
        t.CZY_NOWOSC = CASE WHEN t.NOWOSC_DO < NOW() THEN 0 ELSE t.CZY_NOWOSC END
    WHERE tylko_artykul IS NULL OR t.ID_ARTYKULU = tylko_artykul;

    -- Articles gone from the warehouse stay offered but inactive and unavailable.
    UPDATE TOWARY t
    SET t.AKTYWNY = 0, t.STAN = 0, t.DOSTEPNE = 0, t.CZY_PROMOCJA = 0, t.DATA_AKTUALIZACJI = NOW()
    WHERE (tylko_artykul IS NULL OR t.ID_ARTYKULU = tylko_artykul)
      AND NOT EXISTS (SELECT 1 FROM MAG_ARTYKUL a WHERE a.ID_ARTYKULU = t.ID_ARTYKULU);
END
GO

-- The replication (Global.asax, techniczna "replikacja", the replication events): copies the
-- warehouse database baza_mag into the MAG_ tables and refreshes the offered articles, in one
-- transaction, holding the lock '<database>.replikacja' (a second run waits up to a minute, then
-- fails). The outcome goes to REPLIKACJA_STAN; an error is also passed on to the caller.
CREATE PROCEDURE SH_UpdateTowaryMag (
    IN baza_mag VARCHAR(50),
    IN pole_opisu VARCHAR(50),
    IN gdzie_obrazki CHAR(1),
    IN obsluga_jm CHAR(1)
)
BEGIN
    IF IFNULL(GET_LOCK(CONCAT(DATABASE(), '.replikacja'), 60), 0) = 0 THEN
        SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = 50000, MESSAGE_TEXT = 'Trwa replikacja bazy danych, spróbuj za chwilę.';
    END IF;
    BEGIN
        DECLARE blad VARCHAR(4000);
        DECLARE EXIT HANDLER FOR SQLEXCEPTION
        BEGIN
            GET DIAGNOSTICS CONDITION 1 blad = MESSAGE_TEXT;
            ROLLBACK;
            UPDATE REPLIKACJA_STAN r SET r.KONIEC = NOW(), r.STATUS = 'BLAD', r.BLAD = blad;
            DO RELEASE_LOCK(CONCAT(DATABASE(), '.replikacja'));
            RESIGNAL;
        END;
        UPDATE REPLIKACJA_STAN r SET r.POCZATEK = NOW(), r.KONIEC = NULL, r.STATUS = 'W TOKU', r.BLAD = NULL;
        IF TRIM(IFNULL(baza_mag, '')) = '' THEN
            SIGNAL SQLSTATE '45000' SET MYSQL_ERRNO = 50000, MESSAGE_TEXT = 'Nie podano bazy programu magazynowego (bazamag).';
        END IF;
        CALL RT_PolaczMagazyn(baza_mag, 0);
        START TRANSACTION;
        CALL RT_KopiujMagazyn(gdzie_obrazki);
        CALL RT_OdswiezTowary(IFNULL(pole_opisu, 'OPIS'), IFNULL(obsluga_jm, 'M'), NULL);
        COMMIT;
        UPDATE REPLIKACJA_STAN r SET r.KONIEC = NOW(), r.STATUS = 'OK';
        DO RELEASE_LOCK(CONCAT(DATABASE(), '.replikacja'));
    END;
END
GO

-- Rebuilds the contractors' price lists (CENNIKI_INDYWIDUALNE) from the MAG_ copies and the
-- offered articles.
CREATE PROCEDURE SH_InsertCennikiIndywidualne ()
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION
    BEGIN
        ROLLBACK;
        RESIGNAL;
    END;
    START TRANSACTION;
    DELETE FROM CENNIKI_INDYWIDUALNE;
    INSERT INTO CENNIKI_INDYWIDUALNE (ID_KONTRAHENTA, ID_ARTYKULU, CENA_NETTO, CENA_BRUTTO, RABAT_PROC)
    SELECT x.ID_KONTRAHENTA, x.ID_ARTYKULU, x.CENA_NETTO, x.CENA_BRUTTO,
           CASE WHEN x.CENA_SKLEPU > 0 THEN ROUND(100 * (x.CENA_SKLEPU - x.CENA_NETTO) / x.CENA_SKLEPU, 2) ELSE 0 END
    FROM (SELECT k.ID_KONTRAHENTA, t.ID_ARTYKULU, t.CENA_NETTO AS CENA_SKLEPU,
                 CASE WHEN ci.ID_ARTYKULU IS NOT NULL THEN ROUND(ci.CENA_NETTO * t.PRZELICZNIK, 2)
                      WHEN cp.ID_ARTYKULU IS NOT NULL THEN ROUND(cp.CENA_NETTO * t.PRZELICZNIK, 2)
                      ELSE ROUND(t.CENA_NETTO * (100 - k.RABAT) / 100, 2) END AS CENA_NETTO,
                 CASE WHEN ci.ID_ARTYKULU IS NOT NULL THEN ROUND(ci.CENA_BRUTTO * t.PRZELICZNIK, 2)
                      WHEN cp.ID_ARTYKULU IS NOT NULL THEN ROUND(cp.CENA_BRUTTO * t.PRZELICZNIK, 2)
                      ELSE ROUND(t.CENA_BRUTTO * (100 - k.RABAT) / 100, 2) END AS CENA_BRUTTO
          FROM MAG_KONTRAHENT k
          JOIN TOWARY t ON t.AKTYWNY = 1 AND t.CENA_NETTO IS NOT NULL
          LEFT JOIN MAG_CENNIK_INDYWIDUALNY ci ON ci.ID_KONTRAHENTA = k.ID_KONTRAHENTA AND ci.ID_ARTYKULU = t.ID_ARTYKULU
          LEFT JOIN MAG_CENA_ARTYKULU cp ON cp.ID_ARTYKULU = t.ID_ARTYKULU AND cp.ID_CENY = k.ID_CENY
          WHERE k.ID_CENY IS NOT NULL OR k.RABAT <> 0
             OR EXISTS (SELECT 1 FROM MAG_CENNIK_INDYWIDUALNY c2 WHERE c2.ID_KONTRAHENTA = k.ID_KONTRAHENTA)) x;
    COMMIT;
END
GO

-- Runs one replication with the shop's settings (the events' body, SH_RebuildReplication): the
-- warehouse database from BAZA_MAG, parameters 37 and 49; pelna 1 also rebuilds the price lists.
-- Does nothing while bazamag or parameter 11 is empty.
CREATE PROCEDURE RT_Replikacja (
    IN pelna TINYINT
)
BEGIN
    DECLARE baza VARCHAR(50);
    DECLARE firma VARCHAR(50);
    DECLARE opis VARCHAR(50);
    DECLARE jm CHAR(1);
    DECLARE obrazki CHAR(1);
    SET baza = (SELECT MAX(b.BAZA_MAG) FROM BAZA_MAG b);
    SET firma = (SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = 11);
    IF TRIM(IFNULL(baza, '')) <> '' AND TRIM(IFNULL(firma, '')) <> '' THEN
        SET opis = (SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = 37);
        SET jm = (SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = 49);
        CALL SH_GdzieObrazki(baza, firma, obrazki);
        CALL SH_UpdateTowaryMag(baza, opis, obrazki, jm);
        IF pelna = 1 THEN
            CALL SH_InsertCennikiIndywidualne();
        END IF;
    END IF;
END
GO

-- The job's schedule from the parameters: every co_ile minutes (parameter 54, 30 when it is not
-- a number of at least 1), anchored today at parameter 72 (HH:MM, 03:00 when it is not a time).
CREATE PROCEDURE RT_HarmonogramReplikacji (
    OUT co_ile INT,
    OUT poczatek DATETIME
)
BEGIN
    SET co_ile = (SELECT CAST(TRIM(p.WARTOSC_PARAMETRU) AS SIGNED) FROM PARAMETRY p WHERE p.ID_PARAMETRU = 54);
    IF IFNULL(co_ile, 0) < 1 THEN
        SET co_ile = 30;
    END IF;
    SET poczatek = (SELECT STR_TO_DATE(CONCAT(CURRENT_DATE, ' ', TRIM(p.WARTOSC_PARAMETRU)), '%Y-%m-%d %H:%i')
                    FROM PARAMETRY p WHERE p.ID_PARAMETRU = 72);
    IF poczatek IS NULL THEN
        SET poczatek = TIMESTAMP(CURRENT_DATE, '03:00:00');
    END IF;
END
GO

-- Creates (again) the replication job: the events REPLIKACJA (every parameter-54 minutes) and
-- REPLIKACJA_PELNA (daily at parameter 72), enabled.
CREATE PROCEDURE SH_UtworzReplikacje ()
BEGIN
    DECLARE co_ile INT;
    DECLARE poczatek DATETIME;
    CALL RT_HarmonogramReplikacji(co_ile, poczatek);
    DROP EVENT IF EXISTS REPLIKACJA;
    PREPARE zdarzenie FROM 'CREATE EVENT REPLIKACJA ON SCHEDULE EVERY ? MINUTE STARTS ? ON COMPLETION PRESERVE ENABLE COMMENT ''Torravan: replikacja danych z bazy magazynowej'' DO CALL RT_Replikacja(0)';
    EXECUTE zdarzenie USING co_ile, poczatek;
    DROP EVENT IF EXISTS REPLIKACJA_PELNA;
    PREPARE zdarzenie FROM 'CREATE EVENT REPLIKACJA_PELNA ON SCHEDULE EVERY 1 DAY STARTS ? ON COMPLETION PRESERVE ENABLE COMMENT ''Torravan: pełna replikacja z cennikami indywidualnymi'' DO CALL RT_Replikacja(1)';
    EXECUTE zdarzenie USING poczatek;
    DEALLOCATE PREPARE zdarzenie;
END
GO

-- Enables the replication job, with the interval now in parameter 54 (the configuration page
-- saves it between SH_JobStop and SH_JobStart). Does nothing when there is no job.
CREATE PROCEDURE SH_JobStart ()
BEGIN
    DECLARE co_ile INT;
    DECLARE poczatek DATETIME;
    IF EXISTS (SELECT 1 FROM information_schema.EVENTS e WHERE e.EVENT_SCHEMA = DATABASE() AND e.EVENT_NAME = 'REPLIKACJA') THEN
        CALL RT_HarmonogramReplikacji(co_ile, poczatek);
        PREPARE zdarzenie FROM 'ALTER EVENT REPLIKACJA ON SCHEDULE EVERY ? MINUTE STARTS ? ENABLE';
        EXECUTE zdarzenie USING co_ile, poczatek;
        DEALLOCATE PREPARE zdarzenie;
    END IF;
    IF EXISTS (SELECT 1 FROM information_schema.EVENTS e WHERE e.EVENT_SCHEMA = DATABASE() AND e.EVENT_NAME = 'REPLIKACJA_PELNA') THEN
        ALTER EVENT REPLIKACJA_PELNA ENABLE;
    END IF;
END
GO

-- Disables the replication job (a run already going on finishes). Does nothing when there is no
-- job.
CREATE PROCEDURE SH_JobStop ()
BEGIN
    IF EXISTS (SELECT 1 FROM information_schema.EVENTS e WHERE e.EVENT_SCHEMA = DATABASE() AND e.EVENT_NAME = 'REPLIKACJA') THEN
        ALTER EVENT REPLIKACJA DISABLE;
    END IF;
    IF EXISTS (SELECT 1 FROM information_schema.EVENTS e WHERE e.EVENT_SCHEMA = DATABASE() AND e.EVENT_NAME = 'REPLIKACJA_PELNA') THEN
        ALTER EVENT REPLIKACJA_PELNA DISABLE;
    END IF;
END
GO

-- 1 while a replication runs (it holds the lock '<database>.replikacja'). The callers declare
-- the output as Bit.
CREATE PROCEDURE RT_CzyTrwaReplikacja (
    OUT trwa BOOLEAN
)
BEGIN
    SET trwa = IS_USED_LOCK(CONCAT(DATABASE(), '.replikacja')) IS NOT NULL;
END
GO

-- Technical page "odbudowa replikacji": links the warehouse database again, creates the job
-- again and runs a full replication now.
CREATE PROCEDURE SH_RebuildReplication ()
BEGIN
    DECLARE baza VARCHAR(50);
    SET baza = (SELECT MAX(b.BAZA_MAG) FROM BAZA_MAG b);
    IF TRIM(IFNULL(baza, '')) <> '' THEN
        CALL RT_PolaczMagazyn(baza, 1);
    END IF;
    CALL SH_UtworzReplikacje();
    CALL RT_Replikacja(1);
END
GO

-- Replication state for the admin pages, one line each: the last replication, the next run of
-- the job, the status; error is TAK (with error_msg) when the last run failed or broke off.
CREATE PROCEDURE SH_SelectInfoReplikacji (
    OUT last_date_autoreplikacja VARCHAR(250),
    OUT next_date_autoreplikacja VARCHAR(250),
    OUT status_replikacji VARCHAR(250),
    OUT error_msg VARCHAR(4000),
    OUT error CHAR(3)
)
BEGIN
    DECLARE zadania INT;
    DECLARE nastepna DATETIME;
    DECLARE poczatek DATETIME;
    DECLARE koniec DATETIME;
    DECLARE stan VARCHAR(10);
    DECLARE blad VARCHAR(4000);
    SELECT COUNT(*),
           MIN(CASE WHEN z.STATUS <> 'ENABLED' THEN NULL
                    WHEN z.STARTS > NOW() THEN z.STARTS
                    ELSE z.STARTS + INTERVAL (FLOOR(TIMESTAMPDIFF(SECOND, z.STARTS, NOW()) / z.SEKUNDY) + 1) * z.SEKUNDY SECOND END)
    INTO zadania, nastepna
    FROM (SELECT e.STATUS, e.STARTS,
                 CAST(e.INTERVAL_VALUE AS SIGNED) * CASE e.INTERVAL_FIELD WHEN 'DAY' THEN 86400 WHEN 'HOUR' THEN 3600 ELSE 60 END AS SEKUNDY
          FROM information_schema.EVENTS e
          WHERE e.EVENT_SCHEMA = DATABASE() AND e.EVENT_NAME IN ('REPLIKACJA', 'REPLIKACJA_PELNA')) z;
    SELECT r.POCZATEK, r.KONIEC, r.STATUS, r.BLAD INTO poczatek, koniec, stan, blad FROM REPLIKACJA_STAN r LIMIT 1;

    SET last_date_autoreplikacja = CONCAT('Ostatnia replikacja: ',
        IFNULL(DATE_FORMAT(IFNULL(koniec, poczatek), '%Y-%m-%d %H:%i:%s'), 'jeszcze nie wykonana'));
    SET next_date_autoreplikacja = CONCAT('Następna replikacja: ',
        CASE WHEN zadania = 0 THEN 'brak zadania replikacji'
             WHEN nastepna IS NULL THEN 'zadanie replikacji wyłączone'
             WHEN @@event_scheduler <> 'ON' THEN CONCAT(DATE_FORMAT(nastepna, '%Y-%m-%d %H:%i:%s'), ' (harmonogram serwera wyłączony)')
             ELSE DATE_FORMAT(nastepna, '%Y-%m-%d %H:%i:%s') END);
    SET status_replikacji = CONCAT('Status replikacji: ',
        CASE WHEN IS_USED_LOCK(CONCAT(DATABASE(), '.replikacja')) IS NOT NULL THEN 'w toku'
             WHEN stan = 'OK' THEN 'zakończona poprawnie'
             WHEN stan = 'BLAD' THEN 'zakończona błędem'
             WHEN stan = 'W TOKU' THEN 'przerwana'
             ELSE 'nie uruchamiana' END);
    SET error = CASE WHEN IS_USED_LOCK(CONCAT(DATABASE(), '.replikacja')) IS NULL AND stan IN ('BLAD', 'W TOKU') THEN 'TAK' ELSE 'NIE' END;
    SET error_msg = CASE WHEN error = 'TAK' THEN IFNULL(blad, 'Replikacja została przerwana.') ELSE '' END;
END
GO

-- Version of the warehouse database (one row, NULL when it cannot be read).
CREATE PROCEDURE SH_SelectWersjaMag ()
BEGIN
    DECLARE wersja VARCHAR(20) DEFAULT NULL;
    DECLARE baza VARCHAR(50);
    DECLARE CONTINUE HANDLER FOR SQLEXCEPTION SET wersja = NULL;
    SET baza = (SELECT MAX(b.BAZA_MAG) FROM BAZA_MAG b);
    IF TRIM(IFNULL(baza, '')) <> '' THEN
        CALL RT_PolaczMagazyn(baza, 0);
        SET wersja = (SELECT MAX(w.NR_WERSJI) FROM MAGV_WERSJA_BAZY w);
    END IF;
    SELECT wersja AS NR_WERSJI;
END
GO

-- Pending replication refresh set by the installer's update (WERSJA.CZY_REPLIKACJA; not empty:
-- pending), read at application start.
CREATE PROCEDURE SH_SelectWersjaReplikacja ()
BEGIN
    SELECT w.CZY_REPLIKACJA FROM WERSJA w;
END
GO

-- Clears the pending replication refresh.
CREATE PROCEDURE SH_UpdateWersjaReplikacja ()
BEGIN
    UPDATE WERSJA w SET w.CZY_REPLIKACJA = NULL;
END
GO

-- =============================================================================================
-- Area S3: sign-in (users, clients, client groups)
-- =============================================================================================
--
-- The shop's users sign in with LOGIN and HASLO (SH_LogowanieUzytkownika). A user of permission
-- group 1 is an administrator (user 1, the admin pages); the others are customers, each bound to a
-- client (KLIENCI), which is made from a warehouse contractor (ID_KONTRAHENTA, MAG_KONTRAHENT) or
-- stands alone (a client without a contractor). A client's group (GRUPY_KLIENTOW) holds the
-- settings its users get at sign-in.

-- ---------------------------------------------------------------------------------------------
-- Tables
-- ---------------------------------------------------------------------------------------------

-- Client groups and their settings (TAK / NIE): CZY_GRUPY_CEN prices of the client's price level,
-- CZY_RABATY the contractor's discount, CZY_POKAZYWAC_RABAT discount shown, CZY_BLOKADA_SPRZEDAZY
-- sales blocked (KOMUNIKATY 7); TERMIN_REAL_ZAM days to fulfil an order.
CREATE TABLE GRUPY_KLIENTOW (
    ID_GRUPY_KLIENTOW INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    NAZWA_GRUPY VARCHAR(50) NOT NULL,
    CZY_GRUPY_CEN CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_RABATY CHAR(3) NOT NULL DEFAULT 'NIE',
    TERMIN_REAL_ZAM INT NOT NULL DEFAULT 0,
    CZY_POKAZYWAC_RABAT CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_BLOKADA_SPRZEDAZY CHAR(3) NOT NULL DEFAULT 'NIE'
)
GO

-- Clients: the contractor's data as the shop knows it (copied from MAG_KONTRAHENT when the client is
-- made or updated from the warehouse), ID_CENY the contractor's price level, RABAT its discount in
-- percent. ID_GRUPY_KLIENTOW is a row of GRUPY_KLIENTOW (NULL: no group).
CREATE TABLE KLIENCI (
    ID_KLIENTA INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    ID_KONTRAHENTA INT NULL,
    ID_GRUPY_KLIENTOW INT NULL,
    ID_CENY INT NULL,
    RABAT DECIMAL(5,2) NOT NULL DEFAULT 0,
    NAZWA VARCHAR(100) NOT NULL,
    NAZWA_PELNA VARCHAR(250) NULL,
    NIP VARCHAR(30) NULL,
    KOD_POCZTOWY VARCHAR(10) NULL,
    MIEJSCOWOSC VARCHAR(60) NULL,
    ULICA_LOKAL VARCHAR(100) NULL,
    ADRES_EMAIL VARCHAR(100) NULL,
    TELEFON VARCHAR(30) NULL
)
GO

-- Users. The rights (TAK / NIE) are the permission group's, copied to the user when the group is
-- given and editable per user. ID_KLIENTA is a row of KLIENCI (NULL for the administrator), ID_GRUPY
-- a row of GRUPY_UPRAWNIEN. KLUCZ is the key of a password reminder link (NULL: none).
CREATE TABLE UZYTKOWNICY (
    ID_UZYTKOWNIKA INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    ID_KLIENTA INT NULL,
    ID_GRUPY INT NULL,
    LOGIN VARCHAR(50) NOT NULL UNIQUE,
    HASLO VARCHAR(20) NOT NULL,
    IMIE_U VARCHAR(30) NULL,
    NAZWISKO_U VARCHAR(50) NULL,
    EMAIL_U VARCHAR(50) NULL,
    TELEFON_U VARCHAR(30) NULL,
    CZY_MAGAZYNY CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_STANY CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_ZAMOWIENIA CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_WSZYSTKIE_ZAMOWIENIA CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_STAN_REALIZACJI CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_FAKTURY CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_ROZRACHUNKI CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_MAILING CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_ZABLOKOWANY CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_CENY CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_WZ CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_EXPORT_TXT CHAR(3) NOT NULL DEFAULT 'NIE',
    KLUCZ VARCHAR(15) NULL
)
GO

-- The technical message shown on ~/tech.aspx while parameter 32 is TAK; one row (edited in
-- Definicje, SH_UpdateKomunikatTech).
CREATE TABLE KOMUNIKAT_TECH (
    KOMUNIKAT_TECH VARCHAR(500) NOT NULL
)
GO

-- ---------------------------------------------------------------------------------------------
-- Default rows
-- ---------------------------------------------------------------------------------------------

INSERT INTO GRUPY_KLIENTOW (ID_GRUPY_KLIENTOW, NAZWA_GRUPY, CZY_GRUPY_CEN, CZY_RABATY, TERMIN_REAL_ZAM, CZY_POKAZYWAC_RABAT, CZY_BLOKADA_SPRZEDAZY) VALUES
(1, 'Odbiorcy hurtowi', 'TAK', 'TAK', 3, 'TAK', 'NIE'),
(2, 'Odbiorcy detaliczni', 'NIE', 'NIE', 7, 'NIE', 'NIE')
GO

-- Client 1 is the warehouse's contractor 2 (BUDMAX, price level 2).
INSERT INTO KLIENCI (ID_KLIENTA, ID_KONTRAHENTA, ID_GRUPY_KLIENTOW, ID_CENY, RABAT, NAZWA, NAZWA_PELNA, NIP, KOD_POCZTOWY, MIEJSCOWOSC, ULICA_LOKAL, ADRES_EMAIL, TELEFON) VALUES
(1, 2, 1, 2, 0, 'BUDMAX', 'BUDMAX Sp. z o.o.', '5271234567', '02-001', 'Warszawa', 'ul. Budowlana 12', 'biuro@budmax.example', '22 111 22 33')
GO

-- User 1 is the administrator (login admin, password Admin123); user 2 a customer of client 1
-- (login klient@budmax.example, password Klient123). Both are in the README.
INSERT INTO UZYTKOWNICY (ID_UZYTKOWNIKA, ID_KLIENTA, ID_GRUPY, LOGIN, HASLO, IMIE_U, NAZWISKO_U, EMAIL_U, TELEFON_U, CZY_MAGAZYNY, CZY_STANY, CZY_ZAMOWIENIA, CZY_WSZYSTKIE_ZAMOWIENIA, CZY_STAN_REALIZACJI, CZY_FAKTURY, CZY_ROZRACHUNKI, CZY_MAILING, CZY_ZABLOKOWANY, CZY_CENY, CZY_WZ, CZY_EXPORT_TXT) VALUES
(1, NULL, 1, 'admin', 'Admin123', 'Administrator', 'Sklepu', 'sklep@torravan.local', NULL, 'TAK', 'TAK', 'TAK', 'TAK', 'TAK', 'TAK', 'TAK', 'TAK', 'NIE', 'TAK', 'TAK', 'TAK'),
(2, 1, 2, 'klient@budmax.example', 'Klient123', 'Jan', 'Nowak', 'klient@budmax.example', '600 100 200', 'TAK', 'TAK', 'TAK', 'NIE', 'TAK', 'TAK', 'TAK', 'NIE', 'NIE', 'TAK', 'TAK', 'TAK')
GO

INSERT INTO KOMUNIKAT_TECH (KOMUNIKAT_TECH) VALUES ('Trwa przerwa techniczna. Sklep będzie dostępny wkrótce.
Przepraszamy za utrudnienia.')
GO

-- ---------------------------------------------------------------------------------------------
-- Procedures
-- ---------------------------------------------------------------------------------------------

-- Signs a user in: login and password (the password case-sensitive) of UZYTKOWNICY. Unknown
-- credentials leave every output NULL. Otherwise the user's id, name, permission group and rights,
-- and for a customer the client's data: its group's settings, the discount (when
-- czy_rabat_na_zam, parameter 42, is TAK), the debt (unpaid invoices of the contractor) and the
-- loyalty points. Sales are blocked when the client's group or the contractor blocks them;
-- promotions are shown unless the client buys at its price level and parameter 41 is NIE.
-- baza_mag is not needed: the contractor's data is read from the shop's copy (MAG_ tables).
CREATE PROCEDURE SH_LogowanieUzytkownika (
    IN baza_mag VARCHAR(50),
    IN login VARCHAR(50),
    IN haslo VARCHAR(20),
    IN czy_rabat_na_zam VARCHAR(50),
    OUT id_uzytkownika DECIMAL(9,0),
    OUT uzytkownik VARCHAR(81),
    OUT id_grupy DECIMAL(9,0),
    OUT czy_magazyny VARCHAR(3),
    OUT czy_stany VARCHAR(3),
    OUT czy_zamowienia VARCHAR(3),
    OUT czy_wszystkie_zamowienia VARCHAR(3),
    OUT czy_faktury VARCHAR(3),
    OUT czy_rozrachunki VARCHAR(3),
    OUT czy_rabaty VARCHAR(3),
    OUT czy_zablokowany VARCHAR(3),
    OUT czy_stan_realizacji VARCHAR(3),
    OUT czy_grupy_cen VARCHAR(3),
    OUT czy_ceny VARCHAR(3),
    OUT id_klienta DECIMAL(9,0),
    OUT zadluzenie DECIMAL(14,2),
    OUT limit_kupiecki DECIMAL(14,2),
    OUT rabat_kontr DECIMAL(12,2),
    OUT czy_wz VARCHAR(3),
    OUT czy_pokazywac_rabat VARCHAR(3),
    OUT czy_program_lojal VARCHAR(50),
    OUT rodz_prg_lojal VARCHAR(200),
    OUT kontr_lojal_pkt INT,
    OUT czy_blokada_sprzedazy VARCHAR(3),
    OUT czy_promo VARCHAR(3),
    OUT czy_export_txt VARCHAR(3)
)
BEGIN
    DECLARE id_kontrahenta INT;
    SELECT u.ID_UZYTKOWNIKA, TRIM(CONCAT(IFNULL(u.IMIE_U, ''), ' ', IFNULL(u.NAZWISKO_U, ''))), u.ID_GRUPY,
           u.CZY_MAGAZYNY, u.CZY_STANY, u.CZY_ZAMOWIENIA, u.CZY_WSZYSTKIE_ZAMOWIENIA, u.CZY_FAKTURY,
           u.CZY_ROZRACHUNKI, u.CZY_ZABLOKOWANY, u.CZY_STAN_REALIZACJI, u.CZY_CENY, u.CZY_WZ,
           u.CZY_EXPORT_TXT, u.ID_KLIENTA, k.ID_KONTRAHENTA,
           IFNULL(g.CZY_RABATY, 'NIE'), IFNULL(g.CZY_GRUPY_CEN, 'NIE'), IFNULL(g.CZY_POKAZYWAC_RABAT, 'NIE'),
           IFNULL(g.CZY_BLOKADA_SPRZEDAZY, 'NIE'),
           CASE WHEN czy_rabat_na_zam = 'TAK' THEN IFNULL(k.RABAT, 0) ELSE 0 END
    INTO id_uzytkownika, uzytkownik, id_grupy,
         czy_magazyny, czy_stany, czy_zamowienia, czy_wszystkie_zamowienia, czy_faktury,
         czy_rozrachunki, czy_zablokowany, czy_stan_realizacji, czy_ceny, czy_wz,
         czy_export_txt, id_klienta, id_kontrahenta,
         czy_rabaty, czy_grupy_cen, czy_pokazywac_rabat,
         czy_blokada_sprzedazy,
         rabat_kontr
    FROM UZYTKOWNICY u
    LEFT JOIN KLIENCI k ON k.ID_KLIENTA = u.ID_KLIENTA
    LEFT JOIN GRUPY_KLIENTOW g ON g.ID_GRUPY_KLIENTOW = k.ID_GRUPY_KLIENTOW
    WHERE u.LOGIN = login AND BINARY u.HASLO = BINARY haslo
    LIMIT 1;
    IF id_uzytkownika IS NOT NULL THEN
        IF EXISTS (SELECT 1 FROM MAG_KONTRAHENT m WHERE m.ID_KONTRAHENTA = id_kontrahenta AND m.CZY_ZABLOKOWANY = 1) THEN
            SET czy_blokada_sprzedazy = 'TAK';
        END IF;
        SET zadluzenie = IFNULL((SELECT SUM(d.WARTOSC_BRUTTO - IFNULL((SELECT SUM(z.KWOTA) FROM MAG_ZAPLATA z
                                                                       WHERE z.ID_DOKUMENTU_HANDLOWEGO = d.ID_DOKUMENTU_HANDLOWEGO), 0))
                                 FROM MAG_DOKUMENT_HANDLOWY d WHERE d.ID_KONTRAHENTA = id_kontrahenta), 0);
        SET kontr_lojal_pkt = IFNULL((SELECT SUM(d.PUNKTY) FROM MAG_DOKUMENT_HANDLOWY d WHERE d.ID_KONTRAHENTA = id_kontrahenta), 0);
        SET czy_program_lojal = (SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = 69);
        SET czy_promo = CASE WHEN czy_grupy_cen = 'TAK'
                             THEN IFNULL((SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = 41), 'NIE')
                             ELSE 'TAK' END;
    END IF;
END
GO

-- Whether the user has an open session: a message when it has, NULL when not.
CREATE PROCEDURE SH_IfIstniejeZalogowanyUser (
    IN id_uzytkownika DECIMAL(9,0),
    OUT komunikat VARCHAR(500)
)
BEGIN
    SET komunikat = NULL;
    IF EXISTS (SELECT 1 FROM SESJE s WHERE s.ID_UZYTKOWNIKA = id_uzytkownika AND s.DATA_ZAKONCZENIA IS NULL) THEN
        SET komunikat = 'Użytkownik jest już zalogowany; poprzednia sesja zostanie zakończona.';
    END IF;
END
GO

-- Ends every open session of the user (a second sign-in of the same user ends the first one).
CREATE PROCEDURE RT_DeleteSesjaUser (
    IN id_uzytkownika DECIMAL(18,0)
)
BEGIN
    UPDATE SESJE s SET s.DATA_ZAKONCZENIA = NOW()
    WHERE s.ID_UZYTKOWNIKA = id_uzytkownika AND s.DATA_ZAKONCZENIA IS NULL;
END
GO

-- TRUE while the session is open, FALSE when it has ended (or is unknown).
CREATE PROCEDURE SH_IfIstniejeSesja (
    IN id_sesji VARCHAR(50),
    OUT komunikat VARCHAR(5)
)
BEGIN
    SET komunikat = CASE WHEN EXISTS (SELECT 1 FROM SESJE s WHERE s.ID_SESJI = id_sesji AND s.DATA_ZAKONCZENIA IS NULL)
                         THEN 'TRUE' ELSE 'FALSE' END;
END
GO

-- Numbers of all sessions and of the open ones; with czy_sesje_lokalne NIE (parameter 53) the
-- sessions from local addresses (127.x, ::1 stored as 1, 10.x, 192.168.x) are not counted.
CREATE PROCEDURE SH_LicznikSesji (
    OUT licznik_sesji DECIMAL(18,0),
    OUT licznik_sesji_akytwnych DECIMAL(18,0),
    IN czy_sesje_lokalne VARCHAR(50)
)
BEGIN
    SELECT COUNT(*), IFNULL(SUM(s.DATA_ZAKONCZENIA IS NULL), 0)
    INTO licznik_sesji, licznik_sesji_akytwnych
    FROM SESJE s
    WHERE IFNULL(czy_sesje_lokalne, 'TAK') <> 'NIE'
       OR NOT (IFNULL(s.NUMER_IP, '') = '1' OR s.NUMER_IP LIKE '127.%' OR s.NUMER_IP LIKE '10.%' OR s.NUMER_IP LIKE '192.168.%');
END
GO

CREATE PROCEDURE SH_SelectKomunikatTech ()
BEGIN
    SELECT t.KOMUNIKAT_TECH FROM KOMUNIKAT_TECH t;
END
GO


-- =============================================================================================
-- Area S4: catalogue
-- =============================================================================================
--
-- The catalogue (sklep.aspx and the picture pages) reads the offered articles (TOWARY, active,
-- of one warehouse) with the prices of the signed-in customer: the client (KLIENCI) of a
-- contractor with a price list in CENNIKI_INDYWIDUALNE gets those prices, else the client's own
-- price level (KLIENCI.ID_CENY), else the shop price less the client's discount (KLIENCI.RABAT);
-- guests and users without price groups (czy_grupy_cen NIE) get the shop price. Promotions show
-- when czy_promo is not NIE (and, for price groups, parameter 41 is TAK). A list procedure fills
-- the session's temporary table TMP_ARTYKULY (RT_ArtykulyKlienta), removes what its filters
-- exclude, and RT_StronaArtykulow returns one page of it, sorted. The article fields
-- (POLA_WYSZUKIWANIA.NAZWA_POLA_MAG) are read by RT_PoleTowaru. The category trees are the
-- warehouse's (MAG_KATEGORIA_ARTYKULU, MAG_KATEGORIA_ARTYKULU_TREE, 3 characters a level).

-- The text of one article field by its warehouse name (NULL for a name that is not a field).
CREATE FUNCTION RT_PoleTowaru (
    id_artykulu INT,
    pole VARCHAR(50)
) RETURNS VARCHAR(2000)
READS SQL DATA
BEGIN
    RETURN (SELECT CASE UPPER(pole)
                       WHEN 'NAZWA' THEN t.NAZWA WHEN 'NAZWA2' THEN t.NAZWA2 WHEN 'NAZWA_DLUGA' THEN t.NAZWA_DLUGA
                       WHEN 'INDEKS_KATALOGOWY' THEN t.INDEKS_KATALOGOWY WHEN 'INDEKS_HANDLOWY' THEN t.INDEKS_HANDLOWY
                       WHEN 'KOD_KRESKOWY' THEN t.KOD_KRESKOWY WHEN 'PRODUCENT' THEN t.PRODUCENT WHEN 'OPIS' THEN t.OPIS
                       WHEN 'JM' THEN t.JM WHEN 'KOD_VAT' THEN t.KOD_VAT WHEN 'UWAGI' THEN a.UWAGI
                       WHEN 'OSTRZEZENIE' THEN a.OSTRZEZENIE END
            FROM TOWARY t LEFT JOIN MAG_ARTYKUL a ON a.ID_ARTYKULU = t.ID_ARTYKULU
            WHERE t.ID_ARTYKULU = id_artykulu);
END
GO

-- Fills TMP_ARTYKULY with the active offered articles of warehouse id_magazynu (all warehouses
-- when NULL) at the customer's prices, in the columns the list, the card and the article window
-- read by position (ID_ARTYKULU 0 ... RODZAJ_PROMOCJI 29), then RABAT, OPIS and what the filters
-- need.
CREATE PROCEDURE RT_ArtykulyKlienta (
    IN id_magazynu INT,
    IN id_klienta INT,
    IN czy_promo VARCHAR(3),
    IN czy_grupy_cen VARCHAR(3)
)
BEGIN
    DECLARE kontrahent INT DEFAULT NULL;
    DECLARE poziom INT DEFAULT NULL;
    DECLARE rabat DECIMAL(5,2) DEFAULT 0;
    DECLARE promocje TINYINT;
    DECLARE prog DECIMAL(14,3);
    SET promocje = CASE WHEN IFNULL(czy_promo, '') = 'NIE' THEN 0
                        WHEN IFNULL(czy_grupy_cen, 'NIE') = 'TAK' AND (SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = 41) <> 'TAK' THEN 0
                        ELSE 1 END;
    SET prog = IFNULL((SELECT CAST(NULLIF(TRIM(p.WARTOSC_PARAMETRU), '') AS DECIMAL(14,3)) FROM PARAMETRY p WHERE p.ID_PARAMETRU = 61), 0);
    IF IFNULL(czy_grupy_cen, 'NIE') = 'TAK' AND IFNULL(id_klienta, 0) > 0 THEN
        SELECT k.ID_KONTRAHENTA, k.ID_CENY, IFNULL(k.RABAT, 0) INTO kontrahent, poziom, rabat
        FROM KLIENCI k WHERE k.ID_KLIENTA = id_klienta;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS TMP_ARTYKULY;
    CREATE TEMPORARY TABLE TMP_ARTYKULY AS
    SELECT x.ID_ARTYKULU, x.INDEKS_KATALOGOWY, x.INDEKS_HANDLOWY, x.ID_MAGAZYNU, x.NAZWA, x.NAZWA_DLUGA,
           CAST(NULL AS CHAR(2000)) AS POLE_1, CAST(NULL AS CHAR(2000)) AS POLE_2,
           x.ID_JEDNOSTKI, x.JM, x.PRZELICZNIK, x.PODZIELNA, x.DOSTEPNE,
           CASE WHEN x.DOSTEPNE > prog THEN CONCAT('> ', TRIM(TRAILING '.' FROM TRIM(TRAILING '0' FROM prog)))
                ELSE TRIM(TRAILING '.' FROM TRIM(TRAILING '0' FROM x.DOSTEPNE)) END AS DOSTEPNE_MASK,
           CASE WHEN x.DOSTEPNE > 0 OR x.ZAWSZE_DOSTEPNY = 1 THEN 'TAK' ELSE 'NIE' END AS DOSTEPNE_TN,
           x.CENA_NETTO, x.CENA_BRUTTO, x.KOD_VAT, x.PROMOCJA_DO, x.JEST_OPIS,
           x.CZY_PROMOCJA, x.CENA_PROMOCJI_N, x.CENA_PROMOCJI_B, x.JEST_ZDJECIE, x.CZY_NOWOSC,
           x.CZY_ZAMIENNIKI, x.CZY_WIAZANE, x.PRG_LOJAL, x.PRG_ILOSC, x.RODZAJ_PROMOCJI,
           CASE WHEN x.CENA_SKLEPU > 0 AND x.CENA_NETTO < x.CENA_SKLEPU
                THEN ROUND(100 * (x.CENA_SKLEPU - x.CENA_NETTO) / x.CENA_SKLEPU, 2) ELSE 0 END AS RABAT,
           x.OPIS, x.ID_KATEGORII, x.KOD_TREE, x.ZAWSZE_DOSTEPNY
    FROM (SELECT t.ID_ARTYKULU, t.INDEKS_KATALOGOWY, t.INDEKS_HANDLOWY, t.ID_MAGAZYNU, t.NAZWA, t.NAZWA_DLUGA,
                 t.ID_JEDNOSTKI, t.JM, t.PRZELICZNIK, t.PODZIELNA, t.DOSTEPNE, t.ZAWSZE_DOSTEPNY, t.KOD_VAT,
                 t.CENA_NETTO AS CENA_SKLEPU,
                 CASE WHEN ci.ID_ARTYKULU IS NOT NULL THEN ci.CENA_NETTO
                      WHEN c.ID_ARTYKULU IS NOT NULL THEN ROUND(c.CENA_NETTO * t.PRZELICZNIK, 2)
                      ELSE ROUND(t.CENA_NETTO * (100 - rabat) / 100, 2) END AS CENA_NETTO,
                 CASE WHEN ci.ID_ARTYKULU IS NOT NULL THEN ci.CENA_BRUTTO
                      WHEN c.ID_ARTYKULU IS NOT NULL THEN ROUND(IFNULL(c.CENA_BRUTTO, c.CENA_NETTO * (100 + IFNULL(CAST(NULLIF(t.KOD_VAT, '') AS DECIMAL(5,2)), 0)) / 100) * t.PRZELICZNIK, 2)
                      ELSE ROUND(t.CENA_BRUTTO * (100 - rabat) / 100, 2) END AS CENA_BRUTTO,
                 t.PROMOCJA_DO, t.JEST_OPIS,
                 CASE WHEN promocje = 1 THEN t.CZY_PROMOCJA ELSE 0 END AS CZY_PROMOCJA,
                 CASE WHEN promocje = 1 AND t.CZY_PROMOCJA = 1 THEN t.CENA_PROMOCJI_N END AS CENA_PROMOCJI_N,
                 CASE WHEN promocje = 1 AND t.CZY_PROMOCJA = 1 THEN t.CENA_PROMOCJI_B END AS CENA_PROMOCJI_B,
                 CASE WHEN t.JEST_ZDJECIE > 0 THEN 1 ELSE 0 END AS JEST_ZDJECIE,
                 CASE WHEN t.CZY_NOWOSC = 1 AND (t.NOWOSC_DO IS NULL OR t.NOWOSC_DO >= NOW()) THEN 1 ELSE 0 END AS CZY_NOWOSC,
                 t.CZY_ZAMIENNIKI, t.CZY_WIAZANE, t.PRG_LOJAL, t.PRG_ILOSC,
                 IFNULL(t.RODZAJ_PROMOCJI, 'P') AS RODZAJ_PROMOCJI, t.OPIS, t.ID_KATEGORII, t.KOD_TREE
          FROM TOWARY t
          LEFT JOIN CENNIKI_INDYWIDUALNE ci ON ci.ID_KONTRAHENTA = kontrahent AND ci.ID_ARTYKULU = t.ID_ARTYKULU
          LEFT JOIN MAG_CENA_ARTYKULU c ON c.ID_ARTYKULU = t.ID_ARTYKULU AND c.ID_CENY = poziom
          WHERE t.AKTYWNY = 1 AND (id_magazynu IS NULL OR t.ID_MAGAZYNU = id_magazynu)) x;
    UPDATE TMP_ARTYKULY a
    SET a.POLE_1 = RT_PoleTowaru(a.ID_ARTYKULU, (SELECT p.NAZWA_POLA_MAG FROM POLA_WYSZUKIWANIA p WHERE p.CZY_POKAZYWAC_LISTA = 1 AND p.NAZWA_POLA_MAG <> 'NAZWA' ORDER BY p.ID_POLA LIMIT 1)),
        a.POLE_2 = RT_PoleTowaru(a.ID_ARTYKULU, (SELECT p.NAZWA_POLA_MAG FROM POLA_WYSZUKIWANIA p WHERE p.CZY_POKAZYWAC_LISTA = 1 AND p.NAZWA_POLA_MAG <> 'NAZWA' ORDER BY p.ID_POLA LIMIT 1 OFFSET 1));
END
GO

-- Removes from TMP_ARTYKULY what the catalogue's filters exclude: unavailable articles
-- (czy_niedostepne_towary NIE, pokaz_tylko_dostepne TAK), the category (KJ: id_kategorii, 0 all;
-- KW: the branch kod_tree or a node linked to it in TOWARY_KAT_TREE, empty all), the check boxes
-- (promotions, sales, novelties, loyalty points, discounts) and, with ile_dni_historii above 0,
-- what the customer's contractor did not buy in that many days.
CREATE PROCEDURE RT_FiltrujArtykuly (
    IN czy_niedostepne_towary VARCHAR(3),
    IN pokaz_tylko_dostepne VARCHAR(3),
    IN kategorie_artykulow VARCHAR(50),
    IN id_kategorii INT,
    IN kod_tree VARCHAR(30),
    IN tylko_promocje VARCHAR(3),
    IN tylko_wyprzedaze VARCHAR(3),
    IN tylko_nowosci VARCHAR(3),
    IN tylko_prg_lojal VARCHAR(3),
    IN tylko_rabaty VARCHAR(3),
    IN ile_dni_historii INT,
    IN id_klienta INT
)
BEGIN
    DECLARE kontrahent INT DEFAULT NULL;
    DELETE a FROM TMP_ARTYKULY a
    WHERE ((IFNULL(czy_niedostepne_towary, 'TAK') = 'NIE' OR IFNULL(pokaz_tylko_dostepne, 'NIE') = 'TAK') AND a.DOSTEPNE_TN = 'NIE')
       OR (IFNULL(kategorie_artykulow, 'KJ') = 'KW' AND IFNULL(kod_tree, '') <> '' AND IFNULL(a.KOD_TREE, '') NOT LIKE CONCAT(kod_tree, '%')
           AND NOT EXISTS (SELECT 1 FROM TOWARY_KAT_TREE k WHERE k.ID_ARTYKULU = a.ID_ARTYKULU AND k.KOD_TREE LIKE CONCAT(kod_tree, '%')))
       OR (IFNULL(kategorie_artykulow, 'KJ') <> 'KW' AND IFNULL(id_kategorii, 0) <> 0 AND IFNULL(a.ID_KATEGORII, 0) <> id_kategorii)
       OR (tylko_promocje = 'TAK' AND NOT (a.CZY_PROMOCJA = 1 AND a.RODZAJ_PROMOCJI <> 'W'))
       OR (tylko_wyprzedaze = 'TAK' AND NOT (a.CZY_PROMOCJA = 1 AND a.RODZAJ_PROMOCJI = 'W'))
       OR (tylko_nowosci = 'TAK' AND a.CZY_NOWOSC <> 1)
       OR (tylko_prg_lojal = 'TAK' AND a.PRG_LOJAL <> 1)
       OR (tylko_rabaty = 'TAK' AND a.RABAT <= 0);
    IF IFNULL(ile_dni_historii, 0) > 0 THEN
        IF IFNULL(id_klienta, 0) > 0 THEN
            SET kontrahent = (SELECT k.ID_KONTRAHENTA FROM KLIENCI k WHERE k.ID_KLIENTA = id_klienta);
        END IF;
        DELETE a FROM TMP_ARTYKULY a
        WHERE NOT EXISTS (SELECT 1 FROM MAG_DOKUMENT_HANDLOWY d
                          JOIN MAG_POZYCJA_DOKUMENTU_HANDLOWEGO p ON p.ID_DOKUMENTU_HANDLOWEGO = d.ID_DOKUMENTU_HANDLOWEGO
                          WHERE d.ID_KONTRAHENTA = kontrahent AND p.ID_ARTYKULU = a.ID_ARTYKULU
                            AND d.DATA >= CURRENT_DATE - INTERVAL ile_dni_historii DAY);
    END IF;
END
GO

-- Keeps in TMP_ARTYKULY the articles whose field wyszukaj_wg holds tekst; wyszukaj_wg NULL: any
-- field that can be searched (POLA_WYSZUKIWANIA.CZY_UDOSTEPNIAC). An empty text keeps all.
CREATE PROCEDURE RT_SzukajArtykulow (
    IN wyszukaj_wg VARCHAR(50),
    IN tekst VARCHAR(100)
)
BEGIN
    IF TRIM(IFNULL(tekst, '')) <> '' THEN
        IF wyszukaj_wg IS NULL THEN
            DELETE a FROM TMP_ARTYKULY a
            WHERE NOT EXISTS (SELECT 1 FROM POLA_WYSZUKIWANIA p WHERE p.CZY_UDOSTEPNIAC = 1
                                AND RT_PoleTowaru(a.ID_ARTYKULU, p.NAZWA_POLA_MAG) LIKE CONCAT('%', TRIM(tekst), '%'));
        ELSE
            DELETE a FROM TMP_ARTYKULY a
            WHERE IFNULL(RT_PoleTowaru(a.ID_ARTYKULU, wyszukaj_wg), '') NOT LIKE CONCAT('%', TRIM(tekst), '%');
        END IF;
    END IF;
END
GO

-- One page (nr_strony from 1, ilosc_wierszy rows) of TMP_ARTYKULY sorted by sortuj_po (a column
-- of the list or an article field) in direction sort_kierunek (ASC / DESC), then by name; the
-- number of all rows in ilosc_rekordow. The card view reads the columns by position
-- (NAZWA 4, NAZWA_DLUGA 5, INDEKS_KATALOGOWY 6, JEST_OPIS 9, ID_JEDNOSTKI 10, JM 11, PODZIELNA 13,
-- DOSTEPNE 14-16, CENA_BRUTTO 18, PROMOCJA_DO 21 ... RODZAJ_PROMOCJI 31).
CREATE PROCEDURE RT_StronaArtykulow (
    IN nr_strony INT,
    IN ilosc_wierszy VARCHAR(30),
    IN sortuj_po VARCHAR(50),
    IN sort_kierunek VARCHAR(4),
    OUT ilosc_rekordow DECIMAL(10,0)
)
BEGIN
    DECLARE wiersze INT;
    DECLARE od INT;
    DECLARE pole VARCHAR(50);
    DECLARE malejaco TINYINT;
    SET wiersze = IFNULL(CAST(NULLIF(TRIM(ilosc_wierszy), '') AS SIGNED), 20);
    IF wiersze < 1 THEN SET wiersze = 20; END IF;
    SET od = (GREATEST(IFNULL(nr_strony, 1), 1) - 1) * wiersze;
    SET pole = UPPER(IFNULL(NULLIF(TRIM(sortuj_po), ''), 'NAZWA'));
    SET malejaco = CASE WHEN UPPER(IFNULL(sort_kierunek, 'ASC')) = 'DESC' THEN 1 ELSE 0 END;
    SET ilosc_rekordow = (SELECT COUNT(*) FROM TMP_ARTYKULY);
    SELECT s.ID_ARTYKULU, s.ID_MAGAZYNU, s.INDEKS_HANDLOWY, s.KOD_VAT, s.NAZWA, s.NAZWA_DLUGA, s.INDEKS_KATALOGOWY,
           s.POLE_1, s.POLE_2, s.JEST_OPIS, s.ID_JEDNOSTKI, s.JM, s.OPIS, s.PODZIELNA, s.DOSTEPNE, s.DOSTEPNE_MASK,
           s.DOSTEPNE_TN, s.CENA_NETTO, s.CENA_BRUTTO, s.RABAT, s.PRZELICZNIK, s.PROMOCJA_DO, s.CZY_PROMOCJA,
           s.CENA_PROMOCJI_N, s.CENA_PROMOCJI_B, s.JEST_ZDJECIE, s.CZY_NOWOSC, s.CZY_ZAMIENNIKI, s.CZY_WIAZANE,
           s.PRG_ILOSC, s.PRG_LOJAL, s.RODZAJ_PROMOCJI
    FROM (
        SELECT a.*,
               CASE pole WHEN 'CENA_NETTO' THEN a.CENA_NETTO WHEN 'CENA_BRUTTO' THEN a.CENA_BRUTTO
                         WHEN 'DOSTEPNE' THEN a.DOSTEPNE WHEN 'DOSTEPNE_MASK' THEN a.DOSTEPNE WHEN 'DOSTEPNE_TN' THEN a.DOSTEPNE
                         WHEN 'ID_ARTYKULU' THEN a.ID_ARTYKULU WHEN 'RABAT' THEN a.RABAT WHEN 'PRG_ILOSC' THEN a.PRG_ILOSC
                         WHEN 'CENA_PROMOCJI_B' THEN a.CENA_PROMOCJI_B WHEN 'CENA_PROMOCJI_N' THEN a.CENA_PROMOCJI_N END AS KLUCZ_N,
               CASE pole WHEN 'POLE_1' THEN a.POLE_1 WHEN 'POLE_2' THEN a.POLE_2 WHEN 'JEST_OPIS' THEN a.OPIS
                         ELSE RT_PoleTowaru(a.ID_ARTYKULU, pole) END AS KLUCZ_T
        FROM TMP_ARTYKULY a) s
    ORDER BY CASE WHEN malejaco = 0 THEN s.KLUCZ_N END ASC, CASE WHEN malejaco = 1 THEN s.KLUCZ_N END DESC,
             CASE WHEN malejaco = 0 THEN s.KLUCZ_T END ASC, CASE WHEN malejaco = 1 THEN s.KLUCZ_T END DESC,
             s.NAZWA, s.ID_ARTYKULU
    LIMIT od, wiersze;
END
GO

-- The article list (sklep.aspx): search in the field wyszukaj_wg within the chosen category.
CREATE PROCEDURE SH_SelectArtykulUser (
    IN baza_mag VARCHAR(50), IN id_magazynu DECIMAL(18,0), IN czy_niedostepne_towary CHAR(3), IN czy_promo CHAR(3),
    IN czy_grupy_cen VARCHAR(3), IN id_klienta DECIMAL(14,0), IN wyszukaj_wg VARCHAR(20), IN string VARCHAR(20),
    IN tylko_promocje CHAR(3), IN kategorie_artykulow VARCHAR(50), IN id_kategorii DECIMAL(14,0), IN kod_tree VARCHAR(30),
    IN ilosc_wierszy_tabel VARCHAR(30), IN nr_strony DECIMAL(8,0), IN sortuj_po VARCHAR(20), IN pokaz_tylko_dostepne VARCHAR(3),
    IN sort_kierunek VARCHAR(4), OUT ilosc_rekordow DECIMAL(10,0), IN tylko_nowosci CHAR(3), IN obsluga_jm CHAR(1),
    IN tylko_prg_lojal CHAR(3), IN tylko_wyprzedaze CHAR(3), IN tylko_rabaty VARCHAR(3), IN ile_dni_historii INT
)
BEGIN
    CALL RT_ArtykulyKlienta(id_magazynu, id_klienta, czy_promo, czy_grupy_cen);
    CALL RT_FiltrujArtykuly(czy_niedostepne_towary, pokaz_tylko_dostepne, kategorie_artykulow, id_kategorii, kod_tree,
                            tylko_promocje, tylko_wyprzedaze, tylko_nowosci, tylko_prg_lojal, tylko_rabaty, ile_dni_historii, id_klienta);
    CALL RT_SzukajArtykulow(IFNULL(wyszukaj_wg, 'NAZWA'), string);
    CALL RT_StronaArtykulow(nr_strony, ilosc_wierszy_tabel, sortuj_po, sort_kierunek, ilosc_rekordow);
END
GO

-- The start list: the whole offer of the warehouse with the check box filters.
CREATE PROCEDURE SH_SelectArtykulUserAll (
    IN baza_mag VARCHAR(50), IN id_magazynu DECIMAL(18,0), IN czy_niedostepne_towary CHAR(3), IN czy_promo CHAR(3),
    IN czy_grupy_cen VARCHAR(3), IN id_klienta DECIMAL(14,0), IN wyszukaj_wg VARCHAR(20), IN string VARCHAR(20),
    IN tylko_promocje CHAR(3), IN kategorie_artykulow VARCHAR(50), IN id_kategorii DECIMAL(14,0), IN kod_tree VARCHAR(30),
    IN ilosc_wierszy_tabel VARCHAR(30), IN nr_strony DECIMAL(8,0), IN sortuj_po VARCHAR(20), IN pokaz_tylko_dostepne VARCHAR(3),
    IN sort_kierunek VARCHAR(4), OUT ilosc_rekordow DECIMAL(10,0), IN tylko_nowosci CHAR(3), IN obsluga_jm CHAR(1),
    IN tylko_prg_lojal CHAR(3), IN tylko_wyprzedaze CHAR(3), IN tylko_rabaty VARCHAR(3), IN ile_dni_historii INT
)
BEGIN
    CALL RT_ArtykulyKlienta(id_magazynu, id_klienta, czy_promo, czy_grupy_cen);
    CALL RT_FiltrujArtykuly(czy_niedostepne_towary, pokaz_tylko_dostepne, kategorie_artykulow, 0, '',
                            tylko_promocje, tylko_wyprzedaze, tylko_nowosci, tylko_prg_lojal, tylko_rabaty, ile_dni_historii, id_klienta);
    CALL RT_StronaArtykulow(nr_strony, ilosc_wierszy_tabel, sortuj_po, sort_kierunek, ilosc_rekordow);
END
GO

-- Search in every field that can be searched, within the chosen category.
CREATE PROCEDURE SH_SelectArtykulUserAnywhere (
    IN baza_mag VARCHAR(50), IN id_magazynu DECIMAL(18,0), IN czy_niedostepne_towary CHAR(3), IN czy_promo CHAR(3),
    IN czy_grupy_cen VARCHAR(3), IN id_klienta DECIMAL(14,0), IN wyszukaj_wg VARCHAR(20), IN string VARCHAR(20),
    IN tylko_promocje CHAR(3), IN kategorie_artykulow VARCHAR(50), IN id_kategorii DECIMAL(14,0), IN kod_tree VARCHAR(30),
    IN ilosc_wierszy_tabel VARCHAR(30), IN nr_strony DECIMAL(8,0), IN sortuj_po VARCHAR(20), IN pokaz_tylko_dostepne VARCHAR(3),
    IN sort_kierunek VARCHAR(4), OUT ilosc_rekordow DECIMAL(10,0), IN tylko_nowosci CHAR(3), IN obsluga_jm CHAR(1),
    IN tylko_prg_lojal CHAR(3), IN tylko_wyprzedaze CHAR(3), IN tylko_rabaty VARCHAR(3), IN ile_dni_historii INT
)
BEGIN
    CALL RT_ArtykulyKlienta(id_magazynu, id_klienta, czy_promo, czy_grupy_cen);
    CALL RT_FiltrujArtykuly(czy_niedostepne_towary, pokaz_tylko_dostepne, kategorie_artykulow, id_kategorii, kod_tree,
                            tylko_promocje, tylko_wyprzedaze, tylko_nowosci, tylko_prg_lojal, tylko_rabaty, ile_dni_historii, id_klienta);
    CALL RT_SzukajArtykulow(NULL, string);
    CALL RT_StronaArtykulow(nr_strony, ilosc_wierszy_tabel, sortuj_po, sort_kierunek, ilosc_rekordow);
END
GO

-- The article id_artykulu with its substitutes (MAG_ZAMIENNIK) offered in the warehouse.
CREATE PROCEDURE SH_SelectZamiennikiUser (
    IN baza_mag VARCHAR(50), IN id_magazynu DECIMAL(18,0), IN czy_niedostepne_towary CHAR(3), IN czy_promo CHAR(3),
    IN czy_grupy_cen VARCHAR(3), IN id_klienta DECIMAL(14,0), IN id_kategorii DECIMAL(14,0), IN kod_tree VARCHAR(30),
    IN kategorie_artykulow VARCHAR(50), IN wyszukaj_wg VARCHAR(20), IN string VARCHAR(20), IN tylko_promocje CHAR(3),
    IN ilosc_wierszy_tabel VARCHAR(30), IN nr_strony DECIMAL(8,0), IN sortuj_po VARCHAR(20), IN pokaz_tylko_dostepne VARCHAR(3),
    IN sort_kierunek VARCHAR(4), OUT ilosc_rekordow DECIMAL(10,0), IN tylko_nowosci CHAR(3), IN obsluga_jm CHAR(1),
    IN id_artykulu DECIMAL(14,0), IN tylko_prg_lojal CHAR(3)
)
BEGIN
    CALL RT_ArtykulyKlienta(id_magazynu, id_klienta, czy_promo, czy_grupy_cen);
    DELETE a FROM TMP_ARTYKULY a
    WHERE a.ID_ARTYKULU <> id_artykulu
      AND NOT EXISTS (SELECT 1 FROM MAG_ZAMIENNIK z WHERE z.ID_ARTYKULU = id_artykulu AND z.ID_ZAMIENNIKA = a.ID_ARTYKULU);
    CALL RT_FiltrujArtykuly(czy_niedostepne_towary, 'NIE', kategorie_artykulow, 0, '', 'NIE', 'NIE', 'NIE', 'NIE', 'NIE', 0, id_klienta);
    CALL RT_StronaArtykulow(nr_strony, ilosc_wierszy_tabel, sortuj_po, sort_kierunek, ilosc_rekordow);
END
GO

-- The article id_artykulu with its related articles (MAG_ARTYKUL_POWIAZANY) offered in the
-- warehouse.
CREATE PROCEDURE SH_SelectArtPowiazaneUser (
    IN baza_mag VARCHAR(50), IN id_magazynu DECIMAL(18,0), IN czy_niedostepne_towary CHAR(3), IN czy_promo CHAR(3),
    IN czy_grupy_cen VARCHAR(3), IN id_klienta DECIMAL(14,0), IN id_kategorii DECIMAL(14,0), IN kod_tree VARCHAR(30),
    IN kategorie_artykulow VARCHAR(50), IN wyszukaj_wg VARCHAR(20), IN string VARCHAR(20), IN tylko_promocje CHAR(3),
    IN ilosc_wierszy_tabel VARCHAR(30), IN nr_strony DECIMAL(8,0), IN sortuj_po VARCHAR(20), IN pokaz_tylko_dostepne VARCHAR(3),
    IN sort_kierunek VARCHAR(4), OUT ilosc_rekordow DECIMAL(10,0), IN tylko_nowosci CHAR(3), IN obsluga_jm CHAR(1),
    IN id_artykulu DECIMAL(14,0), IN tylko_prg_lojal CHAR(3)
)
BEGIN
    CALL RT_ArtykulyKlienta(id_magazynu, id_klienta, czy_promo, czy_grupy_cen);
    DELETE a FROM TMP_ARTYKULY a
    WHERE a.ID_ARTYKULU <> id_artykulu
      AND NOT EXISTS (SELECT 1 FROM MAG_ARTYKUL_POWIAZANY p WHERE p.ID_ARTYKULU = id_artykulu AND p.ID_POWIAZANEGO = a.ID_ARTYKULU);
    CALL RT_FiltrujArtykuly(czy_niedostepne_towary, 'NIE', kategorie_artykulow, 0, '', 'NIE', 'NIE', 'NIE', 'NIE', 'NIE', 0, id_klienta);
    CALL RT_StronaArtykulow(nr_strony, ilosc_wierszy_tabel, sortuj_po, sort_kierunek, ilosc_rekordow);
END
GO

-- The export file: the list as the filters choose it (all pages), one row an article: the
-- exported fields (POLA_WYSZUKIWANIA.CZY_EKSPORT_TXT) joined by separator, the unit and the
-- prices; naglowek_final is the header line. wyszukaj_wg empty: search in every field.
CREATE PROCEDURE SH_SelectArtykulEksport (
    IN czy_niedostepne_towary CHAR(3), IN wyszukaj_wg VARCHAR(20), IN string VARCHAR(20), IN tylko_promocje CHAR(3),
    IN kategorie_artykulow VARCHAR(50), IN id_kategorii DECIMAL(14,0), IN kod_tree VARCHAR(30), IN pokaz_tylko_dostepne VARCHAR(3),
    IN tylko_nowosci CHAR(3), IN obsluga_jm CHAR(1), IN tylko_prg_lojal CHAR(3), IN tylko_wyprzedaze CHAR(3),
    IN tylko_rabaty VARCHAR(3), IN id_magazynu DECIMAL(18,0), IN czy_promo CHAR(3), IN czy_grupy_cen VARCHAR(3),
    IN baza_mag VARCHAR(50), IN id_klienta DECIMAL(14,0), OUT ilosc_rekordow DECIMAL(12,0), IN `separator` CHAR(1),
    OUT naglowek_final VARCHAR(2000), IN ile_dni_historii INT
)
BEGIN
    DECLARE sep CHAR(1);
    SET sep = IFNULL(NULLIF(`separator`, ''), ';');
    CALL RT_ArtykulyKlienta(id_magazynu, id_klienta, czy_promo, czy_grupy_cen);
    CALL RT_FiltrujArtykuly(czy_niedostepne_towary, pokaz_tylko_dostepne, kategorie_artykulow, id_kategorii, kod_tree,
                            tylko_promocje, tylko_wyprzedaze, tylko_nowosci, tylko_prg_lojal, tylko_rabaty, ile_dni_historii, id_klienta);
    CALL RT_SzukajArtykulow(NULLIF(wyszukaj_wg, ''), string);
    SET ilosc_rekordow = (SELECT COUNT(*) FROM TMP_ARTYKULY);
    SET naglowek_final = CONCAT(IFNULL(REPLACE((SELECT GROUP_CONCAT(IFNULL(p.NAZWA_POLA_TORRAVAN, p.NAZWA_POLA_MAG) ORDER BY p.ID_POLA SEPARATOR '\t')
                                                FROM POLA_WYSZUKIWANIA p WHERE p.CZY_EKSPORT_TXT = 1), '\t', sep), 'Nazwa'),
                                sep, 'Jm', sep, 'Cena netto', sep, 'Cena brutto');
    SELECT IFNULL(REPLACE((SELECT GROUP_CONCAT(REPLACE(IFNULL(RT_PoleTowaru(a.ID_ARTYKULU, p.NAZWA_POLA_MAG), ''), sep, ' ') ORDER BY p.ID_POLA SEPARATOR '\t')
                           FROM POLA_WYSZUKIWANIA p WHERE p.CZY_EKSPORT_TXT = 1), '\t', sep), a.NAZWA) AS POLA,
           a.JM, a.CENA_NETTO, a.CENA_BRUTTO
    FROM TMP_ARTYKULY a
    ORDER BY a.NAZWA, a.ID_ARTYKULU;
END
GO

-- The article window: the article of index indeks_katalogowy in the warehouse, in the list's
-- columns (read by position).
CREATE PROCEDURE SH_SelectArtykulUserKarta (
    IN baza_mag VARCHAR(50),
    IN id_magazynu DECIMAL(14,0),
    IN czy_promo CHAR(3),
    IN czy_grupy_cen VARCHAR(3),
    IN indeks_katalogowy VARCHAR(20),
    IN id_klienta DECIMAL(14,0),
    IN id_uzytkownika DECIMAL(9,0),
    IN id_sesji VARCHAR(50)
)
BEGIN
    CALL RT_ArtykulyKlienta(id_magazynu, id_klienta, czy_promo, czy_grupy_cen);
    SELECT a.* FROM TMP_ARTYKULY a WHERE a.INDEKS_KATALOGOWY = indeks_katalogowy ORDER BY a.ID_ARTYKULU LIMIT 1;
END
GO

-- Prices and stock of an article in the unit id_jednostki (the article window's unit list).
CREATE PROCEDURE SH_SelectCenaDlaJednostki (
    IN baza_mag VARCHAR(50),
    IN id_artykulu DECIMAL(14,0),
    IN czy_promo CHAR(3),
    IN id_klienta DECIMAL(14,0),
    IN czy_grupy_cen CHAR(3),
    IN id_jednostki DECIMAL(14,0)
)
BEGIN
    DECLARE przelicznik DECIMAL(14,4);
    DECLARE magazyn INT;
    SET magazyn = (SELECT t.ID_MAGAZYNU FROM TOWARY t WHERE t.ID_ARTYKULU = id_artykulu);
    CALL RT_ArtykulyKlienta(magazyn, id_klienta, czy_promo, czy_grupy_cen);
    SET przelicznik = IFNULL((SELECT CASE WHEN j.ID_JEDNOSTKI = a.ID_JEDNOSTKI THEN 1 ELSE j.PRZELICZNIK END
                              FROM MAG_ARTYKUL a JOIN MAG_JEDNOSTKA_ARTYKULU j ON j.ID_ARTYKULU = a.ID_ARTYKULU
                              WHERE a.ID_ARTYKULU = id_artykulu AND j.ID_JEDNOSTKI = id_jednostki), 1);
    SELECT a.CZY_PROMOCJA AS CZY_PROMO,
           ROUND(a.CENA_NETTO / a.PRZELICZNIK * przelicznik, 2) AS CENA_NETTO,
           ROUND(a.CENA_BRUTTO / a.PRZELICZNIK * przelicznik, 2) AS CENA_BRUTTO,
           ROUND(a.CENA_PROMOCJI_N / a.PRZELICZNIK * przelicznik, 2) AS CENA_PROMOCJI_N,
           ROUND(a.CENA_PROMOCJI_B / a.PRZELICZNIK * przelicznik, 2) AS CENA_PROMOCJI_B,
           ROUND(a.DOSTEPNE * a.PRZELICZNIK / przelicznik, 3) AS DOSTEPNE, a.DOSTEPNE_MASK, a.DOSTEPNE_TN
    FROM TMP_ARTYKULY a WHERE a.ID_ARTYKULU = id_artykulu;
END
GO

-- The units an article is sold in: id, abbreviation, abbreviation (shown), stock units per unit,
-- divisible; the stock unit first, its abbreviation also in nazwa_jedn_podst.
CREATE PROCEDURE SH_SelectJednostkiDlaArtykulu (
    IN baza_mag VARCHAR(50),
    IN id_artykulu DECIMAL(18,0),
    OUT nazwa_jedn_podst VARCHAR(20)
)
BEGIN
    SET nazwa_jedn_podst = (SELECT j.SKROT FROM MAG_ARTYKUL a JOIN MAG_JEDNOSTKA j ON j.ID_JEDNOSTKI = a.ID_JEDNOSTKI
                            WHERE a.ID_ARTYKULU = id_artykulu);
    SELECT j.ID_JEDNOSTKI, j.SKROT, j.SKROT AS NAZWA, CAST(1 AS DECIMAL(14,4)) AS PRZELICZNIK, j.PODZIELNA
    FROM MAG_ARTYKUL a JOIN MAG_JEDNOSTKA j ON j.ID_JEDNOSTKI = a.ID_JEDNOSTKI
    WHERE a.ID_ARTYKULU = id_artykulu
    UNION ALL
    SELECT j.ID_JEDNOSTKI, j.SKROT, j.SKROT, ja.PRZELICZNIK, j.PODZIELNA
    FROM MAG_ARTYKUL a
    JOIN MAG_JEDNOSTKA_ARTYKULU ja ON ja.ID_ARTYKULU = a.ID_ARTYKULU AND ja.ID_JEDNOSTKI <> a.ID_JEDNOSTKI
    JOIN MAG_JEDNOSTKA j ON j.ID_JEDNOSTKI = ja.ID_JEDNOSTKI
    WHERE a.ID_ARTYKULU = id_artykulu;
END
GO

-- Numbers of promotions, sales, novelties and (for price groups) discounted articles offered in
-- the warehouse: the list hides the check boxes that would find nothing.
CREATE PROCEDURE SH_SelectCzyFiltry (
    IN id_magazynu DECIMAL(18,0),
    OUT ilosc_promocji INT,
    OUT ilosc_wyprzedazy INT,
    OUT ilosc_nowosci INT,
    IN id_klienta DECIMAL(14,0),
    IN czy_grupy_cen VARCHAR(3),
    OUT ilosc_rabatow INT
)
BEGIN
    CALL RT_ArtykulyKlienta(id_magazynu, id_klienta, NULL, czy_grupy_cen);
    SELECT SUM(a.CZY_PROMOCJA = 1 AND a.RODZAJ_PROMOCJI <> 'W'), SUM(a.CZY_PROMOCJA = 1 AND a.RODZAJ_PROMOCJI = 'W'),
           SUM(a.CZY_NOWOSC = 1), SUM(a.RABAT > 0)
    INTO ilosc_promocji, ilosc_wyprzedazy, ilosc_nowosci, ilosc_rabatow
    FROM TMP_ARTYKULY a;
END
GO

-- The single-level categories with offered articles in the warehouse.
CREATE PROCEDURE SH_SelectDistinctKategoria (
    IN baza_mag VARCHAR(50),
    IN id_magazynu DECIMAL(9,0)
)
BEGIN
    SELECT k.ID_KATEGORII AS id_kategorii, k.NAZWA AS nazwa
    FROM MAG_KATEGORIA_ARTYKULU k
    WHERE EXISTS (SELECT 1 FROM TOWARY t WHERE t.ID_KATEGORII = k.ID_KATEGORII AND t.AKTYWNY = 1
                    AND (id_magazynu IS NULL OR t.ID_MAGAZYNU = id_magazynu))
    ORDER BY k.NAZWA;
END
GO

-- The warehouses with offered articles.
CREATE PROCEDURE SH_SelectDistinctMagazyn (
    IN baza_mag VARCHAR(50)
)
BEGIN
    SELECT m.ID_MAGAZYNU, m.NAZWA
    FROM MAG_MAGAZYN m
    WHERE EXISTS (SELECT 1 FROM TOWARY t WHERE t.ID_MAGAZYNU = m.ID_MAGAZYNU AND t.AKTYWNY = 1)
    ORDER BY m.ID_MAGAZYNU;
END
GO

-- The multi-level category tree: the main branch (KOD_TREE empty, named by parameter 62) and the
-- warehouse's tree below it, under the admin's names (KAT_TREE_ADM) and without the branches
-- switched off there; with kod_tree, that branch and what lies below it.
CREATE PROCEDURE SH_SelectKategoriaTreeMag (
    IN baza_mag VARCHAR(50),
    IN id_magazynu VARCHAR(18),
    IN kod_tree VARCHAR(30)
)
BEGIN
    SELECT '' AS KOD_TREE, IFNULL(NULLIF((SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = 62), ''), 'Wszystkie') AS NAZWA
    FROM DUAL WHERE IFNULL(kod_tree, '') = ''
    UNION ALL
    SELECT k.KOD_TREE, IFNULL(a.NAZWA, k.NAZWA)
    FROM MAG_KATEGORIA_ARTYKULU_TREE k
    LEFT JOIN KAT_TREE_ADM a ON a.KOD_TREE = k.KOD_TREE AND a.ID_MAGAZYNU = id_magazynu
    WHERE k.KOD_TREE LIKE CONCAT(IFNULL(kod_tree, ''), '%')
    AND NOT EXISTS (SELECT 1 FROM KAT_TREE_ADM w WHERE w.ID_MAGAZYNU = id_magazynu AND w.WYLACZONE = 1 AND k.KOD_TREE LIKE CONCAT(w.KOD_TREE, '%'))
    ORDER BY 1;
END
GO

-- The path to a branch of the tree: the main branch (POZIOM 0) and each branch above kod_tree.
CREATE PROCEDURE SH_SelectPathTree (
    IN baza_mag VARCHAR(50),
    IN id_magazynu VARCHAR(18),
    IN kod_tree VARCHAR(30)
)
BEGIN
    SELECT 0 AS POZIOM, IFNULL(NULLIF((SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = 62), ''), 'Wszystkie') AS NAZWA
    UNION ALL
    SELECT LENGTH(k.KOD_TREE) DIV 3, IFNULL(a.NAZWA, k.NAZWA)
    FROM MAG_KATEGORIA_ARTYKULU_TREE k
    LEFT JOIN KAT_TREE_ADM a ON a.KOD_TREE = k.KOD_TREE AND a.ID_MAGAZYNU = id_magazynu
    WHERE k.KOD_TREE <> '' AND IFNULL(kod_tree, '') LIKE CONCAT(k.KOD_TREE, '%')
    ORDER BY 1;
END
GO

-- The start filters of the catalogue and the numbers of rows (KONFIGURATOR).
CREATE PROCEDURE SH_SelectKonfigurator ()
BEGIN
    SELECT k.ID_ZAPISU, k.WARTOSC FROM KONFIGURATOR k ORDER BY k.ID_ZAPISU;
END
GO

-- Fields shown in the list besides the name (at most two are used): id, column alias, field,
-- name shown.
CREATE PROCEDURE SH_SelectPolaListyArtkulow ()
BEGIN
    SELECT p.ID_POLA, CONCAT('POLE_', ROW_NUMBER() OVER (ORDER BY p.ID_POLA)) AS POLE, p.NAZWA_POLA_MAG, p.NAZWA_POLA_TORRAVAN
    FROM POLA_WYSZUKIWANIA p
    WHERE p.CZY_POKAZYWAC_LISTA = 1 AND p.NAZWA_POLA_MAG <> 'NAZWA'
    ORDER BY p.ID_POLA;
END
GO

-- Fields the customer may search by; the last entry (empty value) searches every one of them.
CREATE PROCEDURE SH_SelectPolaWyszukiwaniaDostepne ()
BEGIN
    SELECT x.NAZWA_POLA_MAG, x.NAZWA_POLA_TORRAVAN
    FROM (SELECT p.ID_POLA, p.NAZWA_POLA_MAG, IFNULL(p.NAZWA_POLA_TORRAVAN, p.NAZWA_POLA_MAG) AS NAZWA_POLA_TORRAVAN
          FROM POLA_WYSZUKIWANIA p WHERE p.CZY_UDOSTEPNIAC = 1
          UNION ALL
          SELECT 2147483647, '', 'Wszystkie pola') x
    ORDER BY x.ID_POLA;
END
GO

-- What the card view can be sorted by: the list's fields and the name, the prices (unless the
-- user's permission group hides them) and the stock (when the group shows it; guests: parameter
-- 14).
CREATE PROCEDURE SH_SelectPolaWyszukiwaniaSortujPo (
    IN id_uzytkownika DECIMAL(12,0)
)
BEGIN
    DECLARE ceny VARCHAR(3) DEFAULT 'TAK';
    DECLARE stany VARCHAR(3) DEFAULT 'NIE';
    IF id_uzytkownika IS NOT NULL THEN
        SELECT g.CZY_CENY, g.CZY_STANY INTO ceny, stany
        FROM UZYTKOWNICY u JOIN GRUPY_UPRAWNIEN g ON g.ID_GRUPY = u.ID_GRUPY
        WHERE u.ID_UZYTKOWNIKA = id_uzytkownika;
    END IF;
    SELECT x.NAZWA_POLA_MAG, x.NAZWA_POLA_TORRAVAN
    FROM (SELECT p.ID_POLA, p.NAZWA_POLA_MAG, IFNULL(p.NAZWA_POLA_TORRAVAN, p.NAZWA_POLA_MAG) AS NAZWA_POLA_TORRAVAN
          FROM POLA_WYSZUKIWANIA p WHERE p.CZY_POKAZYWAC_LISTA = 1 OR p.NAZWA_POLA_MAG = 'NAZWA'
          UNION ALL SELECT 1000001, 'CENA_NETTO', 'Cena netto' FROM DUAL WHERE ceny <> 'NIE'
          UNION ALL SELECT 1000002, 'CENA_BRUTTO', 'Cena brutto' FROM DUAL WHERE ceny <> 'NIE'
          UNION ALL SELECT 1000003, 'DOSTEPNE', 'Dostępność' FROM DUAL WHERE stany = 'TAK') x
    ORDER BY x.ID_POLA;
END
GO

-- The article window's description: the fields shown in the window (POLA_WYSZUKIWANIA
-- CZY_POKAZYWAC_OKNO) and the description, as field, name shown, value; with czy_program_lojal
-- TAK also the loyalty points.
CREATE PROCEDURE SH_SelectOpisDlaArtykulu (
    IN id_magazynu DECIMAL(14,0),
    IN indeks_katalogowy VARCHAR(20),
    IN czy_program_lojal VARCHAR(50)
)
BEGIN
    DECLARE artykul INT;
    SET artykul = (SELECT MIN(t.ID_ARTYKULU) FROM TOWARY t
                   WHERE t.INDEKS_KATALOGOWY = indeks_katalogowy AND (id_magazynu IS NULL OR t.ID_MAGAZYNU = id_magazynu));
    SELECT x.NAZWA_POLA_MAG, x.NAZWA_POLA_TORRAVAN, x.WARTOSC
    FROM (SELECT p.ID_POLA, p.NAZWA_POLA_MAG, IFNULL(p.NAZWA_POLA_TORRAVAN, p.NAZWA_POLA_MAG) AS NAZWA_POLA_TORRAVAN,
                 IFNULL(RT_PoleTowaru(artykul, p.NAZWA_POLA_MAG), '') AS WARTOSC
          FROM POLA_WYSZUKIWANIA p
          WHERE artykul IS NOT NULL AND (p.CZY_POKAZYWAC_OKNO = 1 OR p.NAZWA_POLA_MAG = 'OPIS')
          UNION ALL
          SELECT 2147483647, 'PRG_ILOSC', 'Punkty', CAST(t.PRG_ILOSC AS CHAR)
          FROM TOWARY t WHERE t.ID_ARTYKULU = artykul AND czy_program_lojal = 'TAK' AND t.PRG_LOJAL = 1) x
    ORDER BY x.ID_POLA;
END
GO

-- The pictures of the article of index indeks_katalogowy (the first such article with pictures):
-- picture (kept in the database: gdzie_obrazki B), file name, extension; by ID_BLOBA or
-- NAZWA_PLIKU (parameter 70) in direction sort_kierunek (parameter 71).
CREATE PROCEDURE SH_SelectObrazkiDlaArtykulu (
    IN baza_mag VARCHAR(50),
    IN indeks_katalogowy VARCHAR(20),
    IN gdzie_obrazki CHAR(1),
    IN sortuj_po VARCHAR(10),
    IN sort_kierunek VARCHAR(4)
)
BEGIN
    SELECT z.ZDJECIE, z.NAZWA_PLIKU, z.ROZSZERZENIE
    FROM MAG_ZDJECIE_ARTYKULU z
    WHERE z.ID_ARTYKULU = (SELECT MIN(a.ID_ARTYKULU) FROM MAG_ARTYKUL a
                           WHERE a.INDEKS_KATALOGOWY = indeks_katalogowy
                             AND EXISTS (SELECT 1 FROM MAG_ZDJECIE_ARTYKULU z2 WHERE z2.ID_ARTYKULU = a.ID_ARTYKULU))
    ORDER BY CASE WHEN UPPER(sort_kierunek) = 'DESC' THEN NULL WHEN UPPER(sortuj_po) = 'NAZWA_PLIKU' THEN z.NAZWA_PLIKU END ASC,
             CASE WHEN UPPER(sort_kierunek) = 'DESC' AND UPPER(sortuj_po) = 'NAZWA_PLIKU' THEN z.NAZWA_PLIKU END DESC,
             CASE WHEN UPPER(sort_kierunek) = 'DESC' THEN z.ID_BLOBA END DESC,
             z.ID_BLOBA ASC;
END
GO

-- The thumbnail of one picture: the same rows as SH_SelectObrazkiDlaArtykulu (the page takes row
-- nr, the first without it).
CREATE PROCEDURE SH_SelectObrazekDlaArtykulu (
    IN baza_mag VARCHAR(50),
    IN indeks_katalogowy VARCHAR(20),
    IN gdzie_obrazki CHAR(1),
    IN sortuj_po VARCHAR(10),
    IN sort_kierunek VARCHAR(4)
)
BEGIN
    CALL SH_SelectObrazkiDlaArtykulu(baza_mag, indeks_katalogowy, gdzie_obrazki, sortuj_po, sort_kierunek);
END
GO

-- The number of pictures of the article of index indeks_katalogowy.
CREATE PROCEDURE SH_SelectLiczbaObrazkowDlaArtykulu (
    IN baza_mag VARCHAR(50),
    IN indeks_katalogowy VARCHAR(20),
    IN gdzie_obrazki CHAR(1),
    OUT ilosc_obrazkow INT
)
BEGIN
    SET ilosc_obrazkow = IFNULL((SELECT MAX(x.ILOSC) FROM (SELECT COUNT(*) AS ILOSC FROM MAG_ZDJECIE_ARTYKULU z
                                 JOIN MAG_ARTYKUL a ON a.ID_ARTYKULU = z.ID_ARTYKULU
                                 WHERE a.INDEKS_KATALOGOWY = indeks_katalogowy GROUP BY a.ID_ARTYKULU) x), 0);
END
GO


-- =============================================================================================
-- Area S5: cart
-- =============================================================================================
--
-- A cart (KOSZYKI) belongs to the shop session that made it (ID_SESJI) and, once the customer is
-- signed in, to the user (ID_UZYTKOWNIKA, a row of UZYTKOWNICY); a guest who orders is a
-- temporary client (ID_KLIENTA_TYMCZ, KLIENCI_TYMCZ). A cart holds the articles of one warehouse
-- (ID_MAGAZYNU). STATUS: otwarty while the customer builds it, zatwierdzony once the order is sent
-- (SH_UpdateKoszykPotwierdzenie), autoryzowany once the order is confirmed by the mail's link. An
-- open cart of a user is unconfirmed: the next sign-in brings it back (SH_SelectKoszykNiepotwUser2)
-- or adds its lines to the session's cart (SH_SelectKoszykNiepotwUser). The order's data (delivery
-- method, notes, partial delivery, invoice, another delivery address, the contractor's discount)
-- and the values are stored by checkout (SH_UpdateKoszykParam, SH_UpdateKoszykWartosc).
-- A line (POZYCJE_KOSZYKA) holds the quantity in the unit chosen (ID_JEDNOSTKI, JM, PRZELICZNIK
-- stock units per that unit, PODZIELNA) and the customer's prices per that unit, set when the
-- line is added and again when the customer signs in (RT_WycenKoszyk): CENA_NETTO / CENA_BRUTTO
-- the price paid, CENA_*_BEZ_RABATU the price before the customer's discount, RABAT_PROC the
-- difference in percent, INFO_RP R (discounted), P (promotion price) or RP (promotion price less
-- the discount). OPIS is the customer's note to the line.

-- ---------------------------------------------------------------------------------------------
-- Tables
-- ---------------------------------------------------------------------------------------------

CREATE TABLE KOSZYKI (
    ID_KOSZYKA INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    ID_SESJI VARCHAR(50) NOT NULL,
    ID_UZYTKOWNIKA INT NULL,
    ID_KLIENTA_TYMCZ INT NULL,
    ID_MAGAZYNU INT NOT NULL,
    DATA_UTWORZENIA DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
    STATUS VARCHAR(20) NOT NULL DEFAULT 'otwarty',
    DATA_ZATWIERDZENIA DATETIME NULL,
    ID_SPOSOBU_DOSTAWY INT NULL,
    UWAGI VARCHAR(400) NULL,
    CZY_CZESCIOWO CHAR(3) NOT NULL DEFAULT 'NIE',
    CZY_FAKTURA CHAR(3) NOT NULL DEFAULT 'NIE',
    OSOBA_WYS VARCHAR(50) NULL,
    KOD_POCZ_WYS VARCHAR(20) NULL,
    MIASTO_WYS VARCHAR(50) NULL,
    ADRES_WYS VARCHAR(50) NULL,
    FIRMA_WYS VARCHAR(50) NULL,
    RABAT_KONTR DECIMAL(5,2) NOT NULL DEFAULT 0,
    WARTOSC_NETTO DECIMAL(14,2) NULL,
    WARTOSC_BRUTTO DECIMAL(14,2) NULL,
    KOSZTY_DOSTAWY DECIMAL(14,2) NULL,
    KEY IX_KOSZYKI_SESJA (ID_SESJI),
    KEY IX_KOSZYKI_UZYTKOWNIK (ID_UZYTKOWNIKA)
)
GO

CREATE TABLE POZYCJE_KOSZYKA (
    ID_POZYCJI INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    ID_KOSZYKA INT NOT NULL,
    ID_ARTYKULU INT NOT NULL,
    ID_JEDNOSTKI INT NULL,
    JM VARCHAR(10) NULL,
    PRZELICZNIK DECIMAL(14,4) NOT NULL DEFAULT 1,
    PODZIELNA TINYINT NOT NULL DEFAULT 0,
    ILOSC DECIMAL(14,3) NOT NULL,
    CENA_NETTO DECIMAL(14,2) NULL,
    CENA_BRUTTO DECIMAL(14,2) NULL,
    CENA_NETTO_BEZ_RABATU DECIMAL(14,2) NULL,
    CENA_BRUTTO_BEZ_RABATU DECIMAL(14,2) NULL,
    RABAT_PROC DECIMAL(7,2) NOT NULL DEFAULT 0,
    INFO_RP VARCHAR(2) NULL,
    OPIS VARCHAR(500) NULL,
    DATA_DODANIA DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY IX_POZYCJE_KOSZYKA_KOSZYK (ID_KOSZYKA)
)
GO

-- Guests who order (the checkout's form): the cart names its row (KOSZYKI.ID_KLIENTA_TYMCZ).
CREATE TABLE KLIENCI_TYMCZ (
    ID_KLIENTA_TYMCZ INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    ID_SESJI VARCHAR(50) NULL,
    IMIE VARCHAR(30) NULL,
    NAZWISKO VARCHAR(50) NULL,
    KOD_POCZTOWY VARCHAR(30) NULL,
    MIEJSCOWOSC VARCHAR(50) NULL,
    ULICA_LOKAL VARCHAR(50) NULL,
    NIP VARCHAR(30) NULL,
    ADRES_EMAIL VARCHAR(50) NULL,
    TELEFON VARCHAR(30) NULL,
    NAZWA_PELNA VARCHAR(200) NULL
)
GO

-- ---------------------------------------------------------------------------------------------
-- Default rows
-- ---------------------------------------------------------------------------------------------



-- ---------------------------------------------------------------------------------------------
-- Procedures
-- ---------------------------------------------------------------------------------------------

-- Prices the lines of cart id_koszyka for the customer (id_klienta, 0 a guest) at the prices the
-- catalogue shows them (RT_ArtykulyKlienta), converted to each line's unit; a promotion price
-- lower than the customer's price is taken, less rabat_kontr when that is above 0.
CREATE PROCEDURE RT_WycenKoszyk (
    IN id_koszyka INT,
    IN id_klienta INT,
    IN czy_promo VARCHAR(3),
    IN czy_grupy_cen VARCHAR(3),
    IN rabat_kontr DECIMAL(5,2)
)
BEGIN
    CALL RT_ArtykulyKlienta((SELECT k.ID_MAGAZYNU FROM KOSZYKI k WHERE k.ID_KOSZYKA = id_koszyka), id_klienta, czy_promo, czy_grupy_cen);
    DROP TEMPORARY TABLE IF EXISTS TMP_CENY_KOSZYKA;
    CREATE TEMPORARY TABLE TMP_CENY_KOSZYKA AS
    SELECT c.ID_POZYCJI, c.KLIENT_N, c.KLIENT_B, c.PROMO_N, c.PROMO_B, c.SKLEP_N, c.SKLEP_B,
           CASE WHEN c.PROMO_N IS NOT NULL AND c.PROMO_N < c.KLIENT_N THEN 1 ELSE 0 END AS PROMOCJA
    FROM (SELECT p.ID_POZYCJI,
                 ROUND(a.CENA_NETTO / a.PRZELICZNIK * p.PRZELICZNIK, 2) AS KLIENT_N,
                 ROUND(a.CENA_BRUTTO / a.PRZELICZNIK * p.PRZELICZNIK, 2) AS KLIENT_B,
                 CASE WHEN a.CZY_PROMOCJA = 1 THEN ROUND(a.CENA_PROMOCJI_N / a.PRZELICZNIK * p.PRZELICZNIK, 2) END AS PROMO_N,
                 CASE WHEN a.CZY_PROMOCJA = 1 THEN ROUND(a.CENA_PROMOCJI_B / a.PRZELICZNIK * p.PRZELICZNIK, 2) END AS PROMO_B,
                 ROUND(t.CENA_NETTO / t.PRZELICZNIK * p.PRZELICZNIK, 2) AS SKLEP_N,
                 ROUND(t.CENA_BRUTTO / t.PRZELICZNIK * p.PRZELICZNIK, 2) AS SKLEP_B
          FROM POZYCJE_KOSZYKA p
          JOIN TMP_ARTYKULY a ON a.ID_ARTYKULU = p.ID_ARTYKULU
          JOIN TOWARY t ON t.ID_ARTYKULU = p.ID_ARTYKULU
          WHERE p.ID_KOSZYKA = id_koszyka) c;
    UPDATE POZYCJE_KOSZYKA p JOIN TMP_CENY_KOSZYKA c ON c.ID_POZYCJI = p.ID_POZYCJI
    SET p.CENA_NETTO_BEZ_RABATU = CASE WHEN c.PROMOCJA = 1 THEN c.PROMO_N ELSE c.SKLEP_N END,
        p.CENA_BRUTTO_BEZ_RABATU = CASE WHEN c.PROMOCJA = 1 THEN c.PROMO_B ELSE c.SKLEP_B END,
        p.CENA_NETTO = CASE WHEN c.PROMOCJA = 1 THEN ROUND(c.PROMO_N * (100 - GREATEST(IFNULL(rabat_kontr, 0), 0)) / 100, 2) ELSE c.KLIENT_N END,
        p.CENA_BRUTTO = CASE WHEN c.PROMOCJA = 1 THEN ROUND(c.PROMO_B * (100 - GREATEST(IFNULL(rabat_kontr, 0), 0)) / 100, 2) ELSE c.KLIENT_B END,
        p.INFO_RP = CASE WHEN c.PROMOCJA = 1 AND IFNULL(rabat_kontr, 0) > 0 THEN 'RP' WHEN c.PROMOCJA = 1 THEN 'P'
                         WHEN c.KLIENT_N < c.SKLEP_N THEN 'R' END;
    UPDATE POZYCJE_KOSZYKA p
    SET p.RABAT_PROC = CASE WHEN p.CENA_NETTO_BEZ_RABATU > 0
                            THEN ROUND(100 * (p.CENA_NETTO_BEZ_RABATU - p.CENA_NETTO) / p.CENA_NETTO_BEZ_RABATU, 2) ELSE 0 END
    WHERE p.ID_KOSZYKA = id_koszyka;
    DROP TEMPORARY TABLE IF EXISTS TMP_CENY_KOSZYKA;
END
GO

-- Moves the lines of cart z_koszyka into cart do_koszyka (a line of the same article and unit
-- gets the quantity added) and deletes cart z_koszyka.
CREATE PROCEDURE RT_PrzeniesPozycjeKoszyka (
    IN z_koszyka INT,
    IN do_koszyka INT
)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS TMP_PRZENIESIENIE;
    CREATE TEMPORARY TABLE TMP_PRZENIESIENIE AS
    SELECT p.ID_ARTYKULU, p.ID_JEDNOSTKI, SUM(p.ILOSC) AS ILOSC FROM POZYCJE_KOSZYKA p
    WHERE p.ID_KOSZYKA = z_koszyka GROUP BY p.ID_ARTYKULU, p.ID_JEDNOSTKI;
    UPDATE POZYCJE_KOSZYKA d JOIN TMP_PRZENIESIENIE z ON z.ID_ARTYKULU = d.ID_ARTYKULU AND z.ID_JEDNOSTKI <=> d.ID_JEDNOSTKI
    SET d.ILOSC = d.ILOSC + z.ILOSC
    WHERE d.ID_KOSZYKA = do_koszyka;
    DELETE z FROM POZYCJE_KOSZYKA z
    JOIN POZYCJE_KOSZYKA d ON d.ID_KOSZYKA = do_koszyka AND d.ID_ARTYKULU = z.ID_ARTYKULU AND d.ID_JEDNOSTKI <=> z.ID_JEDNOSTKI
    WHERE z.ID_KOSZYKA = z_koszyka;
    UPDATE POZYCJE_KOSZYKA p SET p.ID_KOSZYKA = do_koszyka WHERE p.ID_KOSZYKA = z_koszyka;
    DELETE k FROM KOSZYKI k WHERE k.ID_KOSZYKA = z_koszyka;
    DROP TEMPORARY TABLE IF EXISTS TMP_PRZENIESIENIE;
END
GO

-- A new cart of session id_sesji in warehouse id_magazynu.
CREATE PROCEDURE SH_InsertKoszyk (
    IN id_sesji VARCHAR(50),
    IN id_magazynu DECIMAL(9,0),
    OUT id_koszyka DECIMAL(9,0)
)
BEGIN
    INSERT INTO KOSZYKI (ID_SESJI, ID_MAGAZYNU, DATA_UTWORZENIA) VALUES (id_sesji, id_magazynu, NOW());
    SET id_koszyka = LAST_INSERT_ID();
END
GO

-- The newest open cart of session id_sesji (NULL: none).
CREATE PROCEDURE SH_SelectIdKoszyka (
    IN id_sesji VARCHAR(50),
    OUT id_koszyka DECIMAL(9,0)
)
BEGIN
    SET id_koszyka = (SELECT MAX(k.ID_KOSZYKA) FROM KOSZYKI k WHERE k.ID_SESJI = id_sesji AND k.STATUS = 'otwarty');
END
GO

-- Adds ilosc of article id_artykulu in unit id_jednostki to cart id_koszyka (to the line of the
-- same article and unit when there is one) and prices the cart for the customer.
CREATE PROCEDURE SH_InsertPozycjaKoszyka (
    IN ilosc DECIMAL(18,3),
    IN id_koszyka DECIMAL(9,0),
    IN id_artykulu DECIMAL(9,0),
    IN baza_mag VARCHAR(50),
    IN czy_promo CHAR(3),
    IN czy_grupy_cen VARCHAR(3),
    IN id_klienta DECIMAL(14,0),
    IN id_jednostki DECIMAL(14,0),
    IN rabat_kontr DECIMAL(12,2)
)
BEGIN
    DECLARE pozycja INT;
    SET pozycja = (SELECT MIN(p.ID_POZYCJI) FROM POZYCJE_KOSZYKA p
                   WHERE p.ID_KOSZYKA = id_koszyka AND p.ID_ARTYKULU = id_artykulu AND p.ID_JEDNOSTKI = id_jednostki);
    IF pozycja IS NOT NULL THEN
        UPDATE POZYCJE_KOSZYKA p SET p.ILOSC = p.ILOSC + ilosc WHERE p.ID_POZYCJI = pozycja;
    ELSE
        INSERT INTO POZYCJE_KOSZYKA (ID_KOSZYKA, ID_ARTYKULU, ID_JEDNOSTKI, JM, PRZELICZNIK, PODZIELNA, ILOSC, DATA_DODANIA)
        SELECT id_koszyka, a.ID_ARTYKULU, j.ID_JEDNOSTKI, j.SKROT,
               CASE WHEN j.ID_JEDNOSTKI = a.ID_JEDNOSTKI THEN 1 ELSE IFNULL(ja.PRZELICZNIK, 1) END, j.PODZIELNA, ilosc, NOW()
        FROM MAG_ARTYKUL a
        JOIN MAG_JEDNOSTKA j ON j.ID_JEDNOSTKI = id_jednostki
        LEFT JOIN MAG_JEDNOSTKA_ARTYKULU ja ON ja.ID_ARTYKULU = a.ID_ARTYKULU AND ja.ID_JEDNOSTKI = j.ID_JEDNOSTKI
        WHERE a.ID_ARTYKULU = id_artykulu;
    END IF;
    CALL RT_WycenKoszyk(id_koszyka, id_klienta, czy_promo, czy_grupy_cen, rabat_kontr);
END
GO

-- Prices the lines of cart id_koszyka again for the customer who has just signed in.
CREATE PROCEDURE SH_UpdatePozycjeKoszykaCeny (
    IN id_koszyka DECIMAL(12,0),
    IN baza_mag VARCHAR(50),
    IN id_klienta DECIMAL(12,0),
    IN czy_promo CHAR(3),
    IN czy_grupy_cen CHAR(3),
    IN rabat_kontr DECIMAL(14,2)
)
BEGIN
    CALL RT_WycenKoszyk(id_koszyka, id_klienta, czy_promo, czy_grupy_cen, rabat_kontr);
END
GO

-- The lines of cart id_koszyka (koszyk.aspx, the carts admin): the list fields POLE_1, POLE_2
-- as the catalogue shows them, prices per unit and the line values.
CREATE PROCEDURE SH_SelectPozycjeKoszykaView (
    IN baza_mag VARCHAR(50),
    IN id_koszyka DECIMAL(18,0)
)
BEGIN
    DECLARE pole1 VARCHAR(50);
    DECLARE pole2 VARCHAR(50);
    SET pole1 = (SELECT f.NAZWA_POLA_MAG FROM POLA_WYSZUKIWANIA f WHERE f.CZY_POKAZYWAC_LISTA = 1 AND f.NAZWA_POLA_MAG <> 'NAZWA' ORDER BY f.ID_POLA LIMIT 1);
    SET pole2 = (SELECT f.NAZWA_POLA_MAG FROM POLA_WYSZUKIWANIA f WHERE f.CZY_POKAZYWAC_LISTA = 1 AND f.NAZWA_POLA_MAG <> 'NAZWA' ORDER BY f.ID_POLA LIMIT 1 OFFSET 1);
    SELECT p.ID_POZYCJI AS ID_POZYCJI_KOSZYKA, p.ID_ARTYKULU, t.INDEKS_KATALOGOWY, t.NAZWA, t.NAZWA_DLUGA,
           RT_PoleTowaru(p.ID_ARTYKULU, pole1) AS POLE_1, RT_PoleTowaru(p.ID_ARTYKULU, pole2) AS POLE_2,
           IFNULL(p.INFO_RP, '') AS INFO_RP, p.CENA_NETTO, p.PODZIELNA, p.CENA_BRUTTO, p.RABAT_PROC, p.ILOSC, p.JM,
           CASE WHEN TRIM(IFNULL(p.OPIS, '')) <> '' THEN 1 ELSE 0 END AS JEST_OPIS,
           ROUND(p.CENA_NETTO * p.ILOSC, 2) AS WARTOSC_NETTO, ROUND(p.CENA_BRUTTO * p.ILOSC, 2) AS WARTOSC_BRUTTO
    FROM POZYCJE_KOSZYKA p
    LEFT JOIN TOWARY t ON t.ID_ARTYKULU = p.ID_ARTYKULU
    WHERE p.ID_KOSZYKA = id_koszyka
    ORDER BY p.ID_POZYCJI;
END
GO

-- The totals of cart id_koszyka: number of lines, values after and before the discount, the
-- discount, the cost of delivery method id_sposobu_dostawy (none when the gross value reaches
-- the method's threshold) and the sum to pay.
CREATE PROCEDURE SH_SumujKoszykView (
    IN id_koszyka VARCHAR(50),
    IN id_sposobu_dostawy DECIMAL(14,0),
    OUT ilosc_pozycji INT,
    OUT wartosc_netto DECIMAL(14,2),
    OUT wartosc_brutto DECIMAL(14,2),
    OUT wartosc_brutto_bez_rabatu DECIMAL(14,2),
    OUT wartosc_netto_bez_rabatu DECIMAL(14,2),
    OUT rabat_netto DECIMAL(14,2),
    OUT rabat_brutto DECIMAL(14,2),
    OUT koszty_dostawy DECIMAL(14,2),
    OUT do_zaplaty DECIMAL(14,2)
)
BEGIN
    SELECT COUNT(*), IFNULL(SUM(ROUND(p.CENA_NETTO * p.ILOSC, 2)), 0), IFNULL(SUM(ROUND(p.CENA_BRUTTO * p.ILOSC, 2)), 0),
           IFNULL(SUM(ROUND(IFNULL(p.CENA_BRUTTO_BEZ_RABATU, p.CENA_BRUTTO) * p.ILOSC, 2)), 0),
           IFNULL(SUM(ROUND(IFNULL(p.CENA_NETTO_BEZ_RABATU, p.CENA_NETTO) * p.ILOSC, 2)), 0)
    INTO ilosc_pozycji, wartosc_netto, wartosc_brutto, wartosc_brutto_bez_rabatu, wartosc_netto_bez_rabatu
    FROM POZYCJE_KOSZYKA p WHERE p.ID_KOSZYKA = id_koszyka;
    SET rabat_netto = wartosc_netto_bez_rabatu - wartosc_netto;
    SET rabat_brutto = wartosc_brutto_bez_rabatu - wartosc_brutto;
    SET koszty_dostawy = IFNULL((SELECT CASE WHEN s.ZW_WART_ZAM_BRUTTO > 0 AND wartosc_brutto >= s.ZW_WART_ZAM_BRUTTO THEN 0
                                             ELSE s.KOSZT_DOST_BRUTTO END
                                 FROM SPOSOBY_DOSTAWY s WHERE s.ID_SPOSOBU_DOSTAWY = id_sposobu_dostawy), 0);
    IF ilosc_pozycji = 0 THEN SET koszty_dostawy = 0; END IF;
    SET do_zaplaty = wartosc_brutto + koszty_dostawy;
END
GO

-- Stores the values of the session's cart (checkout, before the order is sent).
CREATE PROCEDURE SH_UpdateKoszykWartosc (
    IN id_sesji VARCHAR(50)
)
BEGIN
    DECLARE koszyk INT;
    DECLARE n INT;
    DECLARE netto, brutto, bb, nb, rn, rb, dostawa, razem DECIMAL(14,2);
    SET koszyk = (SELECT MAX(k.ID_KOSZYKA) FROM KOSZYKI k WHERE k.ID_SESJI = id_sesji);
    CALL SH_SumujKoszykView(koszyk, (SELECT k.ID_SPOSOBU_DOSTAWY FROM KOSZYKI k WHERE k.ID_KOSZYKA = koszyk),
                            n, netto, brutto, bb, nb, rn, rb, dostawa, razem);
    UPDATE KOSZYKI k SET k.WARTOSC_NETTO = netto, k.WARTOSC_BRUTTO = brutto, k.KOSZTY_DOSTAWY = dostawa
    WHERE k.ID_KOSZYKA = koszyk;
END
GO

-- Sets the quantity of a line.
CREATE PROCEDURE SH_UpdatePozycjaKoszyka (
    IN id_pozycji_koszyka DECIMAL(14,0),
    IN ilosc DECIMAL(15,3)
)
BEGIN
    UPDATE POZYCJE_KOSZYKA p SET p.ILOSC = ilosc WHERE p.ID_POZYCJI = id_pozycji_koszyka;
END
GO

-- Removes a line; the cart goes with its last line (czy_koszyk_usuniety 1).
CREATE PROCEDURE SH_DeletePozycjaKoszyka (
    IN id_pozycji_koszyka DECIMAL(9,0),
    OUT czy_koszyk_usuniety TINYINT
)
BEGIN
    DECLARE koszyk INT;
    SET koszyk = (SELECT p.ID_KOSZYKA FROM POZYCJE_KOSZYKA p WHERE p.ID_POZYCJI = id_pozycji_koszyka);
    DELETE p FROM POZYCJE_KOSZYKA p WHERE p.ID_POZYCJI = id_pozycji_koszyka;
    SET czy_koszyk_usuniety = 0;
    IF koszyk IS NOT NULL AND NOT EXISTS (SELECT 1 FROM POZYCJE_KOSZYKA p WHERE p.ID_KOSZYKA = koszyk) THEN
        DELETE k FROM KOSZYKI k WHERE k.ID_KOSZYKA = koszyk;
        SET czy_koszyk_usuniety = 1;
    END IF;
END
GO

-- Deletes a cart with its lines (emptying the cart, after the order).
CREATE PROCEDURE SH_DeleteKoszyk (
    IN id_koszyka DECIMAL(9,0)
)
BEGIN
    DELETE p FROM POZYCJE_KOSZYKA p WHERE p.ID_KOSZYKA = id_koszyka;
    DELETE k FROM KOSZYKI k WHERE k.ID_KOSZYKA = id_koszyka;
END
GO

-- The note to a line, and saving it.
CREATE PROCEDURE SH_SelectPozycjaKoszykaOpis (
    IN id_pozycji_koszyka DECIMAL(14,0)
)
BEGIN
    SELECT p.OPIS FROM POZYCJE_KOSZYKA p WHERE p.ID_POZYCJI = id_pozycji_koszyka;
END
GO

CREATE PROCEDURE SH_UpdatePozycjaKoszykaOpis (
    IN id_pozycji_koszyka DECIMAL(14,0),
    IN opis VARCHAR(500)
)
BEGIN
    UPDATE POZYCJE_KOSZYKA p SET p.OPIS = opis WHERE p.ID_POZYCJI = id_pozycji_koszyka;
END
GO

-- The open carts of session id_sesji become user id_uzytkownika's (sign-in, adding to the cart).
CREATE PROCEDURE SH_UpdateKoszykIdUzytkownika (
    IN id_sesji VARCHAR(50),
    IN id_uzytkownika DECIMAL(14,0)
)
BEGIN
    UPDATE KOSZYKI k SET k.ID_UZYTKOWNIKA = NULLIF(id_uzytkownika, 0)
    WHERE k.ID_SESJI = id_sesji AND k.STATUS = 'otwarty';
END
GO

-- Cart id_koszyka moves to session id_sesji (an unconfirmed cart brought back).
CREATE PROCEDURE SH_UpdateKoszykIdSesji (
    IN id_koszyka DECIMAL(9,0),
    IN id_sesji VARCHAR(50)
)
BEGIN
    UPDATE KOSZYKI k SET k.ID_SESJI = id_sesji WHERE k.ID_KOSZYKA = id_koszyka;
END
GO

-- Sign-in with a cart in the session: the user's other unconfirmed carts of the warehouse
-- (id_magazynu, else the cart's) are added to cart id_koszyka and deleted; komunikat says so
-- (NULL: there were none).
CREATE PROCEDURE SH_SelectKoszykNiepotwUser (
    IN id_uzytkownika DECIMAL(9,0),
    IN id_koszyka DECIMAL(9,0),
    IN id_magazynu DECIMAL(9,0),
    OUT komunikat VARCHAR(500)
)
BEGIN
    DECLARE stary INT;
    DECLARE magazyn INT;
    SET komunikat = NULL;
    SET magazyn = IFNULL(id_magazynu, (SELECT k.ID_MAGAZYNU FROM KOSZYKI k WHERE k.ID_KOSZYKA = id_koszyka));
    petla: LOOP
        SET stary = (SELECT MIN(k.ID_KOSZYKA) FROM KOSZYKI k
                     WHERE k.ID_UZYTKOWNIKA = id_uzytkownika AND k.STATUS = 'otwarty' AND k.ID_KOSZYKA <> id_koszyka
                       AND k.ID_MAGAZYNU = magazyn);
        IF stary IS NULL THEN LEAVE petla; END IF;
        CALL RT_PrzeniesPozycjeKoszyka(stary, id_koszyka);
        SET komunikat = 'W systemie istniał niezatwierdzony koszyk. Jego pozycje zostały dodane do bieżącego koszyka.';
    END LOOP;
END
GO

-- Sign-in without a cart in the session: the user's newest unconfirmed cart with lines in the
-- warehouse (id_magazynu, any when NULL), in id_koszyka (NULL: none), and the message.
CREATE PROCEDURE SH_SelectKoszykNiepotwUser2 (
    IN id_sesji VARCHAR(50),
    IN id_uzytkownika DECIMAL(9,0),
    OUT komunikat VARCHAR(500),
    OUT id_koszyka DECIMAL(9,0),
    IN id_magazynu DECIMAL(9,0)
)
BEGIN
    SET id_koszyka = (SELECT MAX(k.ID_KOSZYKA) FROM KOSZYKI k
                      WHERE k.ID_UZYTKOWNIKA = id_uzytkownika AND k.STATUS = 'otwarty'
                        AND (id_magazynu IS NULL OR k.ID_MAGAZYNU = id_magazynu)
                        AND EXISTS (SELECT 1 FROM POZYCJE_KOSZYKA p WHERE p.ID_KOSZYKA = k.ID_KOSZYKA));
    SET komunikat = CASE WHEN id_koszyka IS NOT NULL
                         THEN 'W systemie istniał niezatwierdzony koszyk. System powrócił do jego edycji.' END;
END
GO

-- The user's unconfirmed carts in the other warehouses (the master page's cart box): one line
-- a warehouse with the number of lines and the gross value (NULL: none).
CREATE PROCEDURE SH_SelectKoszykiNiepotwUser (
    IN id_uzytkownika DECIMAL(9,0),
    IN id_magazynu DECIMAL(9,0),
    IN baza_mag VARCHAR(50),
    OUT komunikat VARCHAR(500)
)
BEGIN
    SET komunikat = (SELECT CONCAT('Niezatwierdzone koszyki w innych magazynach:<br/>',
                                   GROUP_CONCAT(CONCAT(IFNULL(m.NAZWA, k.ID_MAGAZYNU), ': ', x.ILE, ' poz., ',
                                                       REPLACE(CAST(x.WARTOSC AS CHAR), '.', ','), ' zł')
                                                ORDER BY k.ID_KOSZYKA SEPARATOR '<br/>'))
                     FROM KOSZYKI k
                     JOIN (SELECT p.ID_KOSZYKA, COUNT(*) AS ILE, SUM(ROUND(p.CENA_BRUTTO * p.ILOSC, 2)) AS WARTOSC
                           FROM POZYCJE_KOSZYKA p GROUP BY p.ID_KOSZYKA) x ON x.ID_KOSZYKA = k.ID_KOSZYKA
                     LEFT JOIN MAG_MAGAZYN m ON m.ID_MAGAZYNU = k.ID_MAGAZYNU
                     WHERE k.ID_UZYTKOWNIKA = id_uzytkownika AND IFNULL(id_uzytkownika, 0) > 0 AND k.STATUS = 'otwarty'
                       AND (id_magazynu IS NULL OR k.ID_MAGAZYNU <> id_magazynu));
END
GO

-- The data a guest gave for the cart of session id_sesji (no row: none yet).
CREATE PROCEDURE SH_SelectDaneKlientaTymcz (
    IN id_sesji VARCHAR(50)
)
BEGIN
    SELECT IFNULL(c.IMIE, '') AS IMIE, IFNULL(c.NAZWISKO, '') AS NAZWISKO, IFNULL(c.KOD_POCZTOWY, '') AS KOD_POCZTOWY,
           IFNULL(c.MIEJSCOWOSC, '') AS MIEJSCOWOSC, IFNULL(c.ULICA_LOKAL, '') AS ULICA_LOKAL,
           IFNULL(c.ADRES_EMAIL, '') AS ADRES_EMAIL, IFNULL(c.TELEFON, '') AS TELEFON, IFNULL(c.NIP, '') AS NIP,
           IFNULL(c.NAZWA_PELNA, '') AS NAZWA_PELNA
    FROM KOSZYKI k JOIN KLIENCI_TYMCZ c ON c.ID_KLIENTA_TYMCZ = k.ID_KLIENTA_TYMCZ
    WHERE k.ID_SESJI = id_sesji
    ORDER BY k.ID_KOSZYKA DESC LIMIT 1;
END
GO


-- =============================================================================================
-- Area S6: checkout and order mail
-- =============================================================================================
--
-- Checkout (koszyk.aspx) sends the session's cart. A guest first leaves the data (KLIENCI_TYMCZ,
-- SH_InsertKlientTymcz), once no user, client or order awaiting authorisation has that e-mail or
-- NIP; the order's data are stored (SH_UpdateKoszykParam) and the cart is confirmed
-- (SH_UpdateKoszykPotwierdzenie: zatwierdzony). With parameter 39 TAK the customer authorises it by
-- the mail's link (potwierdzenie.aspx; anuluj.aspx deletes it), else checkout goes on at once: the
-- order is recorded (SH_InsertZamowienie: a row of ZAMOWIENIA, the cart autoryzowany), a guest
-- becomes a client with a user (SH_ObslugaKlientaIZamowienia; flaga_user 1: the account data are
-- mailed) and the order goes to the warehouse (SH_ExportZamMag through MAGV_ZAMOWIENIE and
-- MAGV_POZYCJA_ZAMOWIENIA, copied to MAG_ZAMOWIENIE / MAG_POZYCJA_ZAMOWIENIA so that the customer's
-- list shows it before the next replication). The procedures find the cart by its session
-- (id_sesji, which the mail's links carry): the session's newest cart.

-- The newest order of a session's cart (NULL: none).
CREATE FUNCTION RT_ZamowienieSesji (id_sesji VARCHAR(50)) RETURNS INT
RETURN (SELECT MAX(z.ID_ZAMOWIENIA) FROM ZAMOWIENIA z JOIN KOSZYKI k ON k.ID_KOSZYKA = z.ID_KOSZYKA
        WHERE k.ID_SESJI = id_sesji)
GO

-- A guest's e-mail that a user already has (as e-mail or login): komunikat says to sign in.
CREATE PROCEDURE SH_IfIstniejeEmailUsera (
    INOUT email_u VARCHAR(50),
    OUT komunikat VARCHAR(500)
)
BEGIN
    SET email_u = TRIM(email_u);
    SET komunikat = CASE WHEN EXISTS (SELECT 1 FROM UZYTKOWNICY u WHERE u.EMAIL_U = email_u OR u.LOGIN = email_u)
                         THEN 'Konto z podanym adresem e-mail już istnieje. Zaloguj się, aby złożyć zamówienie.' END;
END
GO

-- A guest's e-mail or NIP of a client of the shop: komunikat says to sign in.
CREATE PROCEDURE SH_IfIstniejeKlient (
    IN adres_email VARCHAR(50),
    IN nip VARCHAR(30),
    OUT komunikat VARCHAR(500)
)
BEGIN
    SET komunikat = CASE WHEN EXISTS (SELECT 1 FROM KLIENCI c
                                      WHERE c.ADRES_EMAIL = TRIM(adres_email)
                                         OR (REPLACE(TRIM(IFNULL(nip, '')), '-', '') <> ''
                                             AND REPLACE(c.NIP, '-', '') = REPLACE(TRIM(nip), '-', '')))
                         THEN 'Klient z podanym adresem e-mail lub numerem NIP jest już zarejestrowany. Zaloguj się, aby złożyć zamówienie.' END;
END
GO

-- A guest's e-mail or NIP of an order that awaits authorisation: komunikat says so.
CREATE PROCEDURE SH_IfIstniejeKlientTymcz (
    IN adres_email VARCHAR(50),
    IN nip VARCHAR(30),
    OUT komunikat VARCHAR(500)
)
BEGIN
    SET komunikat = CASE WHEN EXISTS (SELECT 1 FROM KLIENCI_TYMCZ t
                                      JOIN KOSZYKI k ON k.ID_KLIENTA_TYMCZ = t.ID_KLIENTA_TYMCZ AND k.STATUS = 'zatwierdzony'
                                      WHERE t.ADRES_EMAIL = TRIM(adres_email)
                                         OR (REPLACE(TRIM(IFNULL(nip, '')), '-', '') <> ''
                                             AND REPLACE(t.NIP, '-', '') = REPLACE(TRIM(nip), '-', '')))
                         THEN 'Zamówienie złożone z podanym adresem e-mail lub numerem NIP czeka na autoryzację. Potwierdź je linkiem z wiadomości e-mail.' END;
END
GO

-- The data a guest gave at checkout.
CREATE PROCEDURE SH_InsertKlientTymcz (
    IN id_sesji VARCHAR(50),
    IN nazwisko VARCHAR(50),
    IN imie VARCHAR(30),
    IN kod_pocztowy VARCHAR(30),
    IN miejscowosc VARCHAR(50),
    IN ulica_lokal VARCHAR(50),
    IN nip VARCHAR(30),
    IN adres_email VARCHAR(50),
    IN telefon VARCHAR(30),
    IN nazwa_pelna VARCHAR(200),
    OUT id_klienta_tymcz DECIMAL(14,0)
)
BEGIN
    INSERT INTO KLIENCI_TYMCZ (ID_SESJI, IMIE, NAZWISKO, KOD_POCZTOWY, MIEJSCOWOSC, ULICA_LOKAL, NIP, ADRES_EMAIL, TELEFON, NAZWA_PELNA)
    VALUES (id_sesji, TRIM(imie), TRIM(nazwisko), TRIM(kod_pocztowy), TRIM(miejscowosc), TRIM(ulica_lokal), TRIM(nip),
            TRIM(adres_email), TRIM(telefon), TRIM(nazwa_pelna));
    SET id_klienta_tymcz = LAST_INSERT_ID();
END
GO

-- The session's open cart is the guest's.
CREATE PROCEDURE SH_UpdateKoszykIdKlientaTymcz (
    IN id_sesji VARCHAR(50),
    IN id_klienta_tymcz DECIMAL(14,0)
)
BEGIN
    UPDATE KOSZYKI k SET k.ID_KLIENTA_TYMCZ = id_klienta_tymcz WHERE k.ID_SESJI = id_sesji AND k.STATUS = 'otwarty';
END
GO

-- The order's data of the session's open cart.
CREATE PROCEDURE SH_UpdateKoszykParam (
    IN id_sesji VARCHAR(50),
    IN id_sposobu_dostawy DECIMAL(14,0),
    IN uwagi VARCHAR(400),
    IN czy_czesciowo CHAR(3),
    IN czy_faktura CHAR(3),
    IN osoba_wys VARCHAR(50),
    IN kod_pocz_wys VARCHAR(20),
    IN miasto_wys VARCHAR(50),
    IN adres_wys VARCHAR(50),
    IN firma_wys VARCHAR(50),
    IN rabat_kontr DECIMAL(14,2)
)
BEGIN
    UPDATE KOSZYKI k
    SET k.ID_SPOSOBU_DOSTAWY = id_sposobu_dostawy, k.UWAGI = uwagi, k.CZY_CZESCIOWO = IFNULL(czy_czesciowo, 'NIE'),
        k.CZY_FAKTURA = IFNULL(czy_faktura, 'NIE'), k.OSOBA_WYS = osoba_wys, k.KOD_POCZ_WYS = kod_pocz_wys,
        k.MIASTO_WYS = miasto_wys, k.ADRES_WYS = adres_wys, k.FIRMA_WYS = firma_wys, k.RABAT_KONTR = IFNULL(rabat_kontr, 0)
    WHERE k.ID_SESJI = id_sesji AND k.STATUS = 'otwarty';
END
GO

-- The order is sent: the session's newest cart, unless authorised already, is confirmed
-- (okay 1; 0: no such cart).
CREATE PROCEDURE SH_UpdateKoszykPotwierdzenie (
    IN id_sesji VARCHAR(50),
    OUT okay INT
)
BEGIN
    DECLARE koszyk INT;
    SET koszyk = (SELECT MAX(k.ID_KOSZYKA) FROM KOSZYKI k WHERE k.ID_SESJI = id_sesji);
    UPDATE KOSZYKI k SET k.STATUS = 'zatwierdzony', k.DATA_ZATWIERDZENIA = NOW()
    WHERE k.ID_KOSZYKA = koszyk AND k.STATUS <> 'autoryzowany';
    SET okay = IF(ROW_COUNT() > 0, 1, 0);
END
GO

-- The session's confirmed cart that awaits authorisation (NULL: none, or authorised already).
CREATE PROCEDURE SH_IfIstniejeKoszyk (
    IN id_sesji VARCHAR(50),
    OUT id_koszyka DECIMAL(12,0)
)
BEGIN
    SET id_koszyka = (SELECT MAX(k.ID_KOSZYKA) FROM KOSZYKI k WHERE k.ID_SESJI = id_sesji AND k.STATUS = 'zatwierdzony');
END
GO

-- The address the order's mails go to: the user's, else the guest's.
CREATE PROCEDURE SH_SelectMailFromKoszyk (
    IN id_sesji VARCHAR(50),
    OUT email_wys VARCHAR(50)
)
BEGIN
    SET email_wys = (SELECT IFNULL(NULLIF(u.EMAIL_U, ''), t.ADRES_EMAIL)
                     FROM KOSZYKI k
                     LEFT JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = k.ID_UZYTKOWNIKA
                     LEFT JOIN KLIENCI_TYMCZ t ON t.ID_KLIENTA_TYMCZ = k.ID_KLIENTA_TYMCZ
                     WHERE k.ID_SESJI = id_sesji ORDER BY k.ID_KOSZYKA DESC LIMIT 1);
END
GO

-- The account data of the user of the session's cart (the mail of a new account).
CREATE PROCEDURE SH_SelectUserMail (
    IN id_sesji VARCHAR(50),
    OUT nazwisko_u VARCHAR(50),
    OUT imie_u VARCHAR(30),
    OUT login VARCHAR(50),
    OUT haslo VARCHAR(20),
    OUT nazwa_firmy VARCHAR(200),
    OUT nip VARCHAR(30)
)
BEGIN
    SELECT u.NAZWISKO_U, u.IMIE_U, u.LOGIN, u.HASLO, c.NAZWA_PELNA, c.NIP
    INTO nazwisko_u, imie_u, login, haslo, nazwa_firmy, nip
    FROM KOSZYKI k
    JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = k.ID_UZYTKOWNIKA
    LEFT JOIN KLIENCI c ON c.ID_KLIENTA = u.ID_KLIENTA
    WHERE k.ID_KOSZYKA = (SELECT MAX(x.ID_KOSZYKA) FROM KOSZYKI x WHERE x.ID_SESJI = id_sesji);
END
GO

-- The order's mail: the lines of the session's newest cart (NAZWA, POLE_1, POLE_2 as the list
-- shows them, ILOSC, JM, CENA_BRUTTO, WARTOSC_BRUTTO, RABAT_PROC), its totals (as
-- SH_SumujKoszykView counts them), the order's data and who orders: the user's rights to see
-- prices and the discount (a guest sees prices, no discount), czy_rabat_dla_art TAK for a client
-- buying at its price level.
CREATE PROCEDURE SH_SelectPozycjeKoszykaMail (
    IN baza_mag VARCHAR(50),
    IN id_sesji VARCHAR(50),
    OUT razem_netto_bez_rabatu DECIMAL(14,2),
    OUT razem_brutto_bez_rabatu DECIMAL(14,2),
    OUT rabat_brutto DECIMAL(14,2),
    OUT do_zaplaty DECIMAL(14,2),
    OUT razem_vat_bez_rabatu DECIMAL(14,2),
    OUT data_utworzenia DATETIME,
    OUT koszty_dostawy DECIMAL(14,2),
    OUT nazwa_sposobu_dostawy VARCHAR(50),
    OUT czy_faktura CHAR(3),
    OUT czy_czesciowo CHAR(3),
    OUT email_wys VARCHAR(50),
    OUT uwagi VARCHAR(400),
    OUT osoba_wys VARCHAR(50),
    OUT firma_wys VARCHAR(50),
    OUT kod_pocz_wys VARCHAR(20),
    OUT miasto_wys VARCHAR(50),
    OUT adres_wys VARCHAR(50),
    OUT uzytkownik VARCHAR(100),
    OUT czy_ceny CHAR(3),
    OUT czy_pokazywac_rabat CHAR(3),
    OUT czy_rabat_dla_art CHAR(3),
    OUT rabat_kontr DECIMAL(12,2)
)
BEGIN
    DECLARE koszyk INT;
    DECLARE sposob INT;
    DECLARE n INT;
    DECLARE netto, brutto, rn DECIMAL(14,2);
    DECLARE pole1 VARCHAR(50);
    DECLARE pole2 VARCHAR(50);
    SET koszyk = (SELECT MAX(k.ID_KOSZYKA) FROM KOSZYKI k WHERE k.ID_SESJI = id_sesji);
    SELECT k.ID_SPOSOBU_DOSTAWY, IFNULL(k.DATA_ZATWIERDZENIA, NOW()), s.NAZWA_SPOSOBU_DOSTAWY, k.CZY_FAKTURA, k.CZY_CZESCIOWO,
           IFNULL(NULLIF(u.EMAIL_U, ''), t.ADRES_EMAIL), k.UWAGI, k.OSOBA_WYS, k.FIRMA_WYS, k.KOD_POCZ_WYS, k.MIASTO_WYS,
           k.ADRES_WYS, IF(u.ID_UZYTKOWNIKA IS NULL, TRIM(CONCAT(IFNULL(t.IMIE, ''), ' ', IFNULL(t.NAZWISKO, ''))),
                          TRIM(CONCAT(IFNULL(u.IMIE_U, ''), ' ', IFNULL(u.NAZWISKO_U, '')))),
           IFNULL(u.CZY_CENY, 'TAK'), IFNULL(g.CZY_POKAZYWAC_RABAT, 'NIE'), IFNULL(g.CZY_GRUPY_CEN, 'NIE'), k.RABAT_KONTR
    INTO sposob, data_utworzenia, nazwa_sposobu_dostawy, czy_faktura, czy_czesciowo, email_wys, uwagi, osoba_wys, firma_wys,
         kod_pocz_wys, miasto_wys, adres_wys, uzytkownik, czy_ceny, czy_pokazywac_rabat, czy_rabat_dla_art, rabat_kontr
    FROM KOSZYKI k
    LEFT JOIN SPOSOBY_DOSTAWY s ON s.ID_SPOSOBU_DOSTAWY = k.ID_SPOSOBU_DOSTAWY
    LEFT JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = k.ID_UZYTKOWNIKA
    LEFT JOIN KLIENCI c ON c.ID_KLIENTA = u.ID_KLIENTA
    LEFT JOIN GRUPY_KLIENTOW g ON g.ID_GRUPY_KLIENTOW = c.ID_GRUPY_KLIENTOW
    LEFT JOIN KLIENCI_TYMCZ t ON t.ID_KLIENTA_TYMCZ = k.ID_KLIENTA_TYMCZ
    WHERE k.ID_KOSZYKA = koszyk;
    CALL SH_SumujKoszykView(koszyk, sposob, n, netto, brutto, razem_brutto_bez_rabatu, razem_netto_bez_rabatu, rn,
                            rabat_brutto, koszty_dostawy, do_zaplaty);
    SET razem_vat_bez_rabatu = razem_brutto_bez_rabatu - razem_netto_bez_rabatu;
    SET pole1 = (SELECT f.NAZWA_POLA_MAG FROM POLA_WYSZUKIWANIA f WHERE f.CZY_POKAZYWAC_LISTA = 1 AND f.NAZWA_POLA_MAG <> 'NAZWA' ORDER BY f.ID_POLA LIMIT 1);
    SET pole2 = (SELECT f.NAZWA_POLA_MAG FROM POLA_WYSZUKIWANIA f WHERE f.CZY_POKAZYWAC_LISTA = 1 AND f.NAZWA_POLA_MAG <> 'NAZWA' ORDER BY f.ID_POLA LIMIT 1 OFFSET 1);
    SELECT IFNULL(t.NAZWA, a.NAZWA) AS NAZWA, RT_PoleTowaru(p.ID_ARTYKULU, pole1) AS POLE_1,
           RT_PoleTowaru(p.ID_ARTYKULU, pole2) AS POLE_2, p.ILOSC, p.JM, p.CENA_BRUTTO,
           ROUND(p.CENA_BRUTTO * p.ILOSC, 2) AS WARTOSC_BRUTTO, p.RABAT_PROC
    FROM POZYCJE_KOSZYKA p
    LEFT JOIN TOWARY t ON t.ID_ARTYKULU = p.ID_ARTYKULU
    LEFT JOIN MAG_ARTYKUL a ON a.ID_ARTYKULU = p.ID_ARTYKULU
    WHERE p.ID_KOSZYKA = koszyk
    ORDER BY p.ID_POZYCJI;
END
GO

-- The order of the session's confirmed cart is recorded: a row of ZAMOWIENIA with the shop's
-- number (<id>/<year>/<sufix_nr_zam>) and the cart is authorised.
CREATE PROCEDURE SH_InsertZamowienie (
    IN id_sesji VARCHAR(50),
    IN sufix_nr_zam VARCHAR(50),
    IN czy_rez_auto CHAR(3)
)
BEGIN
    DECLARE koszyk INT;
    DECLARE zam INT;
    SET koszyk = (SELECT MAX(k.ID_KOSZYKA) FROM KOSZYKI k WHERE k.ID_SESJI = id_sesji AND k.STATUS = 'zatwierdzony');
    IF koszyk IS NOT NULL THEN
        UPDATE KOSZYKI k SET k.STATUS = 'autoryzowany' WHERE k.ID_KOSZYKA = koszyk;
        INSERT INTO ZAMOWIENIA (ID_KOSZYKA, ID_UZYTKOWNIKA, NUMER, DATA, CZY_REZ_AUTO)
        SELECT k.ID_KOSZYKA, k.ID_UZYTKOWNIKA, '', NOW(), IF(czy_rez_auto = 'TAK', 'TAK', 'NIE') FROM KOSZYKI k WHERE k.ID_KOSZYKA = koszyk;
        SET zam = LAST_INSERT_ID();
        UPDATE ZAMOWIENIA z
        SET z.NUMER = CONCAT(zam, '/', YEAR(z.DATA), IF(TRIM(IFNULL(sufix_nr_zam, '')) = '', '', CONCAT('/', TRIM(sufix_nr_zam))))
        WHERE z.ID_ZAMOWIENIA = zam;
    END IF;
END
GO

-- Who ordered: a guest's order makes the guest a client with a user (login the e-mail, a new
-- password, the rights of permission group id_uprawnien_default; with czy_kazdy_kontr TAK also a
-- contractor in the warehouse, id_firmy_mag), flaga_user 1; a user who has the guest's e-mail as
-- login takes the order. The order and its cart are the user's.
CREATE PROCEDURE SH_ObslugaKlientaIZamowienia (
    IN id_sesji VARCHAR(50),
    IN id_kontr_detal VARCHAR(50),
    IN baza_mag VARCHAR(50),
    IN id_firmy_mag VARCHAR(2),
    OUT flaga_user TINYINT,
    IN czy_kazdy_kontr VARCHAR(3),
    IN id_uprawnien_default VARCHAR(50)
)
BEGIN
    DECLARE zam, koszyk, tymcz, uzytkownik, kontrahent, klient INT;
    DECLARE email VARCHAR(50);
    SET flaga_user = 0;
    SET zam = RT_ZamowienieSesji(id_sesji);
    SET koszyk = (SELECT z.ID_KOSZYKA FROM ZAMOWIENIA z WHERE z.ID_ZAMOWIENIA = zam);
    SET uzytkownik = (SELECT k.ID_UZYTKOWNIKA FROM KOSZYKI k WHERE k.ID_KOSZYKA = koszyk);
    SET tymcz = (SELECT k.ID_KLIENTA_TYMCZ FROM KOSZYKI k WHERE k.ID_KOSZYKA = koszyk);
    IF uzytkownik IS NULL AND tymcz IS NOT NULL THEN
        SET email = (SELECT t.ADRES_EMAIL FROM KLIENCI_TYMCZ t WHERE t.ID_KLIENTA_TYMCZ = tymcz);
        SET uzytkownik = (SELECT u.ID_UZYTKOWNIKA FROM UZYTKOWNICY u WHERE u.LOGIN = email);
        IF uzytkownik IS NULL THEN
            IF czy_kazdy_kontr = 'TAK' THEN
                INSERT INTO MAGV_KONTRAHENT (ID_FIRMY, NAZWA, NAZWA_PELNA, NIP, KOD_POCZTOWY, MIEJSCOWOSC, ULICA_LOKAL, ADRES_EMAIL, TELEFON)
                SELECT id_firmy_mag, LEFT(IFNULL(NULLIF(t.NAZWA_PELNA, ''), CONCAT(t.IMIE, ' ', t.NAZWISKO)), 100),
                       IFNULL(NULLIF(t.NAZWA_PELNA, ''), CONCAT(t.IMIE, ' ', t.NAZWISKO)), NULLIF(t.NIP, ''), LEFT(t.KOD_POCZTOWY, 10),
                       t.MIEJSCOWOSC, t.ULICA_LOKAL, t.ADRES_EMAIL, t.TELEFON
                FROM KLIENCI_TYMCZ t WHERE t.ID_KLIENTA_TYMCZ = tymcz;
                SET kontrahent = LAST_INSERT_ID();
                REPLACE INTO MAG_KONTRAHENT SELECT * FROM MAGV_KONTRAHENT v WHERE v.ID_KONTRAHENTA = kontrahent;
            END IF;
            INSERT INTO KLIENCI (ID_KONTRAHENTA, NAZWA, NAZWA_PELNA, NIP, KOD_POCZTOWY, MIEJSCOWOSC, ULICA_LOKAL, ADRES_EMAIL, TELEFON)
            SELECT kontrahent, LEFT(IFNULL(NULLIF(t.NAZWA_PELNA, ''), CONCAT(t.IMIE, ' ', t.NAZWISKO)), 100),
                   IFNULL(NULLIF(t.NAZWA_PELNA, ''), CONCAT(t.IMIE, ' ', t.NAZWISKO)), NULLIF(t.NIP, ''), LEFT(t.KOD_POCZTOWY, 10),
                   t.MIEJSCOWOSC, t.ULICA_LOKAL, t.ADRES_EMAIL, t.TELEFON
            FROM KLIENCI_TYMCZ t WHERE t.ID_KLIENTA_TYMCZ = tymcz;
            SET klient = LAST_INSERT_ID();
            INSERT INTO UZYTKOWNICY (ID_KLIENTA, ID_GRUPY, LOGIN, HASLO, IMIE_U, NAZWISKO_U, EMAIL_U, TELEFON_U,
                CZY_MAGAZYNY, CZY_STANY, CZY_ZAMOWIENIA, CZY_WSZYSTKIE_ZAMOWIENIA, CZY_STAN_REALIZACJI, CZY_FAKTURY,
                CZY_ROZRACHUNKI, CZY_MAILING, CZY_ZABLOKOWANY, CZY_CENY, CZY_WZ, CZY_EXPORT_TXT)
            SELECT klient, g.ID_GRUPY, email, LEFT(MD5(CONCAT(RAND(), UUID())), 8), t.IMIE, t.NAZWISKO, email, t.TELEFON,
                g.CZY_MAGAZYNY, g.CZY_STANY, g.CZY_ZAMOWIENIA, g.CZY_WSZYSTKIE_ZAMOWIENIA, g.CZY_STAN_REALIZACJI, g.CZY_FAKTURY,
                g.CZY_ROZRACHUNKI, g.CZY_MAILING, g.CZY_ZABLOKOWANY, g.CZY_CENY, g.CZY_WZ, g.CZY_EXPORT_TXT
            FROM KLIENCI_TYMCZ t JOIN GRUPY_UPRAWNIEN g ON g.ID_GRUPY = id_uprawnien_default
            WHERE t.ID_KLIENTA_TYMCZ = tymcz;
            SET uzytkownik = LAST_INSERT_ID();
            SET flaga_user = 1;
        END IF;
        UPDATE KOSZYKI k SET k.ID_UZYTKOWNIKA = uzytkownik WHERE k.ID_KOSZYKA = koszyk;
    END IF;
    UPDATE ZAMOWIENIA z SET z.ID_UZYTKOWNIKA = uzytkownik WHERE z.ID_ZAMOWIENIA = zam;
END
GO

-- The order goes to the warehouse (once): an order of company id_firmy_mag for the client's
-- contractor (id_kontr_detal for a client without one), in the buffer when czy_zamowienia_bufor is
-- TAK, with the cart's lines, the delivery cost as a line of the service in KART_KOSZT_WYS, and
-- the notes, delivery method and address in UWAGI; numer is the shop's number, which the
-- warehouse order carries as the customer's (NR_ZAMOWIENIA_KLIENTA).
CREATE PROCEDURE SH_ExportZamMag (
    IN id_sesji VARCHAR(50),
    IN baza_mag VARCHAR(50),
    IN id_firmy_mag VARCHAR(2),
    IN czy_kazdy_kontr VARCHAR(3),
    IN id_kontr_detal VARCHAR(50),
    IN czy_zamowienia_bufor VARCHAR(50),
    OUT numer VARCHAR(20)
)
BEGIN
    DECLARE zam, koszyk, mag, kontrahent INT;
    SET zam = RT_ZamowienieSesji(id_sesji);
    SET koszyk = (SELECT z.ID_KOSZYKA FROM ZAMOWIENIA z WHERE z.ID_ZAMOWIENIA = zam);
    SET mag = (SELECT z.ID_ZAMOWIENIA_MAG FROM ZAMOWIENIA z WHERE z.ID_ZAMOWIENIA = zam);
    IF zam IS NOT NULL AND mag IS NULL THEN
        SET kontrahent = IFNULL((SELECT c.ID_KONTRAHENTA FROM ZAMOWIENIA z JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = z.ID_UZYTKOWNIKA
                                 JOIN KLIENCI c ON c.ID_KLIENTA = u.ID_KLIENTA WHERE z.ID_ZAMOWIENIA = zam), id_kontr_detal);
        INSERT INTO MAGV_ZAMOWIENIE (ID_FIRMY, ID_MAGAZYNU, ID_KONTRAHENTA, NUMER, DATA, NR_ZAMOWIENIA_KLIENTA, UWAGI, BUFOR, REZERWACJA)
        SELECT id_firmy_mag, k.ID_MAGAZYNU, kontrahent, '', NOW(), z.NUMER,
               NULLIF(CONCAT_WS(' ', NULLIF(TRIM(k.UWAGI), ''), CONCAT('Dostawa: ', s.NAZWA_SPOSOBU_DOSTAWY, '.'),
                                CONCAT('Adres wysyłki: ', NULLIF(CONCAT_WS(', ', NULLIF(TRIM(k.OSOBA_WYS), ''), NULLIF(TRIM(k.FIRMA_WYS), ''),
                                       NULLIF(TRIM(CONCAT(IFNULL(k.KOD_POCZ_WYS, ''), ' ', IFNULL(k.MIASTO_WYS, ''))), ''),
                                       NULLIF(TRIM(k.ADRES_WYS), '')), ''), '.')), ''),
               IF(czy_zamowienia_bufor = 'TAK', 1, 0), IF(z.CZY_REZ_AUTO = 'TAK', 1, 0)
        FROM ZAMOWIENIA z JOIN KOSZYKI k ON k.ID_KOSZYKA = z.ID_KOSZYKA
        LEFT JOIN SPOSOBY_DOSTAWY s ON s.ID_SPOSOBU_DOSTAWY = k.ID_SPOSOBU_DOSTAWY
        WHERE z.ID_ZAMOWIENIA = zam;
        SET mag = LAST_INSERT_ID();
        INSERT INTO MAGV_POZYCJA_ZAMOWIENIA (ID_ZAMOWIENIA, ID_ARTYKULU, ZAMOWIONO, JEDNOSTKA, PRZELICZNIK, CENA_NETTO, CENA_BRUTTO, KOD_VAT, RABAT, OPIS)
        SELECT mag, p.ID_ARTYKULU, p.ILOSC, IFNULL(p.JM, ''), p.PRZELICZNIK, IFNULL(p.CENA_NETTO, 0), IFNULL(p.CENA_BRUTTO, 0),
               a.KOD_VAT, p.RABAT_PROC, p.OPIS
        FROM POZYCJE_KOSZYKA p JOIN MAG_ARTYKUL a ON a.ID_ARTYKULU = p.ID_ARTYKULU
        WHERE p.ID_KOSZYKA = koszyk ORDER BY p.ID_POZYCJI;
        INSERT INTO MAGV_POZYCJA_ZAMOWIENIA (ID_ZAMOWIENIA, ID_ARTYKULU, ZAMOWIONO, JEDNOSTKA, PRZELICZNIK, CENA_NETTO, CENA_BRUTTO, KOD_VAT, RABAT, OPIS)
        SELECT mag, a.ID_ARTYKULU, 1, IFNULL(j.SKROT, 'szt.'), 1,
               ROUND(k.KOSZTY_DOSTAWY * 100 / (100 + IF(a.KOD_VAT REGEXP '^[0-9]+$', CAST(a.KOD_VAT AS DECIMAL(5,2)), 0)), 2),
               k.KOSZTY_DOSTAWY, a.KOD_VAT, 0, s.NAZWA_SPOSOBU_DOSTAWY
        FROM KOSZYKI k
        JOIN KART_KOSZT_WYS w ON w.ID_USLUGI IS NOT NULL
        JOIN MAG_ARTYKUL a ON a.ID_ARTYKULU = w.ID_USLUGI
        LEFT JOIN MAG_JEDNOSTKA j ON j.ID_JEDNOSTKI = a.ID_JEDNOSTKI
        LEFT JOIN SPOSOBY_DOSTAWY s ON s.ID_SPOSOBU_DOSTAWY = k.ID_SPOSOBU_DOSTAWY
        WHERE k.ID_KOSZYKA = koszyk AND k.KOSZTY_DOSTAWY > 0;
        UPDATE MAGV_ZAMOWIENIE v
        SET v.NUMER = CONCAT('ZO ', mag, '/', YEAR(v.DATA)),
            v.WARTOSC_NETTO = (SELECT IFNULL(SUM(ROUND(x.CENA_NETTO * x.ZAMOWIONO, 2)), 0) FROM MAGV_POZYCJA_ZAMOWIENIA x WHERE x.ID_ZAMOWIENIA = mag),
            v.WARTOSC_BRUTTO = (SELECT IFNULL(SUM(ROUND(x.CENA_BRUTTO * x.ZAMOWIONO, 2)), 0) FROM MAGV_POZYCJA_ZAMOWIENIA x WHERE x.ID_ZAMOWIENIA = mag)
        WHERE v.ID_ZAMOWIENIA = mag;
        UPDATE ZAMOWIENIA z SET z.ID_ZAMOWIENIA_MAG = mag WHERE z.ID_ZAMOWIENIA = zam;
        REPLACE INTO MAG_ZAMOWIENIE SELECT * FROM MAGV_ZAMOWIENIE v WHERE v.ID_ZAMOWIENIA = mag;
        REPLACE INTO MAG_POZYCJA_ZAMOWIENIA SELECT * FROM MAGV_POZYCJA_ZAMOWIENIA v WHERE v.ID_ZAMOWIENIA = mag;
    END IF;
    SET numer = (SELECT z.NUMER FROM ZAMOWIENIA z WHERE z.ID_ZAMOWIENIA = zam);
END
GO

-- =============================================================================================
-- Area S7: customer documents
-- =============================================================================================
--
-- The signed-in customer's documents: orders (zamowienia.aspx, podgladzam.aspx), invoices
-- (faktury.aspx, podgladfak.aspx) and warehouse release documents, WZ (dokmag.aspx,
-- podgladwz.aspx). They are the warehouse's documents of the customer's contractor
-- (KLIENCI.ID_KONTRAHENTA), read from the shop's copies (MAG_ tables, area S2), so baza_mag is not
-- needed. The orders the shop sent to the warehouse are listed in ZAMOWIENIA, which tells who
-- ordered them. DATA_N is a document's date as the number of days since 1800-12-28, which the
-- pages' date filters compare.

-- ---------------------------------------------------------------------------------------------
-- Tables
-- ---------------------------------------------------------------------------------------------

-- The shop's orders: written by checkout when an order (the cart ID_KOSZYKA of user
-- ID_UZYTKOWNIKA) goes to the warehouse, with the shop's number NUMER and the warehouse order it
-- became (ID_ZAMOWIENIA_MAG, MAG_ZAMOWIENIE); CZY_REZ_AUTO the automatic reservation the export asks
-- for (parameter 15 when the order was recorded).
CREATE TABLE ZAMOWIENIA (
    ID_ZAMOWIENIA INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    ID_KOSZYKA INT NULL,
    ID_UZYTKOWNIKA INT NULL,
    NUMER VARCHAR(30) NOT NULL,
    DATA DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
    ID_ZAMOWIENIA_MAG INT NULL,
    CZY_REZ_AUTO CHAR(3) NOT NULL DEFAULT 'NIE',
    KEY IX_ZAMOWIENIA_MAG (ID_ZAMOWIENIA_MAG),
    KEY IX_ZAMOWIENIA_UZYTKOWNIK (ID_UZYTKOWNIKA)
)
GO

-- ---------------------------------------------------------------------------------------------
-- Procedures
-- ---------------------------------------------------------------------------------------------

-- The orders of the list (zamowienia.aspx) that RT_ZamowieniaKlienta picked into TMP_ZAMOWIENIA.
CREATE PROCEDURE RT_ListaZamowien ()
BEGIN
    SELECT m.ID_ZAMOWIENIA AS ID_ZAMOWIENIA_MAG, IFNULL(z.NUMER, '') AS NUMER, m.NUMER AS NUMER_MAG,
           m.DATA, m.WARTOSC_NETTO, m.WARTOSC_BRUTTO, m.STAN_REALIZ,
           TRIM(CONCAT(IFNULL(u.IMIE_U, ''), ' ', IFNULL(u.NAZWISKO_U, ''))) AS UZYTKOWNIK,
           DATEDIFF(m.DATA, '1800-12-28') AS DATA_N
    FROM TMP_ZAMOWIENIA t
    JOIN MAG_ZAMOWIENIE m ON m.ID_ZAMOWIENIA = t.ID_ZAMOWIENIA_MAG
    LEFT JOIN ZAMOWIENIA z ON z.ID_ZAMOWIENIA_MAG = m.ID_ZAMOWIENIA
    LEFT JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = z.ID_UZYTKOWNIKA
    ORDER BY m.DATA DESC, m.ID_ZAMOWIENIA DESC;
END
GO

-- The orders the user sent from the shop.
CREATE PROCEDURE SH_SelectZamowieniaUser (
    IN baza_mag VARCHAR(50),
    IN id_uzytkownika DECIMAL(14,0)
)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS TMP_ZAMOWIENIA;
    CREATE TEMPORARY TABLE TMP_ZAMOWIENIA AS
    SELECT DISTINCT z.ID_ZAMOWIENIA_MAG FROM ZAMOWIENIA z WHERE z.ID_UZYTKOWNIKA = id_uzytkownika;
    CALL RT_ListaZamowien();
END
GO

-- The orders of every user of the client; with czy_zamowienia_mag TAK (parameter 48) also the
-- orders of the client's contractor made in the warehouse.
CREATE PROCEDURE SH_SelectZamowieniaKlient (
    IN baza_mag VARCHAR(50),
    IN id_klienta DECIMAL(14,0),
    IN czy_zamowienia_mag VARCHAR(50)
)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS TMP_ZAMOWIENIA;
    CREATE TEMPORARY TABLE TMP_ZAMOWIENIA AS
    SELECT z.ID_ZAMOWIENIA_MAG FROM ZAMOWIENIA z JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = z.ID_UZYTKOWNIKA
    WHERE u.ID_KLIENTA = id_klienta
    UNION
    SELECT m.ID_ZAMOWIENIA FROM MAG_ZAMOWIENIE m JOIN KLIENCI k ON k.ID_KONTRAHENTA = m.ID_KONTRAHENTA
    WHERE k.ID_KLIENTA = id_klienta AND czy_zamowienia_mag = 'TAK';
    CALL RT_ListaZamowien();
END
GO

-- The header of an order (podgladzam.aspx).
CREATE PROCEDURE SH_SelectParamZamowienia (
    IN baza_mag VARCHAR(50),
    IN id_zamowienia DECIMAL(16,0)
)
BEGIN
    SELECT m.DATA AS data, IFNULL(z.NUMER, '') AS numer, m.NUMER AS numer_mag, IFNULL(m.UWAGI, '') AS uwagi,
           m.WARTOSC_NETTO AS wartosc_netto, m.WARTOSC_BRUTTO AS wartosc_brutto, m.STAN_REALIZ AS stan_realiz
    FROM MAG_ZAMOWIENIE m
    LEFT JOIN ZAMOWIENIA z ON z.ID_ZAMOWIENIA_MAG = m.ID_ZAMOWIENIA
    WHERE m.ID_ZAMOWIENIA = id_zamowienia
    LIMIT 1;
END
GO

-- The lines of an order, with the list's extra fields (POLE_1, POLE_2 as SH_SelectPolaListyArtkulow
-- names them) and the number of the invoice made from the order.
CREATE PROCEDURE SH_SelectPozycjeZamUser (
    IN baza_mag VARCHAR(50),
    IN id_zamowienia_mag DECIMAL(16,0)
)
BEGIN
    DECLARE pole1 VARCHAR(50);
    DECLARE pole2 VARCHAR(50);
    SET pole1 = (SELECT p.NAZWA_POLA_MAG FROM POLA_WYSZUKIWANIA p WHERE p.CZY_POKAZYWAC_LISTA = 1 AND p.NAZWA_POLA_MAG <> 'NAZWA' ORDER BY p.ID_POLA LIMIT 1);
    SET pole2 = (SELECT p.NAZWA_POLA_MAG FROM POLA_WYSZUKIWANIA p WHERE p.CZY_POKAZYWAC_LISTA = 1 AND p.NAZWA_POLA_MAG <> 'NAZWA' ORDER BY p.ID_POLA LIMIT 1 OFFSET 1);
    SELECT p.ID_POZYCJI_ZAMOWIENIA, CASE WHEN TRIM(IFNULL(p.OPIS, '')) = '' THEN 0 ELSE 1 END AS JEST_OPIS,
           a.NAZWA, RT_PoleTowaru(p.ID_ARTYKULU, pole1) AS POLE_1, RT_PoleTowaru(p.ID_ARTYKULU, pole2) AS POLE_2,
           p.ZAMOWIONO, p.ZREALIZOWANO, p.JEDNOSTKA, p.CENA_NETTO, p.KOD_VAT, p.CENA_BRUTTO, p.RABAT,
           (SELECT MAX(d.NUMER) FROM MAG_DOKUMENT_HANDLOWY d WHERE d.ID_ZAMOWIENIA = p.ID_ZAMOWIENIA) AS NUMER
    FROM MAG_POZYCJA_ZAMOWIENIA p
    LEFT JOIN MAG_ARTYKUL a ON a.ID_ARTYKULU = p.ID_ARTYKULU
    WHERE p.ID_ZAMOWIENIA = id_zamowienia_mag
    ORDER BY p.ID_POZYCJI_ZAMOWIENIA;
END
GO

-- The customer's note to an order line.
CREATE PROCEDURE SH_SelectPozycjaZamowieniaOpis (
    IN id_pozycji_zamowienia DECIMAL(14,0),
    IN baza_mag VARCHAR(50)
)
BEGIN
    SELECT IFNULL(p.OPIS, '') AS OPIS FROM MAG_POZYCJA_ZAMOWIENIA p WHERE p.ID_POZYCJI_ZAMOWIENIA = id_pozycji_zamowienia;
END
GO

-- The invoices of the user's contractor with what is paid and left to pay; PO_TERMINIE 1 when
-- something is left after the payment date.
CREATE PROCEDURE SH_SelectFakturyKlient (
    IN baza_mag VARCHAR(50),
    IN id_uzytkownika DECIMAL(14,0)
)
BEGIN
    SELECT x.ID_DOKUMENTU_HANDLOWEGO, x.NUMER, x.DATA, x.WARTOSC_BRUTTO, x.FORMA_PLATNOSCI, x.TERMIN_PLATNOSCI,
           x.ZAPLACONO, x.WARTOSC_BRUTTO - x.ZAPLACONO AS POZOSTALO, x.PUNKTY,
           CASE WHEN x.WARTOSC_BRUTTO - x.ZAPLACONO > 0 AND x.TERMIN_PLATNOSCI < CURRENT_DATE THEN 1 ELSE 0 END AS PO_TERMINIE,
           DATEDIFF(x.DATA, '1800-12-28') AS DATA_N
    FROM (SELECT d.ID_DOKUMENTU_HANDLOWEGO, d.NUMER, d.DATA, d.WARTOSC_BRUTTO, d.FORMA_PLATNOSCI, d.TERMIN_PLATNOSCI, d.PUNKTY,
                 IFNULL((SELECT SUM(z.KWOTA) FROM MAG_ZAPLATA z WHERE z.ID_DOKUMENTU_HANDLOWEGO = d.ID_DOKUMENTU_HANDLOWEGO), 0) AS ZAPLACONO
          FROM MAG_DOKUMENT_HANDLOWY d
          JOIN KLIENCI k ON k.ID_KONTRAHENTA = d.ID_KONTRAHENTA
          JOIN UZYTKOWNICY u ON u.ID_KLIENTA = k.ID_KLIENTA
          WHERE u.ID_UZYTKOWNIKA = id_uzytkownika) x
    ORDER BY x.DATA DESC, x.ID_DOKUMENTU_HANDLOWEGO DESC;
END
GO

-- The payments of an invoice: amount, date and the invoice's form of payment.
CREATE PROCEDURE SH_SelectZaplaty (
    IN baza_mag VARCHAR(50),
    IN id_dokumentu_handlowego DECIMAL(9,0)
)
BEGIN
    SELECT z.KWOTA, z.DATA, d.FORMA_PLATNOSCI AS Column1
    FROM MAG_ZAPLATA z JOIN MAG_DOKUMENT_HANDLOWY d ON d.ID_DOKUMENTU_HANDLOWEGO = z.ID_DOKUMENTU_HANDLOWEGO
    WHERE z.ID_DOKUMENTU_HANDLOWEGO = id_dokumentu_handlowego
    ORDER BY z.DATA;
END
GO

-- The header of an invoice (podgladfak.aspx).
CREATE PROCEDURE SH_SelectParamFaktury (
    IN baza_mag VARCHAR(50),
    IN id_dokumentu_handlowego DECIMAL(16,0)
)
BEGIN
    SELECT d.DATA AS data, d.NUMER AS numer, d.WARTOSC_NETTO AS wartosc_netto, d.WARTOSC_BRUTTO AS wartosc_brutto
    FROM MAG_DOKUMENT_HANDLOWY d WHERE d.ID_DOKUMENTU_HANDLOWEGO = id_dokumentu_handlowego;
END
GO

-- Lines of a warehouse document for the previews: the list's extra fields, RABAT1 the line's
-- discount, RABAT2 the contractor's, and the customer's number of the order behind it.
CREATE PROCEDURE RT_PozycjeDokumentu (
    IN id_dokumentu_handlowego INT,
    IN id_dok_magazynowego INT
)
BEGIN
    DECLARE pole1 VARCHAR(50);
    DECLARE pole2 VARCHAR(50);
    SET pole1 = (SELECT p.NAZWA_POLA_MAG FROM POLA_WYSZUKIWANIA p WHERE p.CZY_POKAZYWAC_LISTA = 1 AND p.NAZWA_POLA_MAG <> 'NAZWA' ORDER BY p.ID_POLA LIMIT 1);
    SET pole2 = (SELECT p.NAZWA_POLA_MAG FROM POLA_WYSZUKIWANIA p WHERE p.CZY_POKAZYWAC_LISTA = 1 AND p.NAZWA_POLA_MAG <> 'NAZWA' ORDER BY p.ID_POLA LIMIT 1 OFFSET 1);
    SELECT a.NAZWA, RT_PoleTowaru(x.ID_ARTYKULU, pole1) AS POLE_1, RT_PoleTowaru(x.ID_ARTYKULU, pole2) AS POLE_2,
           x.ILOSC, x.JEDNOSTKA, x.CENA_NETTO, x.KOD_VAT, x.CENA_BRUTTO, x.RABAT AS RABAT1, IFNULL(k.RABAT, 0) AS RABAT2,
           IFNULL(x.NR_ZAMOWIENIA_KLIENTA, '') AS NR_ZAMOWIENIA_KLIENTA
    FROM (SELECT p.ID_POZYCJI, p.ID_ARTYKULU, p.ILOSC, p.JEDNOSTKA, p.CENA_NETTO, p.KOD_VAT, p.CENA_BRUTTO, p.RABAT,
                 d.ID_KONTRAHENTA, d.NR_ZAMOWIENIA_KLIENTA
          FROM MAG_POZYCJA_DOKUMENTU_HANDLOWEGO p JOIN MAG_DOKUMENT_HANDLOWY d ON d.ID_DOKUMENTU_HANDLOWEGO = p.ID_DOKUMENTU_HANDLOWEGO
          WHERE p.ID_DOKUMENTU_HANDLOWEGO = id_dokumentu_handlowego
          UNION ALL
          SELECT p.ID_POZYCJI, p.ID_ARTYKULU, p.ILOSC, p.JEDNOSTKA, p.CENA_NETTO, p.KOD_VAT, p.CENA_BRUTTO, p.RABAT,
                 w.ID_KONTRAHENTA, d.NR_ZAMOWIENIA_KLIENTA
          FROM MAG_POZYCJA_DOKUMENTU_MAGAZYNOWEGO p JOIN MAG_DOKUMENT_MAGAZYNOWY w ON w.ID_DOK_MAGAZYNOWEGO = p.ID_DOK_MAGAZYNOWEGO
          LEFT JOIN MAG_DOKUMENT_HANDLOWY d ON d.ID_DOKUMENTU_HANDLOWEGO = w.ID_DOKUMENTU_HANDLOWEGO
          WHERE p.ID_DOK_MAGAZYNOWEGO = id_dok_magazynowego) x
    LEFT JOIN MAG_ARTYKUL a ON a.ID_ARTYKULU = x.ID_ARTYKULU
    LEFT JOIN MAG_KONTRAHENT k ON k.ID_KONTRAHENTA = x.ID_KONTRAHENTA
    ORDER BY x.ID_POZYCJI;
END
GO

CREATE PROCEDURE SH_SelectPozycjeFakturyKlient (
    IN baza_mag VARCHAR(50),
    IN id_dokumentu_handlowego DECIMAL(16,0)
)
BEGIN
    CALL RT_PozycjeDokumentu(id_dokumentu_handlowego, NULL);
END
GO

-- The WZ of the user's contractor, with the number of the invoice each belongs to.
CREATE PROCEDURE SH_SelectWzKlient (
    IN baza_mag VARCHAR(50),
    IN id_uzytkownika DECIMAL(14,0)
)
BEGIN
    SELECT w.ID_DOK_MAGAZYNOWEGO, w.NUMER, w.DATA, w.WARTOSC_NETTO, w.WARTOSC_BRUTTO, IFNULL(d.NUMER, '') AS NR_FAKTURY,
           DATEDIFF(w.DATA, '1800-12-28') AS DATA_N
    FROM MAG_DOKUMENT_MAGAZYNOWY w
    JOIN KLIENCI k ON k.ID_KONTRAHENTA = w.ID_KONTRAHENTA
    JOIN UZYTKOWNICY u ON u.ID_KLIENTA = k.ID_KLIENTA
    LEFT JOIN MAG_DOKUMENT_HANDLOWY d ON d.ID_DOKUMENTU_HANDLOWEGO = w.ID_DOKUMENTU_HANDLOWEGO
    WHERE u.ID_UZYTKOWNIKA = id_uzytkownika
    ORDER BY w.DATA DESC, w.ID_DOK_MAGAZYNOWEGO DESC;
END
GO

-- The header of a WZ (podgladwz.aspx).
CREATE PROCEDURE SH_SelectParamWz (
    IN baza_mag VARCHAR(50),
    IN id_dok_magazynowego DECIMAL(16,0)
)
BEGIN
    SELECT w.DATA AS data, w.NUMER AS numer, w.WARTOSC_NETTO AS wartosc_netto, w.WARTOSC_BRUTTO AS wartosc_brutto
    FROM MAG_DOKUMENT_MAGAZYNOWY w WHERE w.ID_DOK_MAGAZYNOWEGO = id_dok_magazynowego;
END
GO

CREATE PROCEDURE SH_SelectPozycjeWzKlient (
    IN baza_mag VARCHAR(50),
    IN id_dok_magazynowego DECIMAL(16,0)
)
BEGIN
    CALL RT_PozycjeDokumentu(NULL, id_dok_magazynowego);
END
GO

-- Copies an order's lines into the session's open cart of warehouse id_magazynu (a new cart of the
-- user when there is none), through SH_InsertPozycjaKoszyka: each line's article, when the shop
-- offers it there, in the order's unit, at the customer's prices. id_koszyka: the cart, or NULL
-- when the order is from another warehouse than id_magazynu (the page's message).
CREATE PROCEDURE SH_KopiujZamowienieNaKoszyk (
    IN id_uzytkownika DECIMAL(12,0),
    IN id_sesji VARCHAR(50),
    IN id_magazynu DECIMAL(9,0),
    IN id_zamowienia_mag DECIMAL(12,0),
    IN baza_mag VARCHAR(50),
    IN czy_promo CHAR(3),
    IN czy_grupy_cen VARCHAR(3),
    IN id_klienta DECIMAL(14,0),
    IN rabat_kontr DECIMAL(12,2),
    OUT id_koszyka DECIMAL(12,0)
)
BEGIN
    DECLARE koniec INT DEFAULT 0;
    DECLARE artykul, jednostka INT;
    DECLARE ilosc DECIMAL(18,3);
    DECLARE pozycje CURSOR FOR
        SELECT p.ID_ARTYKULU, IFNULL(j.ID_JEDNOSTKI, t.ID_JEDNOSTKI), p.ZAMOWIONO
        FROM MAG_POZYCJA_ZAMOWIENIA p
        JOIN TOWARY t ON t.ID_ARTYKULU = p.ID_ARTYKULU AND t.AKTYWNY = 1 AND t.ID_MAGAZYNU = id_magazynu
        LEFT JOIN MAG_JEDNOSTKA j ON j.SKROT = p.JEDNOSTKA
        WHERE p.ID_ZAMOWIENIA = id_zamowienia_mag
        ORDER BY p.ID_POZYCJI_ZAMOWIENIA;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET koniec = 1;
    SET id_koszyka = NULL;
    IF EXISTS (SELECT 1 FROM MAG_ZAMOWIENIE m WHERE m.ID_ZAMOWIENIA = id_zamowienia_mag AND m.ID_MAGAZYNU = id_magazynu) THEN
        SET id_koszyka = (SELECT MAX(k.ID_KOSZYKA) FROM KOSZYKI k
                          WHERE k.ID_SESJI = id_sesji AND k.STATUS = 'otwarty' AND k.ID_MAGAZYNU = id_magazynu);
        IF id_koszyka IS NULL THEN
            CALL SH_InsertKoszyk(id_sesji, id_magazynu, id_koszyka);
            UPDATE KOSZYKI k SET k.ID_UZYTKOWNIKA = NULLIF(id_uzytkownika, 0) WHERE k.ID_KOSZYKA = id_koszyka;
        END IF;
        OPEN pozycje;
        petla: LOOP
            FETCH pozycje INTO artykul, jednostka, ilosc;
            IF koniec = 1 THEN
                LEAVE petla;
            END IF;
            CALL SH_InsertPozycjaKoszyka(ilosc, id_koszyka, artykul, baza_mag, czy_promo, czy_grupy_cen, id_klienta, jednostka, rabat_kontr);
        END LOOP;
        CLOSE pozycje;
        CALL SH_UpdateKoszykWartosc(id_sesji);
    END IF;
END
GO


-- =============================================================================================
-- Area S8: password and own account
-- =============================================================================================
--
-- A forgotten password (przypomnijhaslo): the user's login gets a new key (UZYTKOWNICY.KLUCZ) and
-- the mail a link with the user's id and that key; reset.aspx sets the new password for the id
-- and key and clears the key, so a link works once. The own account page (uzytkownikzmiana) sets
-- a new password the same way, after checking the old one (SH_LogowanieUzytkownika).

-- A new reminder key for the user of this login: the user's id and e-mail address, and a message
-- (komunikat) when no mail may be sent (account blocked, no address); an unknown login leaves
-- every output NULL.
CREATE PROCEDURE SH_UpdateUzytkownikKlucz (
    IN login VARCHAR(50),
    IN klucz VARCHAR(15),
    OUT id_uzytkownika DECIMAL(12,0),
    OUT email_u VARCHAR(50),
    OUT komunikat VARCHAR(250)
)
BEGIN
    DECLARE czy_zablokowany CHAR(3);
    SET id_uzytkownika = NULL, email_u = NULL, komunikat = NULL;
    SELECT u.ID_UZYTKOWNIKA, u.EMAIL_U, u.CZY_ZABLOKOWANY INTO id_uzytkownika, email_u, czy_zablokowany
    FROM UZYTKOWNICY u WHERE u.LOGIN = login LIMIT 1;
    IF id_uzytkownika IS NOT NULL THEN
        UPDATE UZYTKOWNICY u SET u.KLUCZ = klucz WHERE u.ID_UZYTKOWNIKA = id_uzytkownika;
        SET email_u = IFNULL(email_u, '');
    END IF;
    IF czy_zablokowany = 'TAK' THEN
        SET komunikat = 'Konto tego użytkownika jest zablokowane. Prosimy o kontakt z obsługą sklepu.';
    ELSEIF email_u = '' THEN
        SET komunikat = 'Użytkownik nie ma adresu e-mail. Prosimy o kontakt z obsługą sklepu.';
    END IF;
END
GO

-- The new password of the user whose key this is; the key is then cleared. A wrong or used key,
-- or an empty password, changes nothing; komunikat says what happened.
CREATE PROCEDURE SH_ResetUserPass (
    IN new_pass VARCHAR(20),
    IN klucz VARCHAR(15),
    IN id_uzytkownika DECIMAL(12,0),
    OUT komunikat VARCHAR(500)
)
BEGIN
    IF IFNULL(new_pass, '') = '' THEN
        SET komunikat = 'Hasło nie może być puste.';
    ELSEIF IFNULL(klucz, '') = '' OR NOT EXISTS (SELECT 1 FROM UZYTKOWNICY u WHERE u.ID_UZYTKOWNIKA = id_uzytkownika AND BINARY u.KLUCZ = BINARY klucz) THEN
        SET komunikat = 'Link do zmiany hasła jest nieprawidłowy lub został już wykorzystany.';
    ELSE
        UPDATE UZYTKOWNICY u SET u.HASLO = new_pass, u.KLUCZ = NULL WHERE u.ID_UZYTKOWNIKA = id_uzytkownika;
        SET komunikat = 'Hasło zostało zmienione.';
    END IF;
END
GO


-- =============================================================================================
-- Area A1: connection settings and configuration
-- =============================================================================================
--
-- The configuration page (Konfiguracja) shows every parameter and saves each one through
-- SH_UpdateParametry; its lists come from the procedures below. The connection page (defaulta)
-- keeps the server and the databases in App_Data/ustawienia.xml and saves the company (parameter
-- 11) and the default warehouse (parameter 16) the same way.

-- Saves one parameter. ilosc_parametrow is the number of parameters the calling page knows; the
-- value is kept by id, so it changes nothing here.
CREATE PROCEDURE SH_UpdateParametry (
    IN id_parametru DECIMAL(9,0),
    IN wartosc_parametru VARCHAR(50),
    IN ilosc_parametrow DECIMAL(9,0)
)
BEGIN
    UPDATE PARAMETRY p SET p.WARTOSC_PARAMETRU = wartosc_parametru WHERE p.ID_PARAMETRU = id_parametru;
END
GO

-- Permission groups (parameter 50, the users' pages).
CREATE PROCEDURE RT_SelectGrupyUzytkownikow ()
BEGIN
    SELECT g.ID_GRUPY AS id_grupy, g.NAZWA_GRUPY AS nazwa_grupy
    FROM GRUPY_UPRAWNIEN g
    ORDER BY g.ID_GRUPY;
END
GO

-- Client groups: column 0 the id, column 1 the name (parameter 59, clients, definitions).
CREATE PROCEDURE SH_SelectGrupyKlientow ()
BEGIN
    SELECT g.ID_GRUPY_KLIENTOW AS id_grupy_klienta, g.NAZWA_GRUPY AS nazwa_grupy_klienta
    FROM GRUPY_KLIENTOW g
    ORDER BY g.ID_GRUPY_KLIENTOW;
END
GO

-- The warehouse's contractor groups and classifications (parameters 55 and 56) of the replicated
-- company; the first row, with an empty id, is none.
CREATE PROCEDURE SH_SelectGrupyKontrahentow ()
BEGIN
    SELECT '' AS ID_GRUPY, '' AS NAZWA, 0 AS KOLEJNOSC
    UNION ALL
    SELECT CAST(g.ID_GRUPY AS CHAR), g.NAZWA, 1 FROM MAG_GRUPA_KONTRAHENTOW g
    ORDER BY KOLEJNOSC, NAZWA;
END
GO

CREATE PROCEDURE SH_SelectKlasyfikacjaKontrahentow ()
BEGIN
    SELECT '' AS ID_KLASYFIKACJI, '' AS NAZWA, 0 AS KOLEJNOSC
    UNION ALL
    SELECT CAST(k.ID_KLASYFIKACJI AS CHAR), k.NAZWA, 1 FROM MAG_KLASYFIKACJA_KONTRAHENTOW k
    ORDER BY KOLEJNOSC, NAZWA;
END
GO

-- What the article list can be sorted by by default (parameter 43): the name and the fields shown
-- on the list.
CREATE PROCEDURE SH_SelectSortujPoDefault ()
BEGIN
    SELECT p.NAZWA_POLA_MAG, IFNULL(p.NAZWA_POLA_TORRAVAN, p.NAZWA_POLA_MAG) AS NAZWA_POLA_TORRAVAN
    FROM POLA_WYSZUKIWANIA p
    WHERE p.CZY_POKAZYWAC_LISTA = 1 OR p.NAZWA_POLA_MAG = 'NAZWA'
    ORDER BY p.ID_POLA;
END
GO


-- =============================================================================================
-- Area A2: definitions
-- =============================================================================================

-- Definitions (Admin/definicje.aspx): delivery methods, the article record that carries the
-- shipping cost, the admin's names and switches of the category tree; the permission groups
-- (GRUPY_UPRAWNIEN) and client groups (GRUPY_KLIENTOW, area S3) are edited here too.

-- ---------------------------------------------------------------------------------------------
-- Tables
-- ---------------------------------------------------------------------------------------------

-- Delivery methods offered at checkout: gross cost, and the gross order value from which
-- delivery is free (0: never).
CREATE TABLE SPOSOBY_DOSTAWY (
    ID_SPOSOBU_DOSTAWY INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    NAZWA_SPOSOBU_DOSTAWY VARCHAR(50) NOT NULL UNIQUE,
    KOSZT_DOST_BRUTTO DECIMAL(14,2) NOT NULL DEFAULT 0,
    ZW_WART_ZAM_BRUTTO DECIMAL(14,2) NOT NULL DEFAULT 0
)
GO

-- The warehouse article (a service) that carries the shipping cost on orders; one row, NULL:
-- none linked.
CREATE TABLE KART_KOSZT_WYS (
    ID_USLUGI INT NULL
)
GO

-- The admin's changes to the category tree (MAG_KATEGORIA_ARTYKULU_TREE) per warehouse: NAZWA
-- the own name (NULL: the warehouse's), WYLACZONE 1 for a branch switched off (with all below it).
CREATE TABLE KAT_TREE_ADM (
    ID_MAGAZYNU INT NOT NULL,
    KOD_TREE VARCHAR(30) NOT NULL,
    NAZWA VARCHAR(50) NULL,
    WYLACZONE TINYINT NOT NULL DEFAULT 0,
    PRIMARY KEY (ID_MAGAZYNU, KOD_TREE)
)
GO

-- ---------------------------------------------------------------------------------------------
-- Default rows
-- ---------------------------------------------------------------------------------------------

-- Method 1 is the one the cart's summary on the catalogue page uses.
INSERT INTO SPOSOBY_DOSTAWY (ID_SPOSOBU_DOSTAWY, NAZWA_SPOSOBU_DOSTAWY, KOSZT_DOST_BRUTTO, ZW_WART_ZAM_BRUTTO) VALUES
(1, 'Odbiór osobisty', 0, 0),
(2, 'Kurier', 20, 1000)
GO

INSERT INTO KART_KOSZT_WYS (ID_USLUGI) VALUES (NULL)
GO

-- ---------------------------------------------------------------------------------------------
-- Procedures
-- ---------------------------------------------------------------------------------------------

-- Delivery methods: id, name, cost, free-delivery threshold (read by position).
CREATE PROCEDURE SH_SelectSposobyDostawy ()
BEGIN
    SELECT s.ID_SPOSOBU_DOSTAWY, s.NAZWA_SPOSOBU_DOSTAWY, s.KOSZT_DOST_BRUTTO, s.ZW_WART_ZAM_BRUTTO
    FROM SPOSOBY_DOSTAWY s ORDER BY s.ID_SPOSOBU_DOSTAWY;
END
GO

CREATE PROCEDURE SH_InsertSposobDostawy (
    IN nazwa_sposobu_dostawy VARCHAR(50),
    OUT komunikat VARCHAR(500),
    OUT id_sposobu_dostawy DECIMAL(14,0),
    IN koszt_dost_brutto DECIMAL(14,2),
    IN zw_wart_zam_brutto DECIMAL(14,2)
)
BEGIN
    SET komunikat = NULL, id_sposobu_dostawy = NULL;
    IF EXISTS (SELECT 1 FROM SPOSOBY_DOSTAWY s WHERE s.NAZWA_SPOSOBU_DOSTAWY = TRIM(nazwa_sposobu_dostawy)) THEN
        SET komunikat = 'Sposób dostawy o tej nazwie już istnieje';
    ELSEIF koszt_dost_brutto < 0 OR zw_wart_zam_brutto < 0 THEN
        SET komunikat = 'Koszt i wartość zamówienia nie mogą być ujemne';
    ELSE
        INSERT INTO SPOSOBY_DOSTAWY (NAZWA_SPOSOBU_DOSTAWY, KOSZT_DOST_BRUTTO, ZW_WART_ZAM_BRUTTO)
        VALUES (TRIM(nazwa_sposobu_dostawy), koszt_dost_brutto, zw_wart_zam_brutto);
        SET id_sposobu_dostawy = LAST_INSERT_ID();
    END IF;
END
GO

CREATE PROCEDURE SH_UpdateSposobDostawy (
    IN nazwa_sposobu_dostawy VARCHAR(50),
    IN id_sposobu_dostawy DECIMAL(14,0),
    OUT komunikat VARCHAR(500),
    IN koszt_dost_brutto DECIMAL(14,2),
    IN zw_wart_zam_brutto DECIMAL(14,2)
)
BEGIN
    SET komunikat = NULL;
    IF TRIM(IFNULL(nazwa_sposobu_dostawy, '')) = '' THEN
        SET komunikat = 'Wpisz nazwę sposobu dostawy';
    ELSEIF EXISTS (SELECT 1 FROM SPOSOBY_DOSTAWY s WHERE s.NAZWA_SPOSOBU_DOSTAWY = TRIM(nazwa_sposobu_dostawy)
                   AND s.ID_SPOSOBU_DOSTAWY <> id_sposobu_dostawy) THEN
        SET komunikat = 'Sposób dostawy o tej nazwie już istnieje';
    ELSEIF koszt_dost_brutto < 0 OR zw_wart_zam_brutto < 0 THEN
        SET komunikat = 'Koszt i wartość zamówienia nie mogą być ujemne';
    ELSE
        UPDATE SPOSOBY_DOSTAWY s SET s.NAZWA_SPOSOBU_DOSTAWY = TRIM(nazwa_sposobu_dostawy),
            s.KOSZT_DOST_BRUTTO = koszt_dost_brutto, s.ZW_WART_ZAM_BRUTTO = zw_wart_zam_brutto
        WHERE s.ID_SPOSOBU_DOSTAWY = id_sposobu_dostawy;
    END IF;
END
GO

-- Deletes by name and gives the name back; the last method stays (the page and checkout need
-- one), then the name comes back empty with the message.
CREATE PROCEDURE SH_DeleteSposobDostawy (
    INOUT nazwa_sposobu_dostawy VARCHAR(50),
    OUT komunikat VARCHAR(500)
)
BEGIN
    SET komunikat = NULL;
    IF (SELECT COUNT(*) FROM SPOSOBY_DOSTAWY s) <= 1 THEN
        SET komunikat = 'Nie można usunąć ostatniego sposobu dostawy', nazwa_sposobu_dostawy = '';
    ELSEIF NOT EXISTS (SELECT 1 FROM SPOSOBY_DOSTAWY s WHERE s.NAZWA_SPOSOBU_DOSTAWY = nazwa_sposobu_dostawy) THEN
        SET komunikat = 'Nie ma takiego sposobu dostawy, lista została odświeżona';
    ELSE
        DELETE FROM SPOSOBY_DOSTAWY WHERE SPOSOBY_DOSTAWY.NAZWA_SPOSOBU_DOSTAWY = nazwa_sposobu_dostawy;
    END IF;
END
GO

-- The article record that carries the shipping cost: id and name, or the message that none is
-- linked.
CREATE PROCEDURE SH_SelectKartKosztWysMag (
    OUT id_uslugi DECIMAL(12,0),
    OUT nazwa_uslugi VARCHAR(50),
    OUT komunikat VARCHAR(500)
)
BEGIN
    SELECT k.ID_USLUGI, (SELECT a.NAZWA FROM MAG_ARTYKUL a WHERE a.ID_ARTYKULU = k.ID_USLUGI LIMIT 1)
    INTO id_uslugi, nazwa_uslugi FROM KART_KOSZT_WYS k LIMIT 1;
    IF nazwa_uslugi IS NULL THEN
        SET id_uslugi = NULL, komunikat = 'Kartoteka kosztu wysyłki nie jest podłączona';
    ELSE
        SET komunikat = 'Podłączona kartoteka kosztu wysyłki';
    END IF;
END
GO

CREATE PROCEDURE SH_UpdateKartKosztWysMag (
    IN id_uslugi DECIMAL(12,0),
    OUT nazwa_uslugi VARCHAR(50),
    OUT komunikat VARCHAR(500)
)
BEGIN
    SET nazwa_uslugi = (SELECT a.NAZWA FROM MAG_ARTYKUL a WHERE a.ID_ARTYKULU = id_uslugi LIMIT 1);
    IF nazwa_uslugi IS NULL THEN
        SET komunikat = CONCAT('Nie ma w magazynie kartoteki o numerze ', id_uslugi);
    ELSE
        UPDATE KART_KOSZT_WYS SET KART_KOSZT_WYS.ID_USLUGI = id_uslugi;
        SET komunikat = 'Podłączono kartotekę kosztu wysyłki';
    END IF;
END
GO

CREATE PROCEDURE SH_CzyscKartKosztWysMag ()
BEGIN
    UPDATE KART_KOSZT_WYS SET KART_KOSZT_WYS.ID_USLUGI = NULL;
END
GO

-- Permission groups (their rights: SH_SelectUprawnieniaDlaGrupy, area A4).
CREATE PROCEDURE SH_InsertGrupaUprawnien (
    IN nazwa_grupy VARCHAR(50), OUT komunikat VARCHAR(500), OUT id_grupy DECIMAL(14,0),
    IN czy_magazyny CHAR(3), IN czy_stany CHAR(3), IN czy_zamowienia CHAR(3), IN czy_wszystkie_zamowienia CHAR(3),
    IN czy_stan_realizacji CHAR(3), IN czy_faktury CHAR(3), IN czy_rozrachunki CHAR(3), IN czy_mailing CHAR(3),
    IN czy_zablokowany CHAR(3), IN czy_ceny CHAR(3), IN czy_wz CHAR(3), IN czy_eksport_txt CHAR(3)
)
BEGIN
    SET komunikat = NULL, id_grupy = NULL;
    IF TRIM(IFNULL(nazwa_grupy, '')) = '' THEN
        SET komunikat = 'Wpisz nazwę grupy';
    ELSEIF EXISTS (SELECT 1 FROM GRUPY_UPRAWNIEN g WHERE g.NAZWA_GRUPY = TRIM(nazwa_grupy)) THEN
        SET komunikat = 'Grupa o tej nazwie już istnieje';
    ELSE
        INSERT INTO GRUPY_UPRAWNIEN (NAZWA_GRUPY, CZY_MAGAZYNY, CZY_STANY, CZY_ZAMOWIENIA, CZY_WSZYSTKIE_ZAMOWIENIA,
            CZY_STAN_REALIZACJI, CZY_FAKTURY, CZY_ROZRACHUNKI, CZY_MAILING, CZY_ZABLOKOWANY, CZY_CENY, CZY_WZ, CZY_EXPORT_TXT)
        VALUES (TRIM(nazwa_grupy), czy_magazyny, czy_stany, czy_zamowienia, czy_wszystkie_zamowienia,
            czy_stan_realizacji, czy_faktury, czy_rozrachunki, czy_mailing, czy_zablokowany, czy_ceny, czy_wz, czy_eksport_txt);
        SET id_grupy = LAST_INSERT_ID();
    END IF;
END
GO

CREATE PROCEDURE SH_UpdateGrupaUprawnien (
    IN nazwa_grupy VARCHAR(50), OUT komunikat VARCHAR(500), IN id_grupy DECIMAL(14,0),
    IN czy_magazyny CHAR(3), IN czy_stany CHAR(3), IN czy_zamowienia CHAR(3), IN czy_wszystkie_zamowienia CHAR(3),
    IN czy_stan_realizacji CHAR(3), IN czy_faktury CHAR(3), IN czy_rozrachunki CHAR(3), IN czy_mailing CHAR(3),
    IN czy_zablokowany CHAR(3), IN czy_ceny CHAR(3), IN czy_wz CHAR(3), IN czy_eksport_txt CHAR(3)
)
BEGIN
    SET komunikat = NULL;
    IF TRIM(IFNULL(nazwa_grupy, '')) = '' THEN
        SET komunikat = 'Wpisz nazwę grupy';
    ELSEIF EXISTS (SELECT 1 FROM GRUPY_UPRAWNIEN g WHERE g.NAZWA_GRUPY = TRIM(nazwa_grupy) AND g.ID_GRUPY <> id_grupy) THEN
        SET komunikat = 'Grupa o tej nazwie już istnieje';
    ELSE
        UPDATE GRUPY_UPRAWNIEN g SET g.NAZWA_GRUPY = TRIM(nazwa_grupy), g.CZY_MAGAZYNY = czy_magazyny, g.CZY_STANY = czy_stany,
            g.CZY_ZAMOWIENIA = czy_zamowienia, g.CZY_WSZYSTKIE_ZAMOWIENIA = czy_wszystkie_zamowienia,
            g.CZY_STAN_REALIZACJI = czy_stan_realizacji, g.CZY_FAKTURY = czy_faktury, g.CZY_ROZRACHUNKI = czy_rozrachunki,
            g.CZY_MAILING = czy_mailing, g.CZY_ZABLOKOWANY = czy_zablokowany, g.CZY_CENY = czy_ceny, g.CZY_WZ = czy_wz,
            g.CZY_EXPORT_TXT = czy_eksport_txt
        WHERE g.ID_GRUPY = id_grupy;
    END IF;
END
GO

-- A group with users, the administrators' (1) and the default group of new users (parameter 50)
-- stay.
CREATE PROCEDURE SH_DeleteGrupaUprawnien (
    IN id_grupy DECIMAL(14,0),
    OUT komunikat VARCHAR(500)
)
BEGIN
    SET komunikat = NULL;
    IF id_grupy = 1 OR id_grupy = (SELECT CAST(p.WARTOSC_PARAMETRU AS DECIMAL(14,0)) FROM PARAMETRY p WHERE p.ID_PARAMETRU = 50) THEN
        SET komunikat = 'Tej grupy nie można usunąć';
    ELSEIF EXISTS (SELECT 1 FROM UZYTKOWNICY u WHERE u.ID_GRUPY = id_grupy) THEN
        SET komunikat = 'Grupa ma użytkowników, nie można jej usunąć';
    ELSE
        DELETE FROM GRUPY_UPRAWNIEN WHERE GRUPY_UPRAWNIEN.ID_GRUPY = id_grupy;
    END IF;
END
GO

-- Client groups.
CREATE PROCEDURE SH_SelectUstawieniaDlaGrupyKlienta (
    IN id_grupy_klienta DECIMAL(14,0)
)
BEGIN
    SELECT g.CZY_RABATY AS czy_rabaty, g.CZY_GRUPY_CEN AS czy_grupy_cen, g.CZY_POKAZYWAC_RABAT AS czy_pokazywac_rabat,
           g.CZY_BLOKADA_SPRZEDAZY AS czy_blokada_sprzedazy, g.TERMIN_REAL_ZAM AS termin_real_zam
    FROM GRUPY_KLIENTOW g WHERE g.ID_GRUPY_KLIENTOW = id_grupy_klienta;
END
GO

CREATE PROCEDURE SH_InsertGrupaKlienta (
    IN nazwa_grupy_klienta VARCHAR(50), OUT komunikat VARCHAR(500), OUT id_grupy_klienta DECIMAL(14,0),
    IN czy_grupy_cen CHAR(3), IN czy_rabaty CHAR(3), IN termin_real_zam INT, IN czy_pokazywac_rabat CHAR(3),
    IN czy_blokada_sprzedazy CHAR(3)
)
BEGIN
    SET komunikat = NULL, id_grupy_klienta = NULL;
    IF EXISTS (SELECT 1 FROM GRUPY_KLIENTOW g WHERE g.NAZWA_GRUPY = TRIM(nazwa_grupy_klienta)) THEN
        SET komunikat = 'Grupa o tej nazwie już istnieje';
    ELSE
        INSERT INTO GRUPY_KLIENTOW (NAZWA_GRUPY, CZY_GRUPY_CEN, CZY_RABATY, TERMIN_REAL_ZAM, CZY_POKAZYWAC_RABAT, CZY_BLOKADA_SPRZEDAZY)
        VALUES (TRIM(nazwa_grupy_klienta), czy_grupy_cen, czy_rabaty, IFNULL(termin_real_zam, 0), czy_pokazywac_rabat, czy_blokada_sprzedazy);
        SET id_grupy_klienta = LAST_INSERT_ID();
    END IF;
END
GO

CREATE PROCEDURE SH_UpdateGrupaKlienta (
    IN nazwa_grupy_klienta VARCHAR(50), OUT komunikat VARCHAR(500), IN id_grupy_klienta DECIMAL(14,0),
    IN czy_grupy_cen CHAR(3), IN czy_rabaty CHAR(3), IN termin_real_zam INT, IN czy_pokazywac_rabat CHAR(3),
    IN czy_blokada_sprzedazy CHAR(3)
)
BEGIN
    SET komunikat = NULL;
    IF TRIM(IFNULL(nazwa_grupy_klienta, '')) = '' THEN
        SET komunikat = 'Wpisz nazwę grupy';
    ELSEIF EXISTS (SELECT 1 FROM GRUPY_KLIENTOW g WHERE g.NAZWA_GRUPY = TRIM(nazwa_grupy_klienta) AND g.ID_GRUPY_KLIENTOW <> id_grupy_klienta) THEN
        SET komunikat = 'Grupa o tej nazwie już istnieje';
    ELSE
        UPDATE GRUPY_KLIENTOW g SET g.NAZWA_GRUPY = TRIM(nazwa_grupy_klienta), g.CZY_GRUPY_CEN = czy_grupy_cen,
            g.CZY_RABATY = czy_rabaty, g.TERMIN_REAL_ZAM = IFNULL(termin_real_zam, 0),
            g.CZY_POKAZYWAC_RABAT = czy_pokazywac_rabat, g.CZY_BLOKADA_SPRZEDAZY = czy_blokada_sprzedazy
        WHERE g.ID_GRUPY_KLIENTOW = id_grupy_klienta;
    END IF;
END
GO

-- A group that has clients stays.
CREATE PROCEDURE SH_DeleteGrupaKlienta (
    IN id_grupy_klienta DECIMAL(14,0),
    OUT komunikat VARCHAR(500)
)
BEGIN
    SET komunikat = NULL;
    IF EXISTS (SELECT 1 FROM KLIENCI k WHERE k.ID_GRUPY_KLIENTOW = id_grupy_klienta) THEN
        SET komunikat = 'Grupa ma klientów, nie można jej usunąć';
    ELSE
        DELETE FROM GRUPY_KLIENTOW WHERE GRUPY_KLIENTOW.ID_GRUPY_KLIENTOW = id_grupy_klienta;
    END IF;
END
GO

-- Article fields (search, window, list, export) and their shown names.
CREATE PROCEDURE SH_SelectPolaWyszukiwania ()
BEGIN
    SELECT p.ID_POLA, p.NAZWA_POLA_MAG, p.NAZWA_POLA_TORRAVAN, p.CZY_UDOSTEPNIAC, p.CZY_POKAZYWAC_OKNO,
           p.CZY_POKAZYWAC_LISTA, p.CZY_EKSPORT_TXT
    FROM POLA_WYSZUKIWANIA p ORDER BY p.ID_POLA;
END
GO

CREATE PROCEDURE SH_UpdatePoleWyszukiwania (
    IN id_pola DECIMAL(9,0), IN nazwa_pola_torravan VARCHAR(50), IN czy_udostepniac TINYINT,
    IN czy_pokazywac_okno TINYINT, IN czy_pokazywac_lista TINYINT, IN czy_eksport_txt TINYINT,
    OUT komunikat VARCHAR(500)
)
BEGIN
    SET komunikat = NULL;
    IF TRIM(IFNULL(nazwa_pola_torravan, '')) = '' THEN
        SET komunikat = 'Wpisz nazwę pola';
    ELSE
        UPDATE POLA_WYSZUKIWANIA p SET p.NAZWA_POLA_TORRAVAN = TRIM(nazwa_pola_torravan), p.CZY_UDOSTEPNIAC = czy_udostepniac,
            p.CZY_POKAZYWAC_OKNO = czy_pokazywac_okno, p.CZY_POKAZYWAC_LISTA = czy_pokazywac_lista, p.CZY_EKSPORT_TXT = czy_eksport_txt
        WHERE p.ID_POLA = id_pola;
    END IF;
END
GO

-- Texts: the company header, the technical message, the own messages.
CREATE PROCEDURE SH_UpdateNaglowekFirmy (
    IN naglowek VARCHAR(500)
)
BEGIN
    UPDATE NAGLOWEK_FIRMY SET NAGLOWEK_FIRMY.NAGLOWEK = IFNULL(naglowek, '');
END
GO

CREATE PROCEDURE SH_UpdateKomunikatTech (
    IN komunikat_tech VARCHAR(500)
)
BEGIN
    UPDATE KOMUNIKAT_TECH SET KOMUNIKAT_TECH.KOMUNIKAT_TECH = IFNULL(komunikat_tech, '');
END
GO

CREATE PROCEDURE RT_UpdateKomunikaty (
    IN tekst VARCHAR(1000),
    IN id_komunikatu DECIMAL(4,0)
)
BEGIN
    UPDATE KOMUNIKATY SET KOMUNIKATY.TEKST = IFNULL(tekst, '') WHERE KOMUNIKATY.ID_KOMUNIKATU = id_komunikatu;
END
GO

-- The category tree as the admin sees it for a warehouse: the main branch (empty code), then each
-- branch with its name (own or the warehouse's) and WYLACZONE (0 on, 1 off).
CREATE PROCEDURE SH_SelectKatTreeAdm (
    IN id_magazynu VARCHAR(18)
)
BEGIN
    SELECT '' AS KOD_TREE, IFNULL(NULLIF((SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = 62), ''), 'Wszystkie') AS NAZWA,
           0 AS WYLACZONE
    UNION ALL
    SELECT k.KOD_TREE, IFNULL(a.NAZWA, k.NAZWA), IFNULL(a.WYLACZONE, 0)
    FROM MAG_KATEGORIA_ARTYKULU_TREE k
    LEFT JOIN KAT_TREE_ADM a ON a.KOD_TREE = k.KOD_TREE AND a.ID_MAGAZYNU = id_magazynu
    ORDER BY 1;
END
GO

-- Renames a branch; no name gives the branch the warehouse's name back.
CREATE PROCEDURE SH_UpdateKatTreeAdm (
    IN kod_tree VARCHAR(30),
    IN id_magazynu DECIMAL(14,0),
    IN nazwa VARCHAR(50)
)
BEGIN
    INSERT INTO KAT_TREE_ADM (ID_MAGAZYNU, KOD_TREE, NAZWA) VALUES (id_magazynu, kod_tree, NULLIF(TRIM(nazwa), ''))
    ON DUPLICATE KEY UPDATE NAZWA = NULLIF(TRIM(nazwa), '');
END
GO

-- Switches a branch and every branch below it on or off.
CREATE PROCEDURE SH_WlaczKatTree (
    IN kod_tree VARCHAR(30),
    IN id_magazynu DECIMAL(14,0)
)
BEGIN
    UPDATE KAT_TREE_ADM a SET a.WYLACZONE = 0 WHERE a.ID_MAGAZYNU = id_magazynu AND a.KOD_TREE LIKE CONCAT(kod_tree, '%');
END
GO

CREATE PROCEDURE SH_WylaczKatTree (
    IN kod_tree VARCHAR(30),
    IN id_magazynu DECIMAL(14,0)
)
BEGIN
    INSERT INTO KAT_TREE_ADM (ID_MAGAZYNU, KOD_TREE, WYLACZONE)
    SELECT id_magazynu, k.KOD_TREE, 1 FROM MAG_KATEGORIA_ARTYKULU_TREE k WHERE k.KOD_TREE LIKE CONCAT(kod_tree, '%')
    ON DUPLICATE KEY UPDATE WYLACZONE = 1;
END
GO

-- Every branch of the warehouse gets the warehouse's name back.
CREATE PROCEDURE SH_PrzywrocNazwyKatTree (
    IN id_magazynu VARCHAR(18)
)
BEGIN
    UPDATE KAT_TREE_ADM a SET a.NAZWA = NULL WHERE a.ID_MAGAZYNU = id_magazynu;
END
GO



-- =============================================================================================
-- Area A3: articles admin
-- =============================================================================================
--
-- The articles admin (Admin/artykuly.aspx) chooses which warehouse articles the shop offers:
-- a row of TOWARY is an offered article, with its price level (ID_CENY) and offer settings; the
-- warehouse columns are filled at once by RT_OdswiezTowary and then by every replication. The
-- lists read the warehouse copies (MAG_ tables). Admin/artykuly2.aspx attaches offered articles to
-- more nodes of the category tree than their own (TOWARY_KAT_TREE), which the catalogue may read.

-- ---------------------------------------------------------------------------------------------
-- Tables
-- ---------------------------------------------------------------------------------------------

-- Further category tree nodes (KOD_TREE of MAG_KATEGORIA_ARTYKULU_TREE) an offered article is
-- shown under, besides the node of its own warehouse category.
CREATE TABLE TOWARY_KAT_TREE (
    ID_ARTYKULU INT NOT NULL,
    KOD_TREE VARCHAR(30) NOT NULL,
    PRIMARY KEY (ID_ARTYKULU, KOD_TREE)
)
GO

-- ---------------------------------------------------------------------------------------------
-- Procedures
-- ---------------------------------------------------------------------------------------------

-- 1 when a warehouse article lies in the chosen category: single-level categories (KJ) by id,
-- 0 all; the multi-level tree by code, the node and all below it, '' all.
CREATE FUNCTION RT_CzyWKategorii (
    kategorie_artykulow VARCHAR(50),
    id_kategorii DECIMAL(14,0),
    kod_tree VARCHAR(30),
    kategoria_artykulu INT,
    kod_tree_artykulu VARCHAR(30)
) RETURNS TINYINT DETERMINISTIC
RETURN CASE WHEN kategorie_artykulow = 'KJ' THEN IFNULL(id_kategorii, 0) = 0 OR kategoria_artykulu = id_kategorii
            ELSE TRIM(IFNULL(kod_tree, '')) = '' OR kod_tree_artykulu LIKE CONCAT(TRIM(kod_tree), '%') END
GO

-- Warehouses of the company (articles admin, definitions).
CREATE PROCEDURE SH_SelectMagazynMag (
    IN baza_mag VARCHAR(50),
    IN id_firmy_mag VARCHAR(50)
)
BEGIN
    SELECT m.ID_MAGAZYNU, m.NAZWA FROM MAG_MAGAZYN m ORDER BY m.ID_MAGAZYNU;
END
GO

-- Single-level categories that have articles in the warehouse.
CREATE PROCEDURE SH_SelectKategoriaMagazynMag (
    IN baza_mag VARCHAR(50),
    IN id_magazynu DECIMAL(9,0)
)
BEGIN
    SELECT k.ID_KATEGORII, k.NAZWA FROM MAG_KATEGORIA_ARTYKULU k
    WHERE EXISTS (SELECT 1 FROM MAG_ARTYKUL a WHERE a.ID_KATEGORII = k.ID_KATEGORII AND a.ID_MAGAZYNU = id_magazynu)
    ORDER BY k.NAZWA;
END
GO

-- Price levels that every article of the warehouse has a price at (one level can serve them
-- all); none when some article lacks every level.
CREATE PROCEDURE SH_SelectCenyMag (
    IN baza_mag VARCHAR(50),
    IN id_firmy_mag VARCHAR(2),
    IN id_wybranego_magazynu DECIMAL(12,0)
)
BEGIN
    SELECT c.ID_CENY, c.NAZWA FROM MAG_CENA c
    WHERE NOT EXISTS (SELECT 1 FROM MAG_ARTYKUL a
                      WHERE a.ID_MAGAZYNU = id_wybranego_magazynu
                        AND NOT EXISTS (SELECT 1 FROM MAG_CENA_ARTYKULU ca WHERE ca.ID_ARTYKULU = a.ID_ARTYKULU AND ca.ID_CENY = c.ID_CENY))
    ORDER BY c.ID_CENY;
END
GO

-- Price levels one article has a price at, and the level the shop sells it at when that one has
-- none (with an empty name: the level to change).
CREATE PROCEDURE SH_SelectCenyMagDlaArt (
    IN baza_mag VARCHAR(50),
    IN id_artykulu DECIMAL(12,0)
)
BEGIN
    SELECT c.ID_CENY, c.NAZWA FROM MAG_CENA c
    JOIN MAG_CENA_ARTYKULU ca ON ca.ID_CENY = c.ID_CENY AND ca.ID_ARTYKULU = id_artykulu
    UNION
    SELECT t.ID_CENY, '' FROM TOWARY t
    WHERE t.ID_ARTYKULU = id_artykulu
      AND NOT EXISTS (SELECT 1 FROM MAG_CENA c2 JOIN MAG_CENA_ARTYKULU ca2 ON ca2.ID_CENY = c2.ID_CENY
                      WHERE ca2.ID_ARTYKULU = t.ID_ARTYKULU AND c2.ID_CENY = t.ID_CENY)
    ORDER BY 1;
END
GO

-- Offered articles still in the warehouse whose price level has no price there (the level was
-- disconnected): one row each (ID_ARTYKULU) and their number.
CREATE PROCEDURE SH_CheckZgodnoscCen (
    OUT ile DECIMAL(12,0),
    IN baza_mag VARCHAR(50)
)
BEGIN
    SELECT t.ID_ARTYKULU FROM TOWARY t
    JOIN MAG_ARTYKUL a ON a.ID_ARTYKULU = t.ID_ARTYKULU
    WHERE NOT EXISTS (SELECT 1 FROM MAG_CENA c JOIN MAG_CENA_ARTYKULU ca ON ca.ID_CENY = c.ID_CENY
                      WHERE ca.ID_ARTYKULU = t.ID_ARTYKULU AND c.ID_CENY = t.ID_CENY)
    ORDER BY t.ID_ARTYKULU;
    SET ile = FOUND_ROWS();
END
GO

-- One page of the warehouse's articles for the articles admin, with their offer settings when
-- offered. Filter tylko_nie_zaznaczone: W all, N not offered, Z offered, F / NF with / without
-- pictures, P on promotion in the warehouse, D always available, C offered with a price level that
-- has no price. ilosc_rekordow: the articles found, ilosc_rekordow_sklep: those of them offered.
CREATE PROCEDURE SH_SelectArtykulMagAdm (
    IN baza_mag VARCHAR(50),
    IN id_magazynu DECIMAL(18,0),
    IN gdzie_obrazki CHAR(1),
    IN wyszukaj_wg VARCHAR(20),
    IN string VARCHAR(20),
    IN kategorie_artykulow VARCHAR(50),
    IN id_kategorii DECIMAL(14,0),
    IN kod_tree VARCHAR(30),
    IN ilosc_wierszy_tabel VARCHAR(30),
    IN nr_strony DECIMAL(12,0),
    IN sortuj_po VARCHAR(20),
    IN sort_kierunek VARCHAR(4),
    IN tylko_nie_zaznaczone CHAR(3),
    OUT ilosc_rekordow DECIMAL(10,0),
    OUT ilosc_rekordow_sklep DECIMAL(10,0)
)
BEGIN
    DECLARE ile INT DEFAULT GREATEST(IFNULL(CAST(ilosc_wierszy_tabel AS SIGNED), 20), 1);
    DECLARE od INT DEFAULT (GREATEST(IFNULL(nr_strony, 1), 1) - 1) * ile;
    DROP TEMPORARY TABLE IF EXISTS lista_adm;
    CREATE TEMPORARY TABLE lista_adm AS
    SELECT x.* FROM (
        SELECT a.ID_ARTYKULU, t.ID_ARTYKULU AS ID_ARTYKULU_SKLEP, t.ID_CENY AS ID_CENY_SKLEP, a.ID_CENY_DOM,
               IFNULL(t.CZY_NOWOSC, 0) AS CZY_NOWOSC, t.NOWOSC_DO,
               CASE WHEN EXISTS (SELECT 1 FROM MAG_PROMOCJA p WHERE p.ID_ARTYKULU = a.ID_ARTYKULU AND NOW() BETWEEN p.DATA_OD AND p.DATA_DO) THEN 1 ELSE 0 END AS CZY_PROMOCJA,
               IFNULL(t.RODZAJ_PROMOCJI, 'P') AS RODZAJ_PROMOCJI, IFNULL(t.ZAWSZE_DOSTEPNY, 0) AS ZAWSZE_DOSTEPNY,
               a.INDEKS_KATALOGOWY, a.NAZWA, a.NAZWA2, a.INDEKS_HANDLOWY, CONCAT(a.INDEKS_KATALOGOWY, ' ', a.NAZWA) AS NAZWA_DLUGA,
               (SELECT COUNT(*) FROM MAG_ZDJECIE_ARTYKULU z WHERE z.ID_ARTYKULU = a.ID_ARTYKULU) AS JEST_ZDJECIE,
               CASE WHEN t.ID_ARTYKULU IS NOT NULL AND NOT EXISTS (SELECT 1 FROM MAG_CENA c JOIN MAG_CENA_ARTYKULU ca ON ca.ID_CENY = c.ID_CENY
                                                                   WHERE ca.ID_ARTYKULU = a.ID_ARTYKULU AND c.ID_CENY = t.ID_CENY) THEN 1 ELSE 0 END AS BLEDNA_CENA
        FROM MAG_ARTYKUL a
        LEFT JOIN TOWARY t ON t.ID_ARTYKULU = a.ID_ARTYKULU
        LEFT JOIN MAG_KATEGORIA_ARTYKULU_TREE kt ON kt.ID_KATEGORII_TREE = a.ID_KATEGORII_TREE
        WHERE a.ID_MAGAZYNU = id_magazynu
          AND RT_CzyWKategorii(kategorie_artykulow, id_kategorii, kod_tree, a.ID_KATEGORII, kt.KOD_TREE) = 1
          AND (CASE wyszukaj_wg WHEN 'NAZWA2' THEN a.NAZWA2 WHEN 'INDEKS_KATALOGOWY' THEN a.INDEKS_KATALOGOWY
                                WHEN 'INDEKS_HANDLOWY' THEN a.INDEKS_HANDLOWY ELSE a.NAZWA END) LIKE CONCAT('%', IFNULL(string, ''), '%')
    ) x
    WHERE CASE TRIM(tylko_nie_zaznaczone)
              WHEN 'N' THEN x.ID_ARTYKULU_SKLEP IS NULL
              WHEN 'Z' THEN x.ID_ARTYKULU_SKLEP IS NOT NULL
              WHEN 'F' THEN x.JEST_ZDJECIE > 0
              WHEN 'NF' THEN x.JEST_ZDJECIE = 0
              WHEN 'P' THEN x.CZY_PROMOCJA = 1
              WHEN 'D' THEN x.ZAWSZE_DOSTEPNY = 1
              WHEN 'C' THEN x.BLEDNA_CENA = 1
              ELSE 1 END;
    SET ilosc_rekordow = (SELECT COUNT(*) FROM lista_adm);
    SET ilosc_rekordow_sklep = (SELECT COUNT(*) FROM lista_adm l WHERE l.ID_ARTYKULU_SKLEP IS NOT NULL);
    SELECT l.ID_ARTYKULU, l.ID_ARTYKULU_SKLEP, l.ID_CENY_SKLEP, l.ID_CENY_DOM, l.CZY_NOWOSC, l.NOWOSC_DO, l.CZY_PROMOCJA,
           l.RODZAJ_PROMOCJI, l.ZAWSZE_DOSTEPNY, l.INDEKS_KATALOGOWY, l.NAZWA, l.NAZWA2, l.INDEKS_HANDLOWY, l.JEST_ZDJECIE
    FROM lista_adm l
    ORDER BY CASE WHEN sort_kierunek <> 'DESC' THEN CASE sortuj_po WHEN 'JEST_ZDJECIE' THEN l.JEST_ZDJECIE WHEN 'CZY_NOWOSC' THEN l.CZY_NOWOSC END END,
             CASE WHEN sort_kierunek <> 'DESC' THEN CASE sortuj_po WHEN 'NAZWA2' THEN l.NAZWA2 WHEN 'INDEKS_KATALOGOWY' THEN l.INDEKS_KATALOGOWY
                  WHEN 'INDEKS_HANDLOWY' THEN l.INDEKS_HANDLOWY WHEN 'NAZWA_DLUGA' THEN l.NAZWA_DLUGA ELSE l.NAZWA END END,
             CASE WHEN sort_kierunek = 'DESC' THEN CASE sortuj_po WHEN 'JEST_ZDJECIE' THEN l.JEST_ZDJECIE WHEN 'CZY_NOWOSC' THEN l.CZY_NOWOSC END END DESC,
             CASE WHEN sort_kierunek = 'DESC' THEN CASE sortuj_po WHEN 'NAZWA2' THEN l.NAZWA2 WHEN 'INDEKS_KATALOGOWY' THEN l.INDEKS_KATALOGOWY
                  WHEN 'INDEKS_HANDLOWY' THEN l.INDEKS_HANDLOWY WHEN 'NAZWA_DLUGA' THEN l.NAZWA_DLUGA ELSE l.NAZWA END END DESC,
             l.ID_ARTYKULU
    LIMIT od, ile;
    DROP TEMPORARY TABLE lista_adm;
END
GO

-- One page of the warehouse's offered articles for linking them to the category tree, with their
-- own tree node (KOD_TREE). A tree node finds the articles below it by their own node or a link.
-- Filter: W all, F / NF with / without pictures, P promotion, D always available, DP linked.
CREATE PROCEDURE SH_SelectArtykulMagAdm2 (
    IN baza_mag VARCHAR(50),
    IN id_magazynu DECIMAL(18,0),
    IN gdzie_obrazki CHAR(1),
    IN wyszukaj_wg VARCHAR(20),
    IN string VARCHAR(20),
    IN kategorie_artykulow VARCHAR(50),
    IN id_kategorii DECIMAL(14,0),
    IN kod_tree VARCHAR(30),
    IN ilosc_wierszy_tabel VARCHAR(30),
    IN nr_strony DECIMAL(12,0),
    IN sortuj_po VARCHAR(20),
    IN sort_kierunek VARCHAR(4),
    IN tylko_nie_zaznaczone CHAR(3),
    OUT ilosc_rekordow DECIMAL(10,0)
)
BEGIN
    DECLARE ile INT DEFAULT GREATEST(IFNULL(CAST(ilosc_wierszy_tabel AS SIGNED), 20), 1);
    DECLARE od INT DEFAULT (GREATEST(IFNULL(nr_strony, 1), 1) - 1) * ile;
    DROP TEMPORARY TABLE IF EXISTS lista_adm2;
    CREATE TEMPORARY TABLE lista_adm2 AS
    SELECT t.ID_ARTYKULU, t.NAZWA, t.NAZWA2, t.INDEKS_KATALOGOWY, t.INDEKS_HANDLOWY, t.NAZWA_DLUGA, t.JEST_ZDJECIE,
           t.CZY_NOWOSC, t.NOWOSC_DO, t.CZY_PROMOCJA, t.RODZAJ_PROMOCJI, t.ZAWSZE_DOSTEPNY, t.KOD_TREE
    FROM TOWARY t
    WHERE t.ID_MAGAZYNU = id_magazynu AND t.AKTYWNY = 1
      AND (RT_CzyWKategorii(kategorie_artykulow, id_kategorii, kod_tree, t.ID_KATEGORII, t.KOD_TREE) = 1
           OR (kategorie_artykulow <> 'KJ' AND EXISTS (SELECT 1 FROM TOWARY_KAT_TREE k WHERE k.ID_ARTYKULU = t.ID_ARTYKULU
                                                       AND RT_CzyWKategorii(kategorie_artykulow, 0, kod_tree, NULL, k.KOD_TREE) = 1)))
      AND (CASE wyszukaj_wg WHEN 'NAZWA2' THEN t.NAZWA2 WHEN 'INDEKS_KATALOGOWY' THEN t.INDEKS_KATALOGOWY
                            WHEN 'INDEKS_HANDLOWY' THEN t.INDEKS_HANDLOWY ELSE t.NAZWA END) LIKE CONCAT('%', IFNULL(string, ''), '%')
      AND CASE TRIM(tylko_nie_zaznaczone)
              WHEN 'F' THEN t.JEST_ZDJECIE > 0
              WHEN 'NF' THEN t.JEST_ZDJECIE = 0
              WHEN 'P' THEN t.CZY_PROMOCJA = 1
              WHEN 'D' THEN t.ZAWSZE_DOSTEPNY = 1
              WHEN 'DP' THEN EXISTS (SELECT 1 FROM TOWARY_KAT_TREE k WHERE k.ID_ARTYKULU = t.ID_ARTYKULU)
              ELSE 1 END;
    SET ilosc_rekordow = (SELECT COUNT(*) FROM lista_adm2);
    SELECT l.ID_ARTYKULU, l.NAZWA, l.NAZWA2, l.INDEKS_KATALOGOWY, l.INDEKS_HANDLOWY, l.JEST_ZDJECIE, l.CZY_NOWOSC, l.NOWOSC_DO,
           l.CZY_PROMOCJA, l.RODZAJ_PROMOCJI, l.ZAWSZE_DOSTEPNY, l.KOD_TREE
    FROM lista_adm2 l
    ORDER BY CASE WHEN sort_kierunek <> 'DESC' THEN CASE sortuj_po WHEN 'JEST_ZDJECIE' THEN l.JEST_ZDJECIE WHEN 'CZY_NOWOSC' THEN l.CZY_NOWOSC WHEN 'ID_ARTYKULU' THEN l.ID_ARTYKULU END END,
             CASE WHEN sort_kierunek <> 'DESC' THEN CASE sortuj_po WHEN 'NAZWA2' THEN l.NAZWA2 WHEN 'INDEKS_KATALOGOWY' THEN l.INDEKS_KATALOGOWY
                  WHEN 'INDEKS_HANDLOWY' THEN l.INDEKS_HANDLOWY WHEN 'NAZWA_DLUGA' THEN l.NAZWA_DLUGA ELSE l.NAZWA END END,
             CASE WHEN sort_kierunek = 'DESC' THEN CASE sortuj_po WHEN 'JEST_ZDJECIE' THEN l.JEST_ZDJECIE WHEN 'CZY_NOWOSC' THEN l.CZY_NOWOSC WHEN 'ID_ARTYKULU' THEN l.ID_ARTYKULU END END DESC,
             CASE WHEN sort_kierunek = 'DESC' THEN CASE sortuj_po WHEN 'NAZWA2' THEN l.NAZWA2 WHEN 'INDEKS_KATALOGOWY' THEN l.INDEKS_KATALOGOWY
                  WHEN 'INDEKS_HANDLOWY' THEN l.INDEKS_HANDLOWY WHEN 'NAZWA_DLUGA' THEN l.NAZWA_DLUGA ELSE l.NAZWA END END DESC,
             l.ID_ARTYKULU
    LIMIT od, ile;
    DROP TEMPORARY TABLE lista_adm2;
END
GO

-- Offers one article (bZapisz): price level, novelty for ile_dni_nowosc days (parameter 46),
-- promotion type, always available; its warehouse columns are filled at once.
CREATE PROCEDURE SH_InsertTowar (
    IN id_artykulu DECIMAL(9,0),
    IN id_ceny DECIMAL(9,0),
    IN id_magazynu DECIMAL(9,0),
    IN czy_nowosc TINYINT,
    IN ile_dni_nowosc VARCHAR(50),
    IN pole_opisu VARCHAR(50),
    IN gdzie_obrazki CHAR(1),
    IN obsluga_jm CHAR(1),
    IN baza_mag VARCHAR(50),
    IN rodzaj_promocji VARCHAR(1),
    IN zawsze_dostepny TINYINT
)
BEGIN
    INSERT INTO TOWARY (ID_ARTYKULU, ID_MAGAZYNU, ID_CENY, CZY_NOWOSC, NOWOSC_DO, RODZAJ_PROMOCJI, ZAWSZE_DOSTEPNY, DATA_DODANIA)
    VALUES (id_artykulu, id_magazynu, id_ceny, IFNULL(czy_nowosc, 0),
            CASE WHEN czy_nowosc = 1 THEN NOW() + INTERVAL IFNULL(CAST(ile_dni_nowosc AS SIGNED), 30) DAY END,
            rodzaj_promocji, IFNULL(zawsze_dostepny, 0), NOW());
    CALL RT_OdswiezTowary(pole_opisu, obsluga_jm, id_artykulu);
END
GO

-- Changes one offered article (bZapisz); a novelty set now runs ile_dni_nowosc days from today,
-- one already set keeps its end.
CREATE PROCEDURE SH_UpdateTowar (
    IN id_artykulu DECIMAL(9,0),
    IN id_ceny DECIMAL(9,0),
    IN czy_nowosc TINYINT,
    IN ile_dni_nowosc VARCHAR(50),
    IN pole_opisu VARCHAR(50),
    IN gdzie_obrazki CHAR(1),
    IN obsluga_jm CHAR(1),
    IN baza_mag VARCHAR(50),
    IN rodzaj_promocji VARCHAR(1),
    IN zawsze_dostepny TINYINT
)
BEGIN
    UPDATE TOWARY t
    SET t.NOWOSC_DO = CASE WHEN czy_nowosc <> 1 THEN NULL
                           WHEN t.CZY_NOWOSC = 1 AND t.NOWOSC_DO IS NOT NULL THEN t.NOWOSC_DO
                           ELSE NOW() + INTERVAL IFNULL(CAST(ile_dni_nowosc AS SIGNED), 30) DAY END,
        t.ID_CENY = id_ceny, t.CZY_NOWOSC = IFNULL(czy_nowosc, 0), t.RODZAJ_PROMOCJI = rodzaj_promocji,
        t.ZAWSZE_DOSTEPNY = IFNULL(zawsze_dostepny, 0)
    WHERE t.ID_ARTYKULU = id_artykulu;
    CALL RT_OdswiezTowary(pole_opisu, obsluga_jm, id_artykulu);
END
GO

-- Takes one article out of the offer, with its links to the category tree.
CREATE PROCEDURE SH_DeleteTowar (
    IN id_artykulu DECIMAL(9,0)
)
BEGIN
    DELETE FROM TOWARY_KAT_TREE WHERE TOWARY_KAT_TREE.ID_ARTYKULU = id_artykulu;
    DELETE FROM TOWARY WHERE TOWARY.ID_ARTYKULU = id_artykulu;
END
GO

-- Offers the warehouse's articles that are not offered yet from the category (and below it), at
-- price level id_ceny_dom or, with czy_ceny_dom_art TAK, at each article's default level.
CREATE PROCEDURE SH_InsertArtykulyAdmZKategorii (
    IN baza_mag VARCHAR(50),
    IN id_kategorii DECIMAL(14,0),
    IN kod_tree VARCHAR(30),
    IN kategorie_artykulow VARCHAR(50),
    IN id_wybranego_magazynu DECIMAL(14,0),
    IN id_ceny_dom VARCHAR(50),
    IN czy_ceny_dom_art VARCHAR(50),
    IN pole_opisu VARCHAR(50),
    IN gdzie_obrazki CHAR(1),
    IN obsluga_jm CHAR(1),
    OUT ilosc_rekordow DECIMAL(10,0)
)
BEGIN
    INSERT INTO TOWARY (ID_ARTYKULU, ID_MAGAZYNU, ID_CENY, DATA_DODANIA)
    SELECT a.ID_ARTYKULU, a.ID_MAGAZYNU, CASE WHEN czy_ceny_dom_art = 'TAK' THEN a.ID_CENY_DOM ELSE CAST(id_ceny_dom AS SIGNED) END, NOW()
    FROM MAG_ARTYKUL a
    LEFT JOIN MAG_KATEGORIA_ARTYKULU_TREE kt ON kt.ID_KATEGORII_TREE = a.ID_KATEGORII_TREE
    WHERE a.ID_MAGAZYNU = id_wybranego_magazynu
      AND RT_CzyWKategorii(kategorie_artykulow, id_kategorii, kod_tree, a.ID_KATEGORII, kt.KOD_TREE) = 1
      AND NOT EXISTS (SELECT 1 FROM TOWARY t WHERE t.ID_ARTYKULU = a.ID_ARTYKULU);
    SET ilosc_rekordow = ROW_COUNT();
    CALL RT_OdswiezTowary(pole_opisu, obsluga_jm, NULL);
END
GO

-- Takes the warehouse's articles of the category (and below it) out of the offer.
CREATE PROCEDURE SH_DeleteArtykulyAdmZKategorii (
    IN baza_mag VARCHAR(50),
    IN id_kategorii DECIMAL(14,0),
    IN kod_tree VARCHAR(30),
    IN id_wybranego_magazynu DECIMAL(14,0),
    IN kategorie_artykulow VARCHAR(50),
    OUT ilosc_rekordow DECIMAL(10,0)
)
BEGIN
    DELETE t FROM TOWARY t
    JOIN MAG_ARTYKUL a ON a.ID_ARTYKULU = t.ID_ARTYKULU
    LEFT JOIN MAG_KATEGORIA_ARTYKULU_TREE kt ON kt.ID_KATEGORII_TREE = a.ID_KATEGORII_TREE
    WHERE a.ID_MAGAZYNU = id_wybranego_magazynu
      AND RT_CzyWKategorii(kategorie_artykulow, id_kategorii, kod_tree, a.ID_KATEGORII, kt.KOD_TREE) = 1;
    SET ilosc_rekordow = ROW_COUNT();
    DELETE FROM TOWARY_KAT_TREE WHERE NOT EXISTS (SELECT 1 FROM TOWARY t WHERE t.ID_ARTYKULU = TOWARY_KAT_TREE.ID_ARTYKULU);
END
GO

-- Sets the price level of the offered articles of the category (and below it): id_ceny_dom or,
-- with czy_ceny_dom_art TAK, each article's default level. Counts the articles changed.
CREATE PROCEDURE SH_UpdateCenyZKategorii (
    IN baza_mag VARCHAR(50),
    IN id_kategorii DECIMAL(14,0),
    IN kod_tree VARCHAR(30),
    IN kategorie_artykulow VARCHAR(50),
    IN id_ceny_dom VARCHAR(50),
    IN czy_ceny_dom_art VARCHAR(50),
    IN id_wybranego_magazynu DECIMAL(14,0),
    OUT ilosc_rekordow DECIMAL(10,0),
    IN pole_opisu VARCHAR(50),
    IN gdzie_obrazki CHAR(1),
    IN obsluga_jm CHAR(1)
)
BEGIN
    UPDATE TOWARY t
    JOIN MAG_ARTYKUL a ON a.ID_ARTYKULU = t.ID_ARTYKULU
    LEFT JOIN MAG_KATEGORIA_ARTYKULU_TREE kt ON kt.ID_KATEGORII_TREE = a.ID_KATEGORII_TREE
    SET t.ID_CENY = CASE WHEN czy_ceny_dom_art = 'TAK' THEN a.ID_CENY_DOM ELSE CAST(id_ceny_dom AS SIGNED) END
    WHERE a.ID_MAGAZYNU = id_wybranego_magazynu
      AND RT_CzyWKategorii(kategorie_artykulow, id_kategorii, kod_tree, a.ID_KATEGORII, kt.KOD_TREE) = 1;
    SET ilosc_rekordow = ROW_COUNT();
    CALL RT_OdswiezTowary(pole_opisu, obsluga_jm, NULL);
END
GO

-- Offers every article of the warehouse not offered yet (bDodajMagazyn), as
-- SH_InsertArtykulyAdmZKategorii does; the description field and units from parameters 37, 49.
CREATE PROCEDURE SH_InsertArtykulyAdmZMagazynu (
    IN id_wybranego_magazynu DECIMAL(14,0),
    IN id_ceny_dom VARCHAR(50),
    IN czy_ceny_dom_art VARCHAR(50),
    IN gdzie_obrazki CHAR(1),
    OUT ilosc_rekordow DECIMAL(10,0)
)
BEGIN
    CALL SH_InsertArtykulyAdmZKategorii(NULL, 0, '', 'KJ', id_wybranego_magazynu, id_ceny_dom, czy_ceny_dom_art,
        (SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = 37), gdzie_obrazki,
        (SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = 49), ilosc_rekordow);
END
GO

-- Takes every article of the warehouse out of the offer (bUsunMagazyn).
CREATE PROCEDURE SH_DeleteArtykulyAdmZMagazynu (
    IN id_wybranego_magazynu DECIMAL(14,0),
    OUT ilosc_rekordow DECIMAL(10,0)
)
BEGIN
    CALL SH_DeleteArtykulyAdmZKategorii(NULL, 0, '', id_wybranego_magazynu, 'KJ', ilosc_rekordow);
END
GO

-- Synchronisation (bSynch): the warehouse's articles marked in the warehouse program as active in
-- external systems (table ARTYKUL_SYSTEMY_ZEWNETRZNE of the warehouse database baza_mag) become
-- the offer of the warehouse: the others are taken out, the marked ones not offered yet are added
-- as SH_InsertArtykulyAdmZKategorii does. Returns the number of articles offered now.
CREATE PROCEDURE SH_InsertArtykulyAdmWgMaga (
    IN baza_mag VARCHAR(50),
    IN id_ceny_dom VARCHAR(50),
    IN czy_ceny_dom_art VARCHAR(50),
    IN id_wybranego_magazynu DECIMAL(14,0),
    OUT ilosc_rekordow DECIMAL(10,0),
    IN pole_opisu VARCHAR(50),
    IN gdzie_obrazki CHAR(1),
    IN obsluga_jm CHAR(1)
)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS art_zewn;
    CREATE TEMPORARY TABLE art_zewn (ID_ARTYKULU INT NOT NULL PRIMARY KEY);
    PREPARE zewn FROM CONCAT('INSERT INTO art_zewn SELECT s.ID_ARTYKULU FROM `', REPLACE(baza_mag, '`', '``'), '`.ARTYKUL_SYSTEMY_ZEWNETRZNE s');
    EXECUTE zewn;
    DEALLOCATE PREPARE zewn;
    DELETE t FROM TOWARY t
    WHERE t.ID_MAGAZYNU = id_wybranego_magazynu AND NOT EXISTS (SELECT 1 FROM art_zewn z WHERE z.ID_ARTYKULU = t.ID_ARTYKULU);
    DELETE FROM TOWARY_KAT_TREE WHERE NOT EXISTS (SELECT 1 FROM TOWARY t WHERE t.ID_ARTYKULU = TOWARY_KAT_TREE.ID_ARTYKULU);
    INSERT INTO TOWARY (ID_ARTYKULU, ID_MAGAZYNU, ID_CENY, DATA_DODANIA)
    SELECT a.ID_ARTYKULU, a.ID_MAGAZYNU, CASE WHEN czy_ceny_dom_art = 'TAK' THEN a.ID_CENY_DOM ELSE CAST(id_ceny_dom AS SIGNED) END, NOW()
    FROM MAG_ARTYKUL a JOIN art_zewn z ON z.ID_ARTYKULU = a.ID_ARTYKULU
    WHERE a.ID_MAGAZYNU = id_wybranego_magazynu AND NOT EXISTS (SELECT 1 FROM TOWARY t WHERE t.ID_ARTYKULU = a.ID_ARTYKULU);
    DROP TEMPORARY TABLE art_zewn;
    CALL RT_OdswiezTowary(pole_opisu, obsluga_jm, NULL);
    SET ilosc_rekordow = (SELECT COUNT(*) FROM TOWARY t WHERE t.ID_MAGAZYNU = id_wybranego_magazynu);
END
GO

-- Tree nodes an article is shown under: its own (from its warehouse category) and its links.
CREATE PROCEDURE SH_SelectKatTreeDlaArtykulu (
    IN id_artykulu VARCHAR(14)
)
BEGIN
    SELECT kt.KOD_TREE FROM MAG_ARTYKUL a
    JOIN MAG_KATEGORIA_ARTYKULU_TREE kt ON kt.ID_KATEGORII_TREE = a.ID_KATEGORII_TREE
    WHERE a.ID_ARTYKULU = id_artykulu
    UNION
    SELECT k.KOD_TREE FROM TOWARY_KAT_TREE k WHERE k.ID_ARTYKULU = id_artykulu;
END
GO

CREATE PROCEDURE SH_PodlaczArtDoKatTree (
    IN id_artykulu DECIMAL(14,0),
    IN kod_tree VARCHAR(30)
)
BEGIN
    INSERT IGNORE INTO TOWARY_KAT_TREE (ID_ARTYKULU, KOD_TREE) VALUES (id_artykulu, TRIM(kod_tree));
END
GO

CREATE PROCEDURE SH_OdlaczArtOdKatTree (
    IN id_artykulu DECIMAL(14,0),
    IN kod_tree VARCHAR(30)
)
BEGIN
    DELETE FROM TOWARY_KAT_TREE WHERE TOWARY_KAT_TREE.ID_ARTYKULU = id_artykulu AND TOWARY_KAT_TREE.KOD_TREE = TRIM(kod_tree);
END
GO



-- =============================================================================================
-- Area A4: users admin
-- =============================================================================================
--
-- The users admin: the users list (uzytkownicy), a user edited (uzytkownikedycja) and a user added
-- for a client (uzytkownikdodaj). A user's rights are its permission group's (GRUPY_UPRAWNIEN),
-- copied when the group is given. The access data mail reads SH_SelectUserMailAdm.

-- The users with their client and permission group, by surname (the list's first order).
CREATE PROCEDURE SH_SelectUzytkownicy ()
BEGIN
    SELECT u.ID_UZYTKOWNIKA, u.NAZWISKO_U, u.IMIE_U, u.EMAIL_U, u.TELEFON_U, u.CZY_ZABLOKOWANY,
           k.NAZWA_PELNA, k.NIP, g.NAZWA_GRUPY
    FROM UZYTKOWNICY u
    LEFT JOIN KLIENCI k ON k.ID_KLIENTA = u.ID_KLIENTA
    LEFT JOIN GRUPY_UPRAWNIEN g ON g.ID_GRUPY = u.ID_GRUPY
    ORDER BY u.NAZWISKO_U, u.IMIE_U, u.ID_UZYTKOWNIKA;
END
GO

-- One user; ID_KLIENTA 0 for a user without a client (the administrator).
CREATE PROCEDURE RT_SelectUzytkownik (
    IN id_uzytkownika DECIMAL(9,0)
)
BEGIN
    SELECT u.ID_UZYTKOWNIKA, IFNULL(u.ID_KLIENTA, 0) AS ID_KLIENTA, u.ID_GRUPY, u.LOGIN, u.IMIE_U,
           u.NAZWISKO_U, u.EMAIL_U, u.TELEFON_U, u.CZY_MAGAZYNY, u.CZY_STANY, u.CZY_ZAMOWIENIA,
           u.CZY_WSZYSTKIE_ZAMOWIENIA, u.CZY_STAN_REALIZACJI, u.CZY_FAKTURY, u.CZY_ROZRACHUNKI,
           u.CZY_MAILING, u.CZY_ZABLOKOWANY, u.CZY_CENY, u.CZY_WZ, u.CZY_EXPORT_TXT
    FROM UZYTKOWNICY u
    WHERE u.ID_UZYTKOWNIKA = id_uzytkownika;
END
GO

-- The rights of a permission group.
CREATE PROCEDURE SH_SelectUprawnieniaDlaGrupy (
    IN id_grupy DECIMAL(14,0)
)
BEGIN
    SELECT g.CZY_MAGAZYNY, g.CZY_STANY, g.CZY_ZAMOWIENIA, g.CZY_WSZYSTKIE_ZAMOWIENIA,
           g.CZY_STAN_REALIZACJI, g.CZY_FAKTURY, g.CZY_ROZRACHUNKI, g.CZY_MAILING, g.CZY_ZABLOKOWANY,
           g.CZY_CENY, g.CZY_WZ, g.CZY_EXPORT_TXT
    FROM GRUPY_UPRAWNIEN g
    WHERE g.ID_GRUPY = id_grupy;
END
GO

-- Saves a user's data and rights. The rights the edit page does not pass (WZ, export, mailing)
-- are the new group's when the group changes. komunikat: NULL when saved.
CREATE PROCEDURE SH_UpdateUzytkownicy (
    IN id_uzytkownika DECIMAL(9,0),
    IN nazwisko_u VARCHAR(50),
    IN imie_u VARCHAR(30),
    IN email_u VARCHAR(50),
    IN telefon_u VARCHAR(30),
    IN czy_magazyny CHAR(3),
    IN czy_stany CHAR(3),
    IN czy_zamowienia CHAR(3),
    IN czy_faktury CHAR(3),
    IN czy_rozrachunki CHAR(3),
    IN czy_ceny CHAR(3),
    IN czy_zablokowany CHAR(3),
    IN czy_wszystkie_zamowienia CHAR(3),
    IN id_grupy DECIMAL(9,0),
    IN czy_stan_realizacji VARCHAR(3),
    IN id_klienta DECIMAL(9,0),
    OUT komunikat VARCHAR(500)
)
BEGIN
    SET komunikat = NULL;
    IF NOT EXISTS (SELECT 1 FROM UZYTKOWNICY u WHERE u.ID_UZYTKOWNIKA = id_uzytkownika) THEN
        SET komunikat = 'Taki użytkownik nie istnieje.';
    ELSE
        UPDATE UZYTKOWNICY u
        LEFT JOIN GRUPY_UPRAWNIEN g ON g.ID_GRUPY = id_grupy AND IFNULL(u.ID_GRUPY, 0) <> id_grupy
        SET u.NAZWISKO_U = nazwisko_u, u.IMIE_U = imie_u, u.EMAIL_U = email_u, u.TELEFON_U = telefon_u,
            u.CZY_MAGAZYNY = czy_magazyny, u.CZY_STANY = czy_stany, u.CZY_ZAMOWIENIA = czy_zamowienia,
            u.CZY_FAKTURY = czy_faktury, u.CZY_ROZRACHUNKI = czy_rozrachunki, u.CZY_CENY = czy_ceny,
            u.CZY_ZABLOKOWANY = czy_zablokowany, u.CZY_WSZYSTKIE_ZAMOWIENIA = czy_wszystkie_zamowienia,
            u.CZY_STAN_REALIZACJI = czy_stan_realizacji,
            u.CZY_WZ = IFNULL(g.CZY_WZ, u.CZY_WZ), u.CZY_EXPORT_TXT = IFNULL(g.CZY_EXPORT_TXT, u.CZY_EXPORT_TXT),
            u.CZY_MAILING = IFNULL(g.CZY_MAILING, u.CZY_MAILING), u.ID_GRUPY = id_grupy
        WHERE u.ID_UZYTKOWNIKA = id_uzytkownika;
    END IF;
END
GO

-- A user's new login; a login another user has is refused (komunikat, zmiana_ok 0).
CREATE PROCEDURE SH_UpdateUserLogin (
    IN id_uzytkownika DECIMAL(9,0),
    IN new_login VARCHAR(50),
    OUT komunikat VARCHAR(500),
    OUT zmiana_ok TINYINT
)
BEGIN
    IF EXISTS (SELECT 1 FROM UZYTKOWNICY u WHERE u.LOGIN = new_login AND u.ID_UZYTKOWNIKA <> id_uzytkownika) THEN
        SET komunikat = CONCAT('Login ', new_login, ' jest już zajęty przez innego użytkownika.'), zmiana_ok = 0;
    ELSE
        UPDATE UZYTKOWNICY u SET u.LOGIN = new_login WHERE u.ID_UZYTKOWNIKA = id_uzytkownika;
        SET komunikat = NULL, zmiana_ok = 1;
    END IF;
END
GO

-- A new user of a client; its login must be free (else komunikat and id_uzytkownika NULL).
CREATE PROCEDURE SH_InsertUzytkownik (
    IN id_klienta DECIMAL(9,0),
    IN nazwisko_u VARCHAR(50),
    IN imie_u VARCHAR(30),
    IN login VARCHAR(50),
    IN haslo VARCHAR(20),
    IN email_u VARCHAR(50),
    IN telefon_u VARCHAR(30),
    IN id_grupy DECIMAL(9,0),
    IN czy_magazyny CHAR(3),
    IN czy_stany CHAR(3),
    IN czy_zamowienia CHAR(3),
    IN czy_wszystkie_zamowienia CHAR(3),
    IN czy_stan_realizacji CHAR(3),
    IN czy_faktury CHAR(3),
    IN czy_rozrachunki CHAR(3),
    IN czy_ceny CHAR(3),
    IN czy_wz CHAR(3),
    IN czy_export_txt CHAR(3),
    IN czy_zablokowany CHAR(3),
    OUT id_uzytkownika DECIMAL(9,0),
    OUT komunikat VARCHAR(500)
)
BEGIN
    SET id_uzytkownika = NULL, komunikat = NULL;
    IF EXISTS (SELECT 1 FROM UZYTKOWNICY u WHERE u.LOGIN = login) THEN
        SET komunikat = CONCAT('Użytkownik o loginie ', login, ' już istnieje.');
    ELSE
        INSERT INTO UZYTKOWNICY (ID_KLIENTA, ID_GRUPY, LOGIN, HASLO, IMIE_U, NAZWISKO_U, EMAIL_U, TELEFON_U,
            CZY_MAGAZYNY, CZY_STANY, CZY_ZAMOWIENIA, CZY_WSZYSTKIE_ZAMOWIENIA, CZY_STAN_REALIZACJI, CZY_FAKTURY,
            CZY_ROZRACHUNKI, CZY_MAILING, CZY_ZABLOKOWANY, CZY_CENY, CZY_WZ, CZY_EXPORT_TXT)
        SELECT id_klienta, id_grupy, login, haslo, imie_u, nazwisko_u, email_u, telefon_u,
            czy_magazyny, czy_stany, czy_zamowienia, czy_wszystkie_zamowienia, czy_stan_realizacji, czy_faktury,
            czy_rozrachunki, IFNULL((SELECT g.CZY_MAILING FROM GRUPY_UPRAWNIEN g WHERE g.ID_GRUPY = id_grupy), 'NIE'),
            czy_zablokowany, czy_ceny, czy_wz, czy_export_txt;
        SET id_uzytkownika = LAST_INSERT_ID();
    END IF;
END
GO

-- Deletes a user (the administrator, user 1, is kept).
CREATE PROCEDURE SH_DeleteUzytkownicy (
    IN id_uzytkownika DECIMAL(9,0),
    OUT komunikat VARCHAR(500)
)
BEGIN
    DELETE u FROM UZYTKOWNICY u WHERE u.ID_UZYTKOWNIKA = id_uzytkownika AND id_uzytkownika <> 1;
    SET komunikat = CASE WHEN ROW_COUNT() > 0 THEN 'Użytkownik został usunięty.' ELSE 'Nie usunięto użytkownika.' END;
END
GO

-- The access data of a user for the mail: name, login, password and the client's name and NIP
-- ('' without a client).
CREATE PROCEDURE SH_SelectUserMailAdm (
    IN id_uzytkownika DECIMAL(9,0),
    OUT nazwisko_u VARCHAR(50),
    OUT imie_u VARCHAR(30),
    OUT login VARCHAR(50),
    OUT haslo VARCHAR(20),
    OUT nazwa_firmy VARCHAR(200),
    OUT nip VARCHAR(30)
)
BEGIN
    SELECT u.NAZWISKO_U, u.IMIE_U, u.LOGIN, u.HASLO, IFNULL(k.NAZWA_PELNA, IFNULL(k.NAZWA, '')), IFNULL(k.NIP, '')
    INTO nazwisko_u, imie_u, login, haslo, nazwa_firmy, nip
    FROM UZYTKOWNICY u
    LEFT JOIN KLIENCI k ON k.ID_KLIENTA = u.ID_KLIENTA
    WHERE u.ID_UZYTKOWNIKA = id_uzytkownika;
END
GO

-- The clients with their data (the clients admin's list, the client list of a new user).
-- STATUS MAG_ZOMBIE: the client's contractor is gone from the warehouse data; MAG_NIE: a client
-- without a contractor. ILE_DNI_OD_OST_ZAM: days since the contractor's last order in the warehouse
-- (none: 100000, more than the five digits the page's day count takes).
CREATE PROCEDURE SH_SelectKlienci ()
BEGIN
    SELECT k.ID_KLIENTA, k.ID_KONTRAHENTA, k.NAZWA, k.NAZWA_PELNA, k.NIP, k.KOD_POCZTOWY, k.MIEJSCOWOSC,
           k.ULICA_LOKAL, k.ADRES_EMAIL, k.TELEFON, k.ID_GRUPY_KLIENTOW AS ID_GRUPY_KLIENTA,
           CASE WHEN k.ID_KONTRAHENTA IS NULL THEN 'MAG_NIE'
                WHEN m.ID_KONTRAHENTA IS NULL THEN 'MAG_ZOMBIE' ELSE 'OK' END AS STATUS,
           IFNULL(DATEDIFF(NOW(), (SELECT MAX(z.DATA) FROM MAG_ZAMOWIENIE z WHERE z.ID_KONTRAHENTA = k.ID_KONTRAHENTA)), 100000) AS ILE_DNI_OD_OST_ZAM
    FROM KLIENCI k
    LEFT JOIN MAG_KONTRAHENT m ON m.ID_KONTRAHENTA = k.ID_KONTRAHENTA
    ORDER BY k.NAZWA, k.ID_KLIENTA;
END
GO


-- =============================================================================================
-- Area A5: clients, contractors and carts admin
-- =============================================================================================
--
-- The clients admin (klienci.aspx) lists the clients (SH_SelectKlienci), changes their groups and
-- updates them from the warehouse's contractors; the contractors page (kontrahenci.aspx) lists the
-- warehouse's contractors of the company in parameter 11 and makes clients of the chosen ones. Both
-- read the warehouse database itself through the views MAGV_KONTRAHENT (area S2).

-- The warehouse's contractors; ID_KLIENTA, NAZWA_SKLEP and NIP_SKLEP are the shop's client made
-- from the contractor (NULL while there is none).
CREATE PROCEDURE SH_SelectKontrahenci ()
BEGIN
    SELECT m.ID_KONTRAHENTA, k.ID_KLIENTA, k.NAZWA AS NAZWA_SKLEP, m.NAZWA AS NAZWA_MAG, k.NIP AS NIP_SKLEP,
           m.NIP AS NIP_MAG, m.NAZWA_PELNA, m.KOD_POCZTOWY, m.MIEJSCOWOSC, m.ULICA_LOKAL, m.ADRES_EMAIL
    FROM MAGV_KONTRAHENT m
    LEFT JOIN KLIENCI k ON k.ID_KONTRAHENTA = m.ID_KONTRAHENTA
    WHERE m.ID_FIRMY = (SELECT p.WARTOSC_PARAMETRU FROM PARAMETRY p WHERE p.ID_PARAMETRU = 11)
    ORDER BY m.NAZWA, m.ID_KONTRAHENTA;
END
GO

-- Makes a client of the warehouse's contractor, with its data, price level and discount, in the
-- client group of parameter 59 (empty: the first group). A contractor that is a client already is
-- left as it is.
CREATE PROCEDURE SH_InsertKlient (
    IN id_kontrahenta DECIMAL(14,0)
)
BEGIN
    INSERT INTO KLIENCI (ID_KONTRAHENTA, ID_GRUPY_KLIENTOW, ID_CENY, RABAT, NAZWA, NAZWA_PELNA, NIP, KOD_POCZTOWY,
                         MIEJSCOWOSC, ULICA_LOKAL, ADRES_EMAIL, TELEFON)
    SELECT m.ID_KONTRAHENTA,
           IFNULL((SELECT g.ID_GRUPY_KLIENTOW FROM GRUPY_KLIENTOW g JOIN PARAMETRY p ON p.ID_PARAMETRU = 59
                   WHERE CAST(g.ID_GRUPY_KLIENTOW AS CHAR) = p.WARTOSC_PARAMETRU),
                  (SELECT MIN(g.ID_GRUPY_KLIENTOW) FROM GRUPY_KLIENTOW g)),
           m.ID_CENY, m.RABAT, m.NAZWA, m.NAZWA_PELNA, m.NIP, m.KOD_POCZTOWY, m.MIEJSCOWOSC, m.ULICA_LOKAL,
           m.ADRES_EMAIL, m.TELEFON
    FROM MAGV_KONTRAHENT m
    WHERE m.ID_KONTRAHENTA = id_kontrahenta
      AND NOT EXISTS (SELECT 1 FROM KLIENCI k WHERE k.ID_KONTRAHENTA = m.ID_KONTRAHENTA);
END
GO

-- Gives the client another client group.
CREATE PROCEDURE SH_UpdateKlient (
    IN id_klienta DECIMAL(14,0),
    IN id_grupy_klienta DECIMAL(14,0)
)
BEGIN
    UPDATE KLIENCI k SET k.ID_GRUPY_KLIENTOW = id_grupy_klienta WHERE k.ID_KLIENTA = id_klienta;
END
GO

-- Copies the contractors' current data, price levels and discounts to their clients.
CREATE PROCEDURE SH_UpdateKlienciWgMaga ()
BEGIN
    UPDATE KLIENCI k
    JOIN MAGV_KONTRAHENT m ON m.ID_KONTRAHENTA = k.ID_KONTRAHENTA
    SET k.NAZWA = m.NAZWA, k.NAZWA_PELNA = m.NAZWA_PELNA, k.NIP = m.NIP, k.KOD_POCZTOWY = m.KOD_POCZTOWY,
        k.MIEJSCOWOSC = m.MIEJSCOWOSC, k.ULICA_LOKAL = m.ULICA_LOKAL, k.ADRES_EMAIL = m.ADRES_EMAIL,
        k.TELEFON = m.TELEFON, k.ID_CENY = m.ID_CENY, k.RABAT = m.RABAT;
END
GO

-- Deletes a client that no user belongs to; the message says what was done.
CREATE PROCEDURE SH_DeleteKlient (
    IN id_klienta DECIMAL(14,0),
    OUT komunikat VARCHAR(500)
)
BEGIN
    IF EXISTS (SELECT 1 FROM UZYTKOWNICY u WHERE u.ID_KLIENTA = id_klienta) THEN
        SET komunikat = 'Nie można usunąć klienta, do którego należą użytkownicy. Najpierw usuń jego użytkowników.';
    ELSE
        DELETE FROM KLIENCI WHERE KLIENCI.ID_KLIENTA = id_klienta;
        SET komunikat = 'Klient został usunięty';
    END IF;
END
GO

-- The head of cart id_koszyka for the carts admin (koszyki.aspx): when it was made, whose it is
-- (as the carts report names it, SH_SelectKoszykiAdm; NULL: nobody signed in) and its status.
CREATE PROCEDURE SH_SelectParamKoszykaAdm (
    IN id_koszyka DECIMAL(14,0)
)
BEGIN
    SELECT k.ID_KOSZYKA, k.DATA_UTWORZENIA AS UTWORZONY,
           IFNULL(IFNULL(c.NAZWA, t.NAZWA_PELNA), IF(k.ID_UZYTKOWNIKA IS NULL, NULL, RT_NazwaUzytkownika(k.ID_UZYTKOWNIKA))) AS KLIENT,
           k.STATUS
    FROM KOSZYKI k
    LEFT JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = k.ID_UZYTKOWNIKA
    LEFT JOIN KLIENCI c ON c.ID_KLIENTA = u.ID_KLIENTA
    LEFT JOIN KLIENCI_TYMCZ t ON t.ID_KLIENTA_TYMCZ = k.ID_KLIENTA_TYMCZ
    WHERE k.ID_KOSZYKA = id_koszyka;
END
GO


-- =============================================================================================
-- Area A6: reports and events
-- =============================================================================================

-- Event definitions: the events the shop logs (ZDARZENIA.ID_DEFINICJI_ZDARZENIA), each with the
-- address its notification mail goes to (Email.Send); an empty address sends none. The pages log
-- 1-11 and mail events 7 and 8.
CREATE TABLE DEFINICJE_ZDARZEN (
    ID_DEFINICJI_ZDARZENIA INT NOT NULL PRIMARY KEY,
    NAZWA_ZDARZENIA VARCHAR(100) NOT NULL,
    ADRES_EMAIL VARCHAR(100) NOT NULL DEFAULT ''
)
GO

INSERT INTO DEFINICJE_ZDARZEN (ID_DEFINICJI_ZDARZENIA, NAZWA_ZDARZENIA) VALUES
(1, 'Logowanie użytkownika'),
(2, 'Wylogowanie użytkownika'),
(3, 'Otwarcie koszyka'),
(4, 'Opróżnienie koszyka'),
(5, 'Wprowadzenie danych klienta'),
(6, 'Zatwierdzenie koszyka'),
(7, 'Wysłanie zamówienia'),
(8, 'Założenie konta użytkownika'),
(9, 'Powrót do sklepu'),
(10, 'Przywrócenie niepotwierdzonego koszyka'),
(11, 'Niepotwierdzone pozycje w koszyku')
GO

CREATE PROCEDURE SH_SelectDefinicjeZdarzen ()
BEGIN
    SELECT d.ID_DEFINICJI_ZDARZENIA, d.NAZWA_ZDARZENIA, d.ADRES_EMAIL
    FROM DEFINICJE_ZDARZEN d
    ORDER BY d.ID_DEFINICJI_ZDARZENIA;
END
GO

CREATE PROCEDURE SH_UpdateDefinicjeZdarzen (
    IN id_definicji_zdarzenia DECIMAL(14,0),
    IN adres_email VARCHAR(100)
)
BEGIN
    UPDATE DEFINICJE_ZDARZEN d SET d.ADRES_EMAIL = IFNULL(TRIM(adres_email), '')
    WHERE d.ID_DEFINICJI_ZDARZENIA = id_definicji_zdarzenia;
END
GO

-- The notification address of an event ('' when it sends none).
CREATE PROCEDURE SH_SelectEmailZdarzenia (
    IN id_definicji_zdarzenia DECIMAL(9,0),
    OUT adres_email VARCHAR(100)
)
BEGIN
    SET adres_email = IFNULL((SELECT d.ADRES_EMAIL FROM DEFINICJE_ZDARZEN d
                              WHERE d.ID_DEFINICJI_ZDARZENIA = id_definicji_zdarzenia), '');
END
GO

-- A session's user as the reports show it: first name and surname, Gość for a visitor.
CREATE FUNCTION RT_NazwaUzytkownika (id_uzytkownika INT) RETURNS VARCHAR(81)
RETURN IF(id_uzytkownika IS NULL, 'Gość',
          IFNULL((SELECT TRIM(CONCAT(IFNULL(u.IMIE_U, ''), ' ', IFNULL(u.NAZWISKO_U, '')))
                  FROM UZYTKOWNICY u WHERE u.ID_UZYTKOWNIKA = id_uzytkownika), ''))
GO

-- The event log (table 0, newest first; DATA_N the day counted from 1800-12-28, as the page's
-- date filter counts) and the event names for its filter (table 1, with Wszystkie zdarzenia).
-- Events carry no article, so ID_MAGAZYNU and INDEKS_KATALOGOWY stay empty.
CREATE PROCEDURE SH_SelectZdarzenia ()
BEGIN
    SELECT z.CZAS, IFNULL(z.ID_SESJI, '') AS ID_SESJI, z.ID_KOSZYKA, CAST(NULL AS SIGNED) AS ID_MAGAZYNU,
           IFNULL(d.NAZWA_ZDARZENIA, CAST(z.ID_DEFINICJI_ZDARZENIA AS CHAR)) AS NAZWA_ZDARZENIA,
           CAST(NULL AS CHAR(20)) AS INDEKS_KATALOGOWY, RT_NazwaUzytkownika(z.ID_UZYTKOWNIKA) AS UZYTKOWNIK,
           DATEDIFF(z.CZAS, '1800-12-28') AS DATA_N
    FROM ZDARZENIA z
    LEFT JOIN DEFINICJE_ZDARZEN d ON d.ID_DEFINICJI_ZDARZENIA = z.ID_DEFINICJI_ZDARZENIA
    ORDER BY z.CZAS DESC, z.ID_ZDARZENIA DESC;
    SELECT 0 AS ID_DEFINICJI_ZDARZENIA, 'Wszystkie zdarzenia' AS NAZWA_ZDARZENIA
    UNION ALL
    SELECT d.ID_DEFINICJI_ZDARZENIA, d.NAZWA_ZDARZENIA FROM DEFINICJE_ZDARZEN d
    ORDER BY 1;
END
GO

-- The reports of ~/Admin/zestawienia.aspx in the order of the list (the page opens on the active
-- sessions, 3).
CREATE PROCEDURE SH_SelectZestawienia ()
BEGIN
    SELECT 3 AS ID_ZESTAWIENIA, 'Aktywne sesje' AS NAZWA_ZESTAWIENIA
    UNION ALL SELECT 4, 'Historia sesji'
    UNION ALL SELECT 5, 'Aktywność użytkowników'
    UNION ALL SELECT 2, 'Zamówienia'
    UNION ALL SELECT 6, 'Koszyki'
    UNION ALL SELECT 7, 'Klikalność artykułów'
    UNION ALL SELECT 1, 'Statystyka ilościowa artykułów';
END
GO

-- Sessions as the session reports show them, with the numbers of the orders sent from them;
-- czy_sesje_lokalne NIE (parameter 53) leaves out the sessions from this machine's addresses.
-- AKTYWNA TAK while the session has not ended.
CREATE PROCEDURE RT_Sesje (
    IN czy_sesje_lokalne VARCHAR(50)
)
BEGIN
    SELECT s.DATA_SESJI, IFNULL(s.NUMER_IP, '') AS NUMER_IP, s.ID_SESJI,
           RT_NazwaUzytkownika(s.ID_UZYTKOWNIKA) AS UZYTKOWNIK, IFNULL(k.NAZWA, '') AS FIRMA,
           IFNULL((SELECT GROUP_CONCAT(z.NUMER ORDER BY z.ID_ZAMOWIENIA SEPARATOR ', ') FROM ZAMOWIENIA z
                   JOIN KOSZYKI k2 ON k2.ID_KOSZYKA = z.ID_KOSZYKA WHERE k2.ID_SESJI = s.ID_SESJI), '') AS NUMER_ZAM,
           IF(s.DATA_ZAKONCZENIA IS NULL, 'TAK', 'NIE') AS AKTYWNA,
           DATEDIFF(s.DATA_SESJI, '1800-12-28') AS DATA_N, s.ID_UZYTKOWNIKA
    FROM SESJE s
    LEFT JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = s.ID_UZYTKOWNIKA
    LEFT JOIN KLIENCI k ON k.ID_KLIENTA = u.ID_KLIENTA
    WHERE IFNULL(czy_sesje_lokalne, 'TAK') <> 'NIE'
       OR NOT (IFNULL(s.NUMER_IP, '') LIKE '127.%' OR s.NUMER_IP = '::1')
    ORDER BY s.DATA_SESJI DESC;
END
GO

CREATE PROCEDURE SH_SelectHistoriaSesji (
    IN czy_sesje_lokalne VARCHAR(50)
)
BEGIN
    CALL RT_Sesje(czy_sesje_lokalne);
END
GO

CREATE PROCEDURE SH_SelectAktywneSesje (
    IN czy_sesje_lokalne VARCHAR(50)
)
BEGIN
    SELECT s.DATA_SESJI, IFNULL(s.NUMER_IP, '') AS NUMER_IP,
           RT_NazwaUzytkownika(s.ID_UZYTKOWNIKA) AS UZYTKOWNIK, IFNULL(k.NAZWA, '') AS FIRMA
    FROM SESJE s
    LEFT JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = s.ID_UZYTKOWNIKA
    LEFT JOIN KLIENCI k ON k.ID_KLIENTA = u.ID_KLIENTA
    WHERE s.DATA_ZAKONCZENIA IS NULL
      AND (IFNULL(czy_sesje_lokalne, 'TAK') <> 'NIE'
           OR NOT (IFNULL(s.NUMER_IP, '') LIKE '127.%' OR s.NUMER_IP = '::1'))
    ORDER BY s.DATA_SESJI DESC;
END
GO

-- Signed-in users' sessions: their number, the first and the last.
CREATE PROCEDURE SH_SelectAktywnoscUzytkownikow (
    IN czy_sesje_lokalne VARCHAR(50)
)
BEGIN
    SELECT RT_NazwaUzytkownika(s.ID_UZYTKOWNIKA) AS UZYTKOWNIK, IFNULL(MAX(k.NAZWA), '') AS FIRMA,
           COUNT(*) AS ILOSC_SESJI, MIN(s.DATA_SESJI) AS PIERWSZE, MAX(s.DATA_SESJI) AS OSTATNIE
    FROM SESJE s
    JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = s.ID_UZYTKOWNIKA
    LEFT JOIN KLIENCI k ON k.ID_KLIENTA = u.ID_KLIENTA
    WHERE IFNULL(czy_sesje_lokalne, 'TAK') <> 'NIE'
       OR NOT (IFNULL(s.NUMER_IP, '') LIKE '127.%' OR s.NUMER_IP = '::1')
    GROUP BY s.ID_UZYTKOWNIKA
    ORDER BY COUNT(*) DESC;
END
GO

-- Deletes the ended sessions begun before the date; active sessions stay.
CREATE PROCEDURE SH_DeleteHistoriaSesji (
    IN data DATETIME,
    OUT komunikat VARCHAR(500)
)
BEGIN
    DELETE s FROM SESJE s WHERE s.DATA_SESJI < data AND s.DATA_ZAKONCZENIA IS NOT NULL;
    SET komunikat = CONCAT('Usunięto sesji: ', ROW_COUNT());
END
GO

-- Articles per warehouse of the company: in the warehouse, offered in the shop, and of those in
-- promotion, new, with a picture, with a description, with both.
CREATE PROCEDURE SH_StatArtykuly (
    IN baza_mag VARCHAR(50),
    IN id_firmy VARCHAR(50),
    IN pole_opisu VARCHAR(50)
)
BEGIN
    SELECT m.NAZWA AS NAZWA_MAGAZYNU,
           (SELECT COUNT(*) FROM MAG_ARTYKUL a WHERE a.ID_MAGAZYNU = m.ID_MAGAZYNU) AS MAG,
           COUNT(t.ID_ARTYKULU) AS PODLACZONE,
           IFNULL(SUM(t.CZY_PROMOCJA = 1), 0) AS PROMO,
           IFNULL(SUM(t.CZY_NOWOSC = 1), 0) AS NOWOSC,
           IFNULL(SUM(t.JEST_ZDJECIE > 0), 0) AS FOTO,
           IFNULL(SUM(t.JEST_OPIS = 1), 0) AS OPIS,
           IFNULL(SUM(t.JEST_ZDJECIE > 0 AND t.JEST_OPIS = 1), 0) AS FOTO_OPIS
    FROM MAG_MAGAZYN m
    LEFT JOIN TOWARY t ON t.ID_MAGAZYNU = m.ID_MAGAZYNU
    WHERE id_firmy IS NULL OR id_firmy = '' OR m.ID_FIRMY = id_firmy
    GROUP BY m.ID_MAGAZYNU, m.NAZWA
    ORDER BY m.NAZWA;
END
GO


-- Carts (area S5's KOSZYKI) for the carts report, with the number of the order made of each:
-- UTWORZONY_N the day of creation counted from 1800-12-28, POTWIERDZONY_N the day of confirmation
-- (NULL while open), AKTYWNY TAK while the cart's session goes on; the customer's price and
-- discount switches for the resent mail.
CREATE PROCEDURE SH_SelectKoszykiAdm ()
BEGIN
    SELECT k.ID_KOSZYKA, IFNULL((SELECT MAX(z.NUMER) FROM ZAMOWIENIA z WHERE z.ID_KOSZYKA = k.ID_KOSZYKA), '') AS NUMER,
           k.ID_SESJI, k.DATA_UTWORZENIA AS UTWORZONY,
           IFNULL(IFNULL(t.ADRES_EMAIL, u.EMAIL_U), '') AS EMAIL_WYS,
           IFNULL(IFNULL(c.NAZWA, NULLIF(t.NAZWA_PELNA, '')), RT_NazwaUzytkownika(k.ID_UZYTKOWNIKA)) AS KLIENT,
           k.WARTOSC_BRUTTO AS WARTOSC, k.STATUS,
           DATEDIFF(k.DATA_UTWORZENIA, '1800-12-28') AS UTWORZONY_N,
           DATEDIFF(k.DATA_ZATWIERDZENIA, '1800-12-28') AS POTWIERDZONY_N,
           IFNULL(u.CZY_CENY, 'TAK') AS CZY_CENY, IFNULL(g.CZY_POKAZYWAC_RABAT, 'NIE') AS CZY_POKAZYWAC_RABAT,
           IF(EXISTS (SELECT 1 FROM SESJE s WHERE s.ID_SESJI = k.ID_SESJI AND s.DATA_ZAKONCZENIA IS NULL), 'TAK', 'NIE') AS AKTYWNY
    FROM KOSZYKI k
    LEFT JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = k.ID_UZYTKOWNIKA
    LEFT JOIN KLIENCI c ON c.ID_KLIENTA = u.ID_KLIENTA
    LEFT JOIN GRUPY_KLIENTOW g ON g.ID_GRUPY_KLIENTOW = c.ID_GRUPY_KLIENTOW
    LEFT JOIN KLIENCI_TYMCZ t ON t.ID_KLIENTA_TYMCZ = k.ID_KLIENTA_TYMCZ
    ORDER BY k.DATA_UTWORZENIA DESC, k.ID_KOSZYKA DESC;
END
GO

-- The carts report's status filter.
CREATE PROCEDURE SH_SelectStatusKoszyka ()
BEGIN
    SELECT 'wszystkie' AS STATUS
    UNION ALL SELECT 'otwarty' UNION ALL SELECT 'zatwierdzony' UNION ALL SELECT 'autoryzowany';
END
GO

CREATE PROCEDURE SH_DeleteKoszykAdm (
    IN id_koszyka DECIMAL(12,0)
)
BEGIN
    DELETE p FROM POZYCJE_KOSZYKA p WHERE p.ID_KOSZYKA = id_koszyka;
    DELETE k FROM KOSZYKI k WHERE k.ID_KOSZYKA = id_koszyka;
END
GO

-- Deletes the carts made before the date whose session has ended, with their lines.
CREATE PROCEDURE SH_DeleteKoszykiAdm (
    IN data DATETIME,
    OUT komunikat VARCHAR(500)
)
BEGIN
    CREATE TEMPORARY TABLE TMP_KOSZYKI_DO_USUNIECIA AS
        SELECT k.ID_KOSZYKA FROM KOSZYKI k
        WHERE k.DATA_UTWORZENIA < data
          AND NOT EXISTS (SELECT 1 FROM SESJE s WHERE s.ID_SESJI = k.ID_SESJI AND s.DATA_ZAKONCZENIA IS NULL);
    DELETE p FROM POZYCJE_KOSZYKA p WHERE p.ID_KOSZYKA IN (SELECT x.ID_KOSZYKA FROM TMP_KOSZYKI_DO_USUNIECIA x);
    DELETE k FROM KOSZYKI k WHERE k.ID_KOSZYKA IN (SELECT x.ID_KOSZYKA FROM TMP_KOSZYKI_DO_USUNIECIA x);
    SET komunikat = CONCAT('Usunięto koszyków: ', ROW_COUNT());
    DROP TEMPORARY TABLE TMP_KOSZYKI_DO_USUNIECIA;
END
GO

-- Article clicks: how often each article was put into a cart (its cart lines) between the days
-- data_pocz and data_konc counted from 1800-12-28, the first and the last time.
CREATE PROCEDURE SH_SelectKlikalnoscArtykulow (
    IN data_pocz INT,
    IN data_konc INT
)
BEGIN
    SELECT t.ID_ARTYKULU, IFNULL(t.INDEKS_KATALOGOWY, '') AS INDEKS_KATALOGOWY, IFNULL(t.NAZWA, '') AS NAZWA,
           CAST(t.ID_MAGAZYNU AS CHAR) AS ID_MAGAZYNU, MIN(p.DATA_DODANIA) AS MIN_CZAS, MAX(p.DATA_DODANIA) AS MAX_CZAS,
           COUNT(*) AS KLIKNIECIA
    FROM POZYCJE_KOSZYKA p
    JOIN TOWARY t ON t.ID_ARTYKULU = p.ID_ARTYKULU
    WHERE DATEDIFF(p.DATA_DODANIA, '1800-12-28') BETWEEN data_pocz AND data_konc
    GROUP BY t.ID_ARTYKULU, t.INDEKS_KATALOGOWY, t.NAZWA, t.ID_MAGAZYNU
    ORDER BY COUNT(*) DESC;
END
GO

-- The orders report: the orders the shop recorded (ZAMOWIENIA), newest first, with the warehouse
-- order's gross value and state of realisation (the cart's value while it has none), DATA_N the
-- day counted from 1800-12-28 as the page's date filter counts; table 1 the states for its filter,
-- wszystkie first.
CREATE PROCEDURE SH_SelectZamowieniaAdm (
    IN baza_mag VARCHAR(50)
)
BEGIN
    SELECT z.ID_ZAMOWIENIA AS id_zamowienia, z.DATA AS data, z.NUMER AS numer,
           RT_NazwaUzytkownika(z.ID_UZYTKOWNIKA) AS uzytkownik, IFNULL(IFNULL(c.NAZWA, mk.NAZWA), '') AS klient,
           IFNULL(m.WARTOSC_BRUTTO, k.WARTOSC_BRUTTO) AS wartosc_brutto, IFNULL(m.STAN_REALIZ, '') AS stan_realiz,
           DATEDIFF(z.DATA, '1800-12-28') AS DATA_N
    FROM ZAMOWIENIA z
    LEFT JOIN KOSZYKI k ON k.ID_KOSZYKA = z.ID_KOSZYKA
    LEFT JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = z.ID_UZYTKOWNIKA
    LEFT JOIN KLIENCI c ON c.ID_KLIENTA = u.ID_KLIENTA
    LEFT JOIN MAG_ZAMOWIENIE m ON m.ID_ZAMOWIENIA = z.ID_ZAMOWIENIA_MAG
    LEFT JOIN MAG_KONTRAHENT mk ON mk.ID_KONTRAHENTA = m.ID_KONTRAHENTA
    ORDER BY z.DATA DESC, z.ID_ZAMOWIENIA DESC;
    SELECT x.stan_realiz FROM (SELECT 'wszystkie' AS stan_realiz, 0 AS kolejnosc
                               UNION SELECT DISTINCT m.STAN_REALIZ, 1 FROM MAG_ZAMOWIENIE m) x
    ORDER BY x.kolejnosc, x.stan_realiz;
END
GO

-- Deletes the shop's records of the orders made before the date (the warehouse keeps its orders).
CREATE PROCEDURE SH_DeleteZamowienia (
    IN data DATETIME,
    OUT komunikat VARCHAR(500)
)
BEGIN
    DELETE z FROM ZAMOWIENIA z WHERE z.DATA < data;
    SET komunikat = CONCAT('Usunięto zamówień: ', ROW_COUNT());
END
GO

CREATE PROCEDURE SH_DeleteZamowienie (
    IN id_zamowienia DECIMAL(12,0)
)
BEGIN
    DELETE z FROM ZAMOWIENIA z WHERE z.ID_ZAMOWIENIA = id_zamowienia;
END
GO

-- =============================================================================================
-- Area A7: licence and technical admin
-- =============================================================================================


-- Licence page: stores the licence data typed in (one row); the activation code is checked by the
-- application against the key computed from the other columns.
CREATE PROCEDURE SH_UpdateLicencja (
    IN nr_licencji CHAR(6),
    IN kod_instalacyjny CHAR(14),
    IN nip VARCHAR(13),
    IN adres_email VARCHAR(50),
    IN kod_aktywacyjny CHAR(19)
)
BEGIN
    UPDATE LICENCJA l
    SET l.NR_LICENCJI = nr_licencji, l.KOD_INSTALACYJNY = kod_instalacyjny, l.NIP = nip,
        l.ADRES_EMAIL = adres_email, l.KOD_AKTYWACYJNY = kod_aktywacyjny;
END
GO

-- Technical page "przywróć": every configuration parameter gets its default value back.
CREATE PROCEDURE SH_PrzywrocUstawieniaDomyslne ()
BEGIN
    UPDATE PARAMETRY p SET p.WARTOSC_PARAMETRU = p.WARTOSC_PARAMETRU_DEFAULT;
END
GO

-- Technical page "czyść bazę": removes the shop's data that came from or refers to the warehouse
-- database (the copies, the offered articles, their tree links and price lists, the carts, the
-- temporary clients and the shop's orders, the clients and their users, sessions and events) and detaches the warehouse database: no replication job, no
-- MAGV_ views, no BAZA_MAG. Settings, definitions, the administrators and the licence stay. The
-- page then clears the setting bazamag.
CREATE PROCEDURE SH_BazaCzysc ()
BEGIN
    DECLARE tabele VARCHAR(1000) DEFAULT 'MAG_MAGAZYN,MAG_CENA,MAG_JEDNOSTKA,MAG_KATEGORIA_ARTYKULU,MAG_KATEGORIA_ARTYKULU_TREE,MAG_ARTYKUL,MAG_JEDNOSTKA_ARTYKULU,MAG_CENA_ARTYKULU,MAG_PROMOCJA,MAG_ZAMIENNIK,MAG_ARTYKUL_POWIAZANY,MAG_ZDJECIE_ARTYKULU,MAG_GRUPA_KONTRAHENTOW,MAG_KLASYFIKACJA_KONTRAHENTOW,MAG_KONTRAHENT,MAG_CENNIK_INDYWIDUALNY,MAG_ZAMOWIENIE,MAG_POZYCJA_ZAMOWIENIA,MAG_DOKUMENT_HANDLOWY,MAG_POZYCJA_DOKUMENTU_HANDLOWEGO,MAG_ZAPLATA,MAG_DOKUMENT_MAGAZYNOWY,MAG_POZYCJA_DOKUMENTU_MAGAZYNOWEGO,TOWARY,TOWARY_KAT_TREE,CENNIKI_INDYWIDUALNE,POZYCJE_KOSZYKA,KOSZYKI,KLIENCI_TYMCZ,ZAMOWIENIA,KLIENCI,ZDARZENIA,SESJE';
    DECLARE tabela VARCHAR(64);
    DECLARE polecenie VARCHAR(200);
    DROP EVENT IF EXISTS REPLIKACJA;
    DROP EVENT IF EXISTS REPLIKACJA_PELNA;
    DELETE u FROM UZYTKOWNICY u WHERE u.ID_KLIENTA IS NOT NULL;
    WHILE tabele <> '' DO
        SET tabela = SUBSTRING_INDEX(tabele, ',', 1);
        SET tabele = SUBSTRING(tabele, LENGTH(tabela) + 2);
        SET polecenie = CONCAT('DELETE FROM ', tabela);
        PREPARE czysc FROM polecenie;
        EXECUTE czysc;
        DEALLOCATE PREPARE czysc;
    END WHILE;
    SET tabela = (SELECT MIN(v.TABLE_NAME) FROM information_schema.VIEWS v WHERE v.TABLE_SCHEMA = DATABASE() AND v.TABLE_NAME LIKE 'magv\_%');
    WHILE tabela IS NOT NULL DO
        SET polecenie = CONCAT('DROP VIEW ', tabela);
        PREPARE czysc FROM polecenie;
        EXECUTE czysc;
        DEALLOCATE PREPARE czysc;
        SET tabela = (SELECT MIN(v.TABLE_NAME) FROM information_schema.VIEWS v WHERE v.TABLE_SCHEMA = DATABASE() AND v.TABLE_NAME LIKE 'magv\_%');
    END WHILE;
    UPDATE BAZA_MAG b SET b.BAZA_MAG = NULL;
    UPDATE REPLIKACJA_STAN r SET r.BAZA_MAG = NULL, r.POCZATEK = NULL, r.KONIEC = NULL, r.STATUS = NULL, r.BLAD = NULL;
END
GO
