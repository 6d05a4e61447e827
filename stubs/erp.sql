-- STAND-IN: PostgreSQL replacement for the ERP's SQL Server database, which cannot be had here.
-- It holds only the CDN tables and columns that the program's SQL reads, a sys.objects view and
-- object_id() for the program's existence checks, PL/pgSQL versions of the program's four dbo
-- functions, and a little sample data.
CREATE SCHEMA cdn;
CREATE SCHEMA dbo;
CREATE SCHEMA sys;

CREATE TABLE cdn.Magazyny (Mag_MagId int PRIMARY KEY, Mag_Symbol varchar(30) NOT NULL);
CREATE TABLE cdn.Towary (Twr_TwrId int PRIMARY KEY, Twr_Kod varchar(30) NOT NULL, Twr_Nazwa varchar(250) NOT NULL,
    Twr_EAN varchar(30), Twr_TwCNumer int NOT NULL DEFAULT 1);
CREATE TABLE cdn.TwrIlosci (TwI_TwrId int NOT NULL, TwI_MagId int NOT NULL, TwI_Data timestamp NOT NULL,
    TwI_Ilosc numeric(15,4) NOT NULL DEFAULT 0, TwI_Rezerwacje numeric(15,4) NOT NULL DEFAULT 0,
    TwI_Braki numeric(15,4) NOT NULL DEFAULT 0, TwI_Zamowienia numeric(15,4) NOT NULL DEFAULT 0);
CREATE TABLE cdn.TwrCeny (TwC_TwrID int NOT NULL, TwC_TwCNumer int NOT NULL, TwC_Wartosc numeric(15,2) NOT NULL,
    TwC_Waluta varchar(10) NOT NULL);
CREATE TABLE cdn.TwrJezykObcy (TwrJ_TwrID int NOT NULL, TwrJ_JezykID int NOT NULL, TwrJ_Nazwa varchar(250) NOT NULL);

-- Every function in schema dbo, listed as a table-valued function (type TF).
CREATE VIEW sys.objects AS
    SELECT p.oid::int AS object_id, p.proname::text AS name, 'TF'::text AS type
    FROM pg_proc p JOIN pg_namespace n ON n.oid = p.pronamespace WHERE n.nspname = 'dbo';
CREATE FUNCTION object_id(nazwa text) RETURNS int LANGUAGE sql STABLE AS
    $$ SELECT to_regproc(lower(replace(replace(nazwa, '[', ''), ']', '')))::oid::int $$;

-- Availability (quantity less reservations) from the newest stock row on or before p_data, per
-- product and warehouse; JK_Szukaj truncates it to whole units, as the T-SQL's int columns do.
CREATE FUNCTION dbo.JK_Dostepne_not_MAG(p_data varchar, p_mag_id int)
RETURNS TABLE (Twr_TwrId int, Mag_MagId int, Twr_Kod varchar, TwI_Dostepne numeric, Mag_Symbol varchar)
LANGUAGE sql STABLE AS $$
    SELECT t.Twr_TwrId, m.Mag_MagId, t.Twr_Kod, i.TwI_Ilosc - i.TwI_Rezerwacje, m.Mag_Symbol
    FROM cdn.TwrIlosci i
    JOIN (SELECT TwI_TwrId, TwI_MagId, max(TwI_Data) AS ost FROM cdn.TwrIlosci
          WHERE TwI_Data <= p_data::timestamp GROUP BY TwI_TwrId, TwI_MagId) o
      ON o.TwI_TwrId = i.TwI_TwrId AND o.TwI_MagId = i.TwI_MagId AND o.ost = i.TwI_Data
    JOIN cdn.Magazyny m ON m.Mag_MagId = i.TwI_MagId JOIN cdn.Towary t ON t.Twr_TwrId = i.TwI_TwrId
    WHERE m.Mag_MagId <> p_mag_id $$;

CREATE FUNCTION dbo.JK_Dostepne_MAG(p_data varchar, p_mag_id int)
RETURNS TABLE (Twr_TwrId int, Mag_MagId int, Twr_Kod varchar, TwI_Dostepne numeric, Mag_Symbol varchar)
LANGUAGE sql STABLE AS $$
    SELECT * FROM dbo.JK_Dostepne_not_MAG(p_data, -1) WHERE Mag_MagId = p_mag_id $$;

