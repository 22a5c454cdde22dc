-- Table Tornado for the three tornado databases (SQLite files kept under their .mdb names):
--   sqlite3 data/tornado/data/tornado.mdb < data/tornado/tornado.sql
--   sqlite3 data/tornado/tornado2.mdb < data/tornado/tornado.sql
--   sqlite3 data/tornado/tornado.mdb < data/tornado/tornado.sql
-- Longitudes are positive degrees west; Damage is a class 0-9; a lift-off point of 0,0 is absent.
CREATE TABLE Tornado (Num INTEGER, Year INTEGER, Month INTEGER, Day INTEGER, State INTEGER,
    StLat DOUBLE, StLon DOUBLE, SpLat DOUBLE, SpLon DOUBLE, Length INTEGER, Width INTEGER,
    Fatalities INTEGER, Injuries INTEGER, Damage INTEGER, FScale INTEGER, FArea DOUBLE,
    TorType INTEGER, Remarks INTEGER, DPI INTEGER);
INSERT INTO Tornado VALUES
(1, 1955, 5, 25, 20, 37.38, 97.12, 37.40, 96.95, 10, 600, 80, 273, 6, 5, 24.5, 1, 1, 2400),
(2, 1957, 5, 20, 29, 38.85, 94.55, 38.90, 94.40, 71, 880, 44, 531, 7, 5, 31.0, 1, 3, 5100),
(3, 1966, 6, 8, 20, 39.00, 95.75, 39.07, 95.60, 22, 880, 16, 500, 8, 5, 18.2, 1, 2, 4700),
(4, 1970, 5, 11, 48, 33.55, 101.87, 33.62, 101.80, 8, 1500, 26, 500, 8, 5, 12.9, 1, 1, 3600),
(5, 1979, 4, 10, 48, 33.85, 98.60, 33.92, 98.45, 47, 1760, 42, 1740, 8, 4, 40.3, 1, 3, 6800),
(6, 1991, 4, 26, 20, 37.62, 97.20, 37.72, 97.00, 46, 880, 17, 225, 7, 5, 27.6, 1, 1, 3300),
(7, 1999, 5, 3, 40, 35.05, 97.90, 35.45, 97.45, 38, 1760, 36, 583, 8, 5, 58.4, 1, 3, 9000),
(8, 1999, 5, 3, 40, 35.95, 97.60, 36.10, 97.35, 39, 1200, 2, 10, 6, 4, 22.1, 1, 1, 1200),
(9, 2001, 10, 9, 40, 35.30, 98.95, 35.33, 98.90, 4, 400, 0, 2, 5, 3, 3.2, 1, 2, 150),
(10, 2002, 7, 20, 5, 35.40, 94.20, 35.50, 94.00, 12, 300, 1, 12, 5, 2, 4.8, 1, 2, 210),
(11, 2003, 5, 8, 40, 35.30, 97.55, 35.35, 97.25, 17, 700, 0, 134, 7, 4, 11.7, 1, 1, 1900),
(12, 2003, 6, 15, 40, 33.85, 96.60, 0, 0, 1, 50, 0, 0, 0, 0, 0.1, 4, 0, 0),
(13, 2004, 6, 12, 48, 35.20, 101.50, 0, 0, 1, 30, 0, 0, 2, 0, 0.2, 1, 4, 5),
(14, 2005, 3, 12, 40, 36.10, 95.95, 36.12, 95.90, 3, 100, 0, 3, 4, 1, 0.9, 1, 2, 40),
(15, 2007, 5, 4, 20, 37.55, 99.35, 37.70, 99.20, 22, 2900, 11, 63, 7, 5, 36.0, 1, 3, 4200),
(16, 2008, 5, 10, 40, 36.95, 94.90, 37.05, 94.75, 76, 880, 6, 150, 6, 4, 19.4, 1, 1, 2600);
