-- The program's operators: password, the visibility of the grid's columns Nazwa, Dostepne,
-- DostepneTN, Cena, Magazyn and EAN (1 shown, 0 hidden) and the warehouse symbol searched when
-- the Magazyn column is hidden. ADMIN sees every column.
CREATE TABLE dbo.JK_Operatorzy (
    Operator varchar(30) NOT NULL PRIMARY KEY,
    Haslo varchar(50) NOT NULL,
    Nazwa int NOT NULL DEFAULT 1,
    Dostepne int NOT NULL DEFAULT 1,
    DostepneTN int NOT NULL DEFAULT 1,
    Cena int NOT NULL DEFAULT 1,
    Magazyn int NOT NULL DEFAULT 1,
    EAN int NOT NULL DEFAULT 1,
    Mag_Symbol varchar(30) NULL
);
INSERT INTO dbo.JK_Operatorzy (Operator, Haslo) VALUES ('ADMIN', 'ADMIN');