-- Both searches: code or EAN LIKE the pattern, the foreign name or else the Polish one, the price
-- as text with a decimal comma and the currency, rows at zero dropped when p_dostepne is 1, and
-- above 20 rows only the first p_procent percent, rounded up. A NULL p_magazyn searches every
-- warehouse, any other only the one with that symbol.
CREATE FUNCTION dbo.JK_Szukaj(p_kod varchar, p_data varchar, p_jezyk int, p_procent int, p_dostepne int, p_magazyn varchar)
RETURNS TABLE (TwI_Dostepne int, KOD varchar, MAGAZYN varchar, NAZWA varchar, EAN varchar, Cena varchar)
LANGUAGE plpgsql STABLE AS $$
#variable_conflict use_column
BEGIN
    RETURN QUERY
    WITH w AS (
        SELECT trunc(d.TwI_Dostepne)::int AS dost, d.Twr_Kod AS kod, d.Mag_Symbol AS mag,
            coalesce((SELECT j.TwrJ_Nazwa FROM cdn.TwrJezykObcy j WHERE j.TwrJ_JezykID = p_jezyk AND j.TwrJ_TwrID = t.Twr_TwrId), t.Twr_Nazwa) AS nazwa,
            t.Twr_EAN AS ean, (replace(c.TwC_Wartosc::text, '.', ',') || ' ' || c.TwC_Waluta)::varchar AS cena,
            row_number() OVER (ORDER BY d.Twr_Kod, t.Twr_EAN) AS nr, count(*) OVER () AS ile
        FROM (SELECT * FROM dbo.JK_Dostepne_not_MAG(trim(p_data), 0) WHERE p_magazyn IS NULL
              UNION ALL
              SELECT * FROM dbo.JK_Dostepne_MAG(trim(p_data), (SELECT m.Mag_MagId FROM cdn.Magazyny m WHERE m.Mag_Symbol = p_magazyn LIMIT 1))
              WHERE p_magazyn IS NOT NULL) d
        JOIN cdn.Towary t ON t.Twr_TwrId = d.Twr_TwrId
        LEFT JOIN cdn.TwrCeny c ON c.TwC_TwrID = t.Twr_TwrId AND c.TwC_TwCNumer = t.Twr_TwCNumer
        WHERE (t.Twr_Kod LIKE trim(p_kod) OR t.Twr_EAN LIKE trim(p_kod))
          AND (CASE WHEN p_dostepne = 1 THEN d.TwI_Dostepne ELSE 1 END) <> 0)
    SELECT w.dost, w.kod, w.mag, w.nazwa, w.ean, w.cena FROM w
    WHERE w.ile <= 20 OR w.nr <= ceil(w.ile * p_procent / 100.0) ORDER BY w.nr;
END $$;

CREATE FUNCTION dbo.JK_Sprawdzarka_Stanow(p_kod varchar, p_data varchar, p_jezyk int, p_procent int, p_dostepne int)
RETURNS TABLE (TwI_Dostepne int, KOD varchar, MAGAZYN varchar, NAZWA varchar, EAN varchar, Cena varchar)
LANGUAGE plpgsql STABLE AS $$
BEGIN
    RETURN QUERY SELECT * FROM dbo.JK_Szukaj(p_kod, p_data, p_jezyk, p_procent, p_dostepne, NULL);
END $$;

CREATE FUNCTION dbo.JK_Sprawdzarka_Stanow2(p_kod varchar, p_data varchar, p_jezyk int, p_procent int, p_dostepne int, p_magazyn varchar)
RETURNS TABLE (TwI_Dostepne int, KOD varchar, MAGAZYN varchar, NAZWA varchar, EAN varchar, Cena varchar)
LANGUAGE plpgsql STABLE AS $$
BEGIN
    RETURN QUERY SELECT * FROM dbo.JK_Szukaj(p_kod, p_data, p_jezyk, p_procent, p_dostepne, coalesce(p_magazyn, ''));
END $$;

-- Sample data: three warehouses, products with EAN codes, stock on several dates (the newest on
-- or before the search date counts), one product at zero, foreign names (RU 1, US 2, DE 3) and 25
-- screws whose common prefix SRUBA matches more than 20 rows.
INSERT INTO cdn.Magazyny VALUES (1, 'MAG1'), (2, 'MAG2'), (3, 'SKLEP');
INSERT INTO cdn.Towary VALUES
    (1, 'MLOTEK-500', 'Młotek 500 g', '5901234123457', 1),
    (2, 'WKRETARKA-18V', 'Wkrętarka 18 V', '5901234123464', 1),
    (3, 'PILA-RECZNA', 'Piła ręczna', '5901234123471', 1),
    (4, 'KLUCZ-13', 'Klucz płaski 13', '5901234123488', 1);
INSERT INTO cdn.Towary SELECT 100 + n, 'SRUBA-' || lpad(n::text, 2, '0'), 'Śruba M' || n, '590000000' || lpad(n::text, 4, '0'), 1
    FROM generate_series(1, 25) n;
INSERT INTO cdn.TwrIlosci (TwI_TwrId, TwI_MagId, TwI_Data, TwI_Ilosc, TwI_Rezerwacje) VALUES
    (1, 1, '2026-01-10', 5, 0), (1, 1, '2026-03-01', 10, 3), (1, 2, '2026-02-01', 4, 0), (1, 3, '2026-02-01', 2, 0),
    (1, 1, '2099-01-01', 999, 0),
    (2, 1, '2026-02-15', 7.5, 0), (2, 2, '2026-02-15', 0, 0),
    (3, 2, '2026-01-20', 6, 1),
    (4, 1, '2026-01-05', 3, 3), (4, 3, '2026-01-05', 1, 0);
INSERT INTO cdn.TwrIlosci (TwI_TwrId, TwI_MagId, TwI_Data, TwI_Ilosc) SELECT 100 + n, 1, '2026-01-01', n FROM generate_series(1, 25) n;
INSERT INTO cdn.TwrCeny VALUES (1, 1, 12.50, 'PLN'), (2, 1, 349.00, 'PLN'), (3, 1, 45.90, 'PLN'), (4, 1, 18.00, 'EUR');
INSERT INTO cdn.TwrCeny SELECT 100 + n, 1, 0.20 + n / 100.0, 'PLN' FROM generate_series(1, 25) n;
INSERT INTO cdn.TwrJezykObcy VALUES (1, 3, 'Hammer 500 g'), (1, 2, 'Hammer 500 g (US)'), (1, 1, 'Молоток 500 г'),
    (2, 3, 'Akkuschrauber 18 V');
