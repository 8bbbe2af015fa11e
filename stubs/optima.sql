-- Stand-in data for the Optima company database (schema CDN on SQL Server), plus the two
-- pieces of SQL Server's catalog that JK_EPREL asks: the view sys.objects and the function
-- OBJECT_ID in the program's own database dbo. Loaded by start-db.sh; safe to load again.
CREATE DATABASE IF NOT EXISTS cdn CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS dbo CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS sys CHARACTER SET utf8mb4;

CREATE USER IF NOT EXISTS 'jkeprel'@'localhost' IDENTIFIED BY 'jkeprel';
CREATE USER IF NOT EXISTS 'jkeprel'@'127.0.0.1' IDENTIFIED BY 'jkeprel';
GRANT ALL PRIVILEGES ON *.* TO 'jkeprel'@'localhost';
GRANT ALL PRIVILEGES ON *.* TO 'jkeprel'@'127.0.0.1';

-- sys.objects: one row a table, object_id as OBJECT_ID gives it.
CREATE OR REPLACE VIEW sys.objects AS
    SELECT CRC32(CONCAT(LOWER(table_schema), '.', LOWER(table_name))) AS object_id,
           table_name AS name, table_schema AS schema_name
    FROM information_schema.tables;

DELIMITER //
-- OBJECT_ID(N'[schema].[table]'): the table's object_id, NULL when there is no such table.
CREATE OR REPLACE FUNCTION dbo.OBJECT_ID(object_name VARCHAR(300)) RETURNS BIGINT
    READS SQL DATA
BEGIN
    DECLARE bare VARCHAR(300) DEFAULT LOWER(REPLACE(REPLACE(object_name, '[', ''), ']', ''));
    DECLARE schema_part VARCHAR(300) DEFAULT IF(LOCATE('.', bare) > 0, SUBSTRING_INDEX(bare, '.', 1), 'dbo');
    DECLARE table_part VARCHAR(300) DEFAULT SUBSTRING_INDEX(bare, '.', -1);
    RETURN (SELECT MIN(object_id) FROM sys.objects
            WHERE LOWER(schema_name) = schema_part AND LOWER(name) = table_part);
END//
DELIMITER ;

CREATE TABLE IF NOT EXISTS cdn.Towary (
    Twr_TwrId INT PRIMARY KEY,
    Twr_Kod VARCHAR(50) NOT NULL,
    Twr_Nazwa VARCHAR(255) NOT NULL,
    Twr_NieAktywny INT NOT NULL DEFAULT 0,
    Twr_Typ INT NOT NULL DEFAULT 1
);
INSERT IGNORE INTO cdn.Towary VALUES
    (1, '01-006-013-03-20', 'Lampa LED E27 10W', 0, 1),
    (2, '01-007-014-03-20', 'Lampa LED GU10 5W', 0, 1),
    (3, '01-008-015-03-20', 'Świetlówka T8 18W', 0, 1),
    (4, '01-009-016-03-20', 'Żarówka halogenowa 42W (wycofana)', 1, 1),
    (5, 'USL-MONTAZ', 'Montaż oświetlenia', 0, 2);

CREATE TABLE IF NOT EXISTS cdn.Firma (
    Fir_Numer INT PRIMARY KEY,
    Fir_Wartosc VARCHAR(255) NOT NULL
);
INSERT IGNORE INTO cdn.Firma VALUES
    (1119, 'Przykładowa Firma Oświetleniowa Sp. z o.o.'),
    (1120, 'ul. Świetlna 5, 00-001 Warszawa'),
    (1155, '+48 22 123 45 67'),
    (2221, 'biuro@przyklad.pl');

-- Goods attributes (TwA_DeAId: the attribute's id in Optima). Ids 101-114 stand for the fields
-- that JK_EPREL's "Id atrybutu dla: ..." settings name, in their order: 101 Rozporządzenie UE,
-- 102/103 sales start/end, 104 group, 105 trademark ref., 106 supplier, 107 energy, 108 class,
-- 109-114 the six documentation files. The second goods lack some of them.
CREATE TABLE IF NOT EXISTS cdn.TwrAtrybuty (
    TwA_TwAId INT AUTO_INCREMENT PRIMARY KEY,
    TwA_TwrId INT NOT NULL,
    TwA_DeAId INT NOT NULL,
    TwA_WartoscTxt VARCHAR(1024) NOT NULL,
    UNIQUE (TwA_TwrId, TwA_DeAId)
);
INSERT IGNORE INTO cdn.TwrAtrybuty (TwA_TwrId, TwA_DeAId, TwA_WartoscTxt) VALUES
    (1, 101, 'EU_2019_2015'), (1, 102, '2024-03-01'), (1, 103, '2030-12-31'),
    (1, 104, 'Electrical lamps'), (1, 105, 'LED-E27-10W'), (1, 106, 'Przykładowa Firma'),
    (1, 107, '10.4'), (1, 108, 'A++'), (1, 109, '\tmp\eprel_dokumentacja\LED-E27-10W.pdf'),
    (2, 101, 'EU_2019_2015'), (2, 102, '2024-06-01'), (2, 105, 'LED-GU10-5W'),
    (2, 107, '4.6'), (2, 108, 'A+');
