-- Allowance database Templates/Pauschalen.rkdb (stands in for the Jet file the Windows installer shipped):
-- the statutory rates the program reads into DSPauschalen (FK, FA, LND, PSCH, PSCHBEK; DBDaten.CreateDSPauschalen).
-- Germany: Verpflegungsmehraufwand 6/12/24 EUR (8/14/24 h) until 2013, 12/24 from 2014, 14/28 from 2020 (EStG 9(4a)),
-- Übernachtung 20 EUR, breakfast cut 4.80/5.60 EUR; other countries as of 1.1.2021 (BMF), breakfast cut 20 % of the
-- 24-h rate; Sachbezugswerte (SvEV) for meals; km rates 0.30 EUR (R 9.5 LStR / § 5 BRKG). Jet type names, dates as text.

CREATE TABLE Länder (LandID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT(100), WaeISOCode TEXT(3), Waehrung TEXT(50),
  LandISO2 TEXT(2));
CREATE TABLE Pauschalen (ID INTEGER PRIMARY KEY AUTOINCREMENT, gültigAb DATETIME, LandID LONG,
  Verpflegungspauschale1 CURRENCY, Verpflegungspauschale2 CURRENCY, Verpflegungspauschale3 CURRENCY,
  Übernachtungspauschale CURRENCY, Verpflegungspauschale4 CURRENCY, Verpflegungspauschale5 CURRENCY,
  AbzugFrühstück DOUBLE);
CREATE TABLE [Pauschalen Beköstigung] (Id INTEGER PRIMARY KEY AUTOINCREMENT, GültigAb DATETIME, Frühstück CURRENCY,
  Mittagessen CURRENCY, Abendessen CURRENCY);
CREATE TABLE Fahrtkostenpauschalen (Id INTEGER PRIMARY KEY AUTOINCREMENT, GültigAb DATETIME, Fahrzeugart TEXT(50),
  kmPauschale CURRENCY, AufschlagProMitgenommenerPerson CURRENCY);
CREATE TABLE Fahrzeugarten (ID INTEGER PRIMARY KEY AUTOINCREMENT, Fahrzeugart TEXT(50));

INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (1, 'Deutschland', 'EUR', 'Euro', 'DE');
INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (18, 'Belgien', 'EUR', 'Euro', 'BE');
INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (41, 'Dänemark', 'DKK', 'Dänische Krone', 'DK');
INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (58, 'Frankreich', 'EUR', 'Euro', 'FR');
INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (86, 'Italien', 'EUR', 'Euro', 'IT');
INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (109, 'Luxemburg', 'EUR', 'Euro', 'LU');
INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (133, 'Niederlande', 'EUR', 'Euro', 'NL');
INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (140, 'Österreich', 'EUR', 'Euro', 'AT');
INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (147, 'Polen', 'PLN', 'Zloty', 'PL');
INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (166, 'Schweiz', 'CHF', 'Schweizer Franken', 'CH');
INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (172, 'Spanien', 'EUR', 'Euro', 'ES');
INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (189, 'Tschechische Republik', 'CZK', 'Tschechische Krone', 'CZ');
INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (206, 'Vereinigte Staaten', 'USD', 'US-Dollar', 'US');

INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2010-01-01 00:00:00', 1, 6, 12, 24, 20, 0, 0, 4.8);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2014-01-01 00:00:00', 1, 12, 12, 24, 20, 0, 0, 4.8);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2020-01-01 00:00:00', 1, 14, 14, 28, 20, 0, 0, 5.6);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2021-01-01 00:00:00', 18, 28, 28, 42, 135, 0, 0, 0.2);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2021-01-01 00:00:00', 41, 39, 39, 58, 143, 0, 0, 0.2);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2021-01-01 00:00:00', 58, 29, 29, 44, 115, 0, 0, 0.2);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2021-01-01 00:00:00', 86, 27, 27, 40, 135, 0, 0, 0.2);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2021-01-01 00:00:00', 109, 32, 32, 47, 130, 0, 0, 0.2);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2021-01-01 00:00:00', 133, 32, 32, 47, 122, 0, 0, 0.2);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2021-01-01 00:00:00', 140, 27, 27, 40, 108, 0, 0, 0.2);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2021-01-01 00:00:00', 147, 20, 20, 29, 60, 0, 0, 0.2);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2021-01-01 00:00:00', 166, 43, 43, 64, 180, 0, 0, 0.2);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2021-01-01 00:00:00', 172, 23, 23, 34, 115, 0, 0, 0.2);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2021-01-01 00:00:00', 189, 24, 24, 35, 94, 0, 0, 0.2);
INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3, Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück) VALUES ('2021-01-01 00:00:00', 206, 34, 34, 51, 138, 0, 0, 0.2);

INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (5, '2010-01-01 00:00:00', 1.57, 2.80, 2.80);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (6, '2011-01-01 00:00:00', 1.57, 2.83, 2.83);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (7, '2012-01-01 00:00:00', 1.57, 2.87, 2.87);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (8, '2013-01-01 00:00:00', 1.60, 2.93, 2.93);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (9, '2014-01-01 00:00:00', 1.63, 3.00, 3.00);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (10, '2015-01-01 00:00:00', 1.63, 3.00, 3.00);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (11, '2016-01-01 00:00:00', 1.67, 3.10, 3.10);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (12, '2017-01-01 00:00:00', 1.70, 3.17, 3.17);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (13, '2018-01-01 00:00:00', 1.73, 3.23, 3.23);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (14, '2019-01-01 00:00:00', 1.77, 3.30, 3.30);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (15, '2020-01-01 00:00:00', 1.80, 3.40, 3.40);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (16, '2021-01-01 00:00:00', 1.83, 3.47, 3.47);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (17, '2022-01-01 00:00:00', 1.87, 3.57, 3.57);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (18, '2023-01-01 00:00:00', 2.00, 3.80, 3.80);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (19, '2024-01-01 00:00:00', 2.17, 4.13, 4.13);
INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (20, '2025-01-01 00:00:00', 2.30, 4.40, 4.40);

INSERT INTO Fahrtkostenpauschalen (Id, GültigAb, Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson) VALUES (1, '2002-01-01 00:00:00', 'KFZ', 0.30, 0.02);
INSERT INTO Fahrtkostenpauschalen (Id, GültigAb, Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson) VALUES (2, '2002-01-01 00:00:00', 'Motorrad', 0.13, 0.01);
INSERT INTO Fahrtkostenpauschalen (Id, GültigAb, Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson) VALUES (3, '2002-01-01 00:00:00', 'Moped', 0.08, 0.00);
INSERT INTO Fahrtkostenpauschalen (Id, GültigAb, Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson) VALUES (4, '2002-01-01 00:00:00', 'Fahrrad', 0.05, 0.00);
INSERT INTO Fahrtkostenpauschalen (Id, GültigAb, Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson) VALUES (5, '2014-01-01 00:00:00', 'Fahrrad', 0.00, 0.00);
INSERT INTO Fahrtkostenpauschalen (Id, GültigAb, Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson) VALUES (6, '2014-01-01 00:00:00', 'KFZ', 0.30, 0.00);
INSERT INTO Fahrtkostenpauschalen (Id, GültigAb, Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson) VALUES (7, '2014-01-01 00:00:00', 'Moped', 0.20, 0.00);
INSERT INTO Fahrtkostenpauschalen (Id, GültigAb, Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson) VALUES (8, '2014-01-01 00:00:00', 'Motorrad', 0.20, 0.00);

INSERT INTO Fahrzeugarten (ID, Fahrzeugart) VALUES (1, 'KFZ');
INSERT INTO Fahrzeugarten (ID, Fahrzeugart) VALUES (2, 'Motorrad');
INSERT INTO Fahrzeugarten (ID, Fahrzeugart) VALUES (3, 'Moped');
INSERT INTO Fahrzeugarten (ID, Fahrzeugart) VALUES (4, 'Fahrrad');
