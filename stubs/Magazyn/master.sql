-- WAPRODBREG: a STAND-IN for the register of databases that the warehouse (ERP) program, an
-- outside host program, keeps in master: one row per database of that program, PRGKOD 3 marking
-- a warehouse database. The master objects tool (005) checks it
-- (SELECT DBNAZWA FROM master.dbo.WAPRODBREG WHERE PRGKOD=3). Run it in the database master,
-- batches split on GO lines; it may run again and again.

CREATE TABLE IF NOT EXISTS WAPRODBREG (
    PRGKOD INT NOT NULL,
    DBNAZWA VARCHAR(128) NOT NULL,
    PRIMARY KEY (PRGKOD, DBNAZWA)
)
GO

INSERT IGNORE INTO WAPRODBREG (PRGKOD, DBNAZWA) VALUES (3, 'MAGAZYN')
GO
