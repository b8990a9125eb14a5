-- Template company database Templates/Reisekosten_tmp.rkdb (stands in for the Jet template the Windows
-- installer shipped): every table and saved query the program reads, at DB version 6.1.16, with its seed rows.
-- SQLite dialect with Jet type names as declared types (the Jet stand-in maps them; OLEOBJECT = byte array); dates as
-- text, booleans 0/1.

CREATE TABLE Optionen (OptID INTEGER PRIMARY KEY AUTOINCREMENT, Vers6_0_0 BIT, DBVersion TEXT(100));
CREATE UNIQUE INDEX OptionenIndex ON Optionen(OptID);

CREATE TABLE Reisen (ID INTEGER PRIMARY KEY AUTOINCREMENT, ReiseID LONG, gebucht BIT DEFAULT 0, gesperrt BIT DEFAULT 0,
  exportiert BIT DEFAULT 0, FibuExport BIT DEFAULT 0, Reisender TEXT(100), ReisenderArt LONG, Art LONG,
  BeginnDatum DATETIME, BeginnUhrzeit LONG, EndeDatum DATETIME, EndeUhrzeit LONG, TaetBeginn DATETIME,
  Startort TEXT(255), Zielort TEXT(255), LandID LONG, Zweck LONGTEXT, Belegnummer TEXT(50), Fahrzeugart TEXT(50),
  KFZKennzeichen TEXT(50), Fahrzeugnutzung LONG, Tachoanfang LONG, Tachoende LONG, kmDienstlich LONG, kmPrivat LONG,
  kmGesamt LONG, Kilometergeld CURRENCY, KilometergeldOffiziell CURRENCY, Verpflegung CURRENCY,
  VerpflegungPauschalbesteuert CURRENCY, VerpflegungDirektbesteuert CURRENCY, Übernachtung CURRENCY,
  ÜbernachtungOffiziell CURRENCY, Belege CURRENCY, BelegeDienstlich CURRENCY, Abzüge CURRENCY, Vorschuss CURRENCY,
  Sachbezüge CURRENCY, geldwerterVorteil CURRENCY, Tätigkeitsbericht BIT DEFAULT 0, Auszahlungskonto TEXT(50),
  Gegenkonto TEXT(50), Steuerschlüssel TEXT(50), KontAuszahlung CURRENCY, Kost1 TEXT(50), Kost2 TEXT(50),
  x_antragnr TEXT(50), x_antragdatum DATETIME, x_ersteller TEXT(100), x_status TEXT(50), x_Buchungsmonat DATETIME,
  x_abgeschlossen DATETIME, x_guid TEXT(50), VerpflPauschKuerzung CURRENCY DEFAULT 0);

CREATE TABLE ReisenBelege (ID INTEGER PRIMARY KEY AUTOINCREMENT, ReiseID LONG, Datum DATETIME, Art TEXT(100),
  Belegnummer TEXT(50), BetragBrutto CURRENCY, BetragBruttoW CURRENCY, Waehrung TEXT(3) DEFAULT 'EUR', Kurs DOUBLE,
  Vorsteuer CURRENCY, VorsteuerProzent DOUBLE, Zahlung TEXT(100), Bemerkung TEXT(255), LandID LONG, Anreise DATETIME,
  Abreise DATETIME, AbzugSonstiges CURRENCY, AbzugFrühstück CURRENCY, PauschaleAbzugFrühstück BIT DEFAULT 0,
  AnzF LONG, AnzM LONG, AnzA LONG, WertF CURRENCY, WertM CURRENCY, WertA CURRENCY, Auszahlungskonto TEXT(50),
  Gegenkonto TEXT(50), Steuerschlüssel TEXT(50), KontAuszahlung CURRENCY, VorsteuerProzentAbzug INTEGER);

CREATE TABLE ReisenBeköstigung (ID INTEGER PRIMARY KEY AUTOINCREMENT, ReiseID LONG, Datum DATETIME, Frühstück CURRENCY,
  Mittagessen CURRENCY, Abendessen CURRENCY, verrechnet BIT DEFAULT 0, Auszahlungskonto TEXT(50), Gegenkonto TEXT(50),
  Steuerschlüssel TEXT(50), KontAuszahlung CURRENCY, Zuzahlung CURRENCY DEFAULT 0, FrühstückIsTrue INTEGER DEFAULT 0,
  MittagessenIsTrue INTEGER DEFAULT 0, AbendessenIsTrue INTEGER DEFAULT 0);

CREATE TABLE ReisenPauschalen (ID INTEGER PRIMARY KEY AUTOINCREMENT, ReiseID LONG, Datum DATETIME, LandID LONG,
  AnzahlStunden DOUBLE, Verpflegungspauschale CURRENCY, VerpflegungPauschalbesteuert CURRENCY,
  VerpflegungDirektbesteuert CURRENCY, Übernachtungspauschale CURRENCY, ÜbernachtungspauschaleOffiziell CURRENCY,
  inaktiv BIT DEFAULT 0, VPAuszahlungskonto TEXT(50), VPGegenkonto TEXT(50), VPSteuerschlüssel TEXT(50),
  VPKontAuszahlung CURRENCY, ÜPAuszahlungskonto TEXT(50), ÜPGegenkonto TEXT(50), ÜPSteuerschlüssel TEXT(50),
  ÜPKontAuszahlung CURRENCY, VerpflPauschKuerzung CURRENCY DEFAULT 0);

CREATE TABLE ReisenMitfahrer (ID INTEGER PRIMARY KEY AUTOINCREMENT, ReiseID LONG, Namen TEXT(255), AnzahlMitfahrer LONG,
  AnzahlKM LONG);
CREATE TABLE ReisenTätigkeitsbericht (ID INTEGER PRIMARY KEY AUTOINCREMENT, ReiseID LONG, Datum DATETIME, von DATETIME,
  bis DATETIME, Tätigkeit LONGTEXT);
CREATE TABLE ReisenVorschüsse (ID INTEGER PRIMARY KEY AUTOINCREMENT, ReiseID LONG, Datum DATETIME, BetragBrutto CURRENCY);
CREATE TABLE ReiseAuszahlung (ID INTEGER PRIMARY KEY AUTOINCREMENT, ReiseID LONG, Datum DATETIME, BetragBrutto CURRENCY,
  Belegnummer LONG);

CREATE TABLE ReiseAntrag (ID INTEGER PRIMARY KEY AUTOINCREMENT, ReiseID LONG, Reisender TEXT(100), ReisenderArt LONG,
  Art LONG, BeginnDatum DATETIME, BeginnUhrzeit LONG, EndeDatum DATETIME, EndeUhrzeit LONG, Startort TEXT(255),
  Zielort TEXT(255), Zweck LONGTEXT, Verpflegung CURRENCY, Übernachtung CURRENCY, Belege CURRENCY, Fahrtkosten CURRENCY,
  Kosten CURRENCY, Status TEXT(50), Bezeichnung TEXT(255), Kommentar LONGTEXT, NameAngelegt TEXT(100),
  DatumAngelegt DATETIME, NameBeantragt TEXT(100), DatumBeantragt DATETIME, NameGenehmigt TEXT(100),
  DatumGenehmigt DATETIME, x_guid TEXT(50), x_ersteller TEXT(100), x_antragdatum DATETIME);

CREATE TABLE Mitarbeiter (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT(100), Kürzel TEXT(20), MitarbeiterArt TEXT(50),
  Startort TEXT(255), FahrzeugID LONG, aktiv BIT DEFAULT 1, x_ausgeschieden DATETIME, Kost1 TEXT(50), Kost2 TEXT(50),
  Auszahlungskonto TEXT(50), x_owner TEXT(100), PersNr TEXT(50));
CREATE TABLE Fahrzeuge (ID INTEGER PRIMARY KEY AUTOINCREMENT, Kennzeichen TEXT(50), Nutzungsart TEXT(50),
  aktiv BIT DEFAULT 1);
CREATE TABLE Belegarten (ID INTEGER PRIMARY KEY AUTOINCREMENT, Belegart TEXT(100), Kostenart TEXT(100));
CREATE TABLE Zahlungsarten (ID INTEGER PRIMARY KEY AUTOINCREMENT, Zahlungsart TEXT(100), dienstlich BIT DEFAULT 0);
CREATE TABLE Waehrung (ID INTEGER PRIMARY KEY AUTOINCREMENT, Code TEXT(3), Bezeichnung TEXT(100), Symbol TEXT(10),
  Aktiv BIT DEFAULT 1);
CREATE TABLE Tageskurse (ID INTEGER PRIMARY KEY AUTOINCREMENT, WaeID LONG, Code TEXT(3), Datum DATETIME, Kurs DOUBLE);
CREATE TABLE Kost1 (ID INTEGER PRIMARY KEY AUTOINCREMENT, Bez TEXT(100), Kuerzel TEXT(50), KstNr TEXT(50),
  Aktiv BIT DEFAULT 1, Zwingend BIT DEFAULT 0);
CREATE TABLE Kost2 (ID INTEGER PRIMARY KEY AUTOINCREMENT, Bez TEXT(100), Kuerzel TEXT(50), KstNr TEXT(50),
  Aktiv BIT DEFAULT 1, Zwingend BIT DEFAULT 0);
CREATE TABLE Zielorte (ID INTEGER PRIMARY KEY AUTOINCREMENT, Zielort TEXT(255), LandID LONG, Name TEXT(100));
CREATE TABLE Startorte (ID INTEGER PRIMARY KEY AUTOINCREMENT, Startort TEXT(255), LandID LONG, Name TEXT(100));
CREATE TABLE Entfernungen (ID INTEGER PRIMARY KEY AUTOINCREMENT, Startort TEXT(255), Zielort TEXT(255), LandID LONG,
  KM LONG);
CREATE TABLE Kontierungsdaten (ID INTEGER PRIMARY KEY AUTOINCREMENT, ReisenderArt LONG, Reisekostenart TEXT(255),
  VorsteuerProzent DOUBLE, LandID LONG, MaximumAutoBetrag CURRENCY, Auszahlungskonto TEXT(50), Gegenkonto TEXT(50),
  Steuerschlüssel TEXT(50));
CREATE TABLE Einstellungen (Einstellung TEXT(255) PRIMARY KEY, Wert LONGTEXT, OleDaten OLEOBJECT);

CREATE TABLE Passtabelle (a_ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT(100), Passwort TEXT(100), Kuerzel TEXT(20),
  Zugriff_RK LONGTEXT, IstAdmin_RK BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, IstVollzugriff_RK BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Aktiv BIT DEFAULT 1,
  Abteilung TEXT(100), Email TEXT(255), Telefon TEXT(50), Fax TEXT(50), DruckName TEXT(100), x_guid TEXT(50),
  x_ersteller TEXT(100), x_angelegt DATETIME, x_geaendert DATETIME, x_reisender TEXT(100), x_owner TEXT(100),
  RechteVon TEXT(100), KeinEntwHinw BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, KeinBackupHinw INTEGER DEFAULT 0);
CREATE TABLE Zugriff (ID INTEGER PRIMARY KEY AUTOINCREMENT, Programm TEXT(50), Kuerzel TEXT(10), Bereich TEXT(100),
  Bez TEXT(255), MC TEXT(50), InStandard BIT DEFAULT 0, InPro BIT DEFAULT 0, InKontierung BIT DEFAULT 0,
  CheckPT BIT DEFAULT 0);

CREATE TABLE Länder (LandID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT(100), WaeISOCode TEXT(3), Waehrung TEXT(50),
  LandISO2 TEXT(2));
CREATE TABLE ÜbernachtungFI (ID INTEGER PRIMARY KEY AUTOINCREMENT, LandID LONG, gültigAb DATETIME,
  Übernachtungspauschale CURRENCY);
CREATE TABLE VerpflegungFI (ID INTEGER PRIMARY KEY AUTOINCREMENT, LandID LONG, gültigAb DATETIME,
  Verpflegungspauschale1 CURRENCY, direktbesteuert1 CURRENCY, pauschalbesteuert1 CURRENCY,
  Verpflegungspauschale2 CURRENCY, direktbesteuert2 CURRENCY, pauschalbesteuert2 CURRENCY,
  Verpflegungspauschale3 CURRENCY, direktbesteuert3 CURRENCY, pauschalbesteuert3 CURRENCY,
  Verpflegungspauschale4 CURRENCY, direktbesteuert4 CURRENCY, pauschalbesteuert4 CURRENCY,
  Verpflegungspauschale5 CURRENCY, direktbesteuert5 CURRENCY, pauschalbesteuert5 CURRENCY);
CREATE TABLE FahrtkostenpauschalenFI (ID INTEGER PRIMARY KEY AUTOINCREMENT, gültigAb DATETIME, Fahrzeugart TEXT(50),
  kmPauschale CURRENCY, AufschlagProMitgenommenerPerson CURRENCY);

CREATE TABLE tmpAbrechnungDruck (ID INTEGER PRIMARY KEY AUTOINCREMENT, Datum DATETIME, LandID LONG, Kostenart TEXT(255),
  Zusatztext TEXT(255), Kosten CURRENCY, Beleg TEXT(50), Z TEXT(1), VoSt DOUBLE, Konto TEXT(50), Kürzung CURRENCY);
CREATE TABLE tmpLohnsteuerDruck (ID INTEGER PRIMARY KEY AUTOINCREMENT, Datum DATETIME, LandID LONG, Kostenart TEXT(255),
  Betrag CURRENCY, Steuerfrei CURRENCY, Arbeitslohn CURRENCY, Pauschal CURRENCY, Sachbezug CURRENCY,
  verrechnet BIT DEFAULT 0);
CREATE TABLE tmpMainReport (ID INTEGER PRIMARY KEY AUTOINCREMENT, Reisekostenabrechung BIT DEFAULT 0,
  Einzeldarstellung BIT DEFAULT 0, Lohnsteuerbericht BIT DEFAULT 0, Tätigkeitsbericht BIT DEFAULT 0);

-- Saved queries (Setup.vb, Setup.Update_6_0_11_bis_6_0_20.vb, Setup.Update_6_0_29.vb, Setup.Update_6_0_36_und_6_0_38.vb at 6.1.16, written in SQLite's dialect)
CREATE VIEW KontierungBelege AS
  SELECT ReiseID, Datum, 0 AS LandID, Art, BetragBrutto - AbzugSonstiges AS Betrag, VorsteuerProzent AS VoSt,
    Auszahlungskonto, Gegenkonto, Steuerschlüssel, Belegnummer, 'Belege' AS Tabelle, ID AS TabelleID, KontAuszahlung
  FROM ReisenBelege
  UNION SELECT ReiseID, Datum, 0, 'Verpflegung - Kürzung Pauschale', AbzugFrühstück * -1, 0, Auszahlungskonto,
    Gegenkonto, Steuerschlüssel, Belegnummer, 'Belege', ID, KontAuszahlung * -1 FROM ReisenBelege
  UNION SELECT ReiseID, Datum, 0, 'Übernachtung Kürzung', AbzugFrühstück * -1, VorsteuerProzent, Auszahlungskonto,
    Gegenkonto, Steuerschlüssel, Belegnummer, 'Belege', ID, KontAuszahlung * -1 FROM ReisenBelege
  UNION SELECT ReiseID, Datum, 0, 'Verpflegung Belegnachweis', AbzugFrühstück,
    CASE WHEN VorsteuerProzentAbzug IS NULL THEN VorsteuerProzent ELSE VorsteuerProzentAbzug END, Auszahlungskonto,
    Gegenkonto, Steuerschlüssel, Belegnummer, 'Belege', ID, KontAuszahlung FROM ReisenBelege
  ORDER BY ReiseID, Datum, Art;

CREATE VIEW KontierungVP AS
  SELECT ReisenPauschalen.ReiseID, ReisenPauschalen.Datum, ReisenPauschalen.LandID, 'VMA-Pauschale' AS Art,
    ReisenPauschalen.Verpflegungspauschale - ReisenPauschalen.VerpflPauschKuerzung AS Betrag, 0 AS VoSt,
    ReisenPauschalen.VPAuszahlungskonto AS Auszahlungskonto, ReisenPauschalen.VPGegenkonto AS Gegenkonto,
    ReisenPauschalen.VPSteuerschlüssel AS Steuerschlüssel, NULL AS Belegnummer, 'Verpflegung' AS Tabelle,
    ReisenPauschalen.ID AS TabelleID, ReisenPauschalen.VPKontAuszahlung AS KontAuszahlung
  FROM Länder INNER JOIN ReisenPauschalen ON Länder.LandID = ReisenPauschalen.LandID
  WHERE ReisenPauschalen.Verpflegungspauschale > 0;

-- All bookable items of a trip, by the Tabelle names Kontierung.vb writes back to
CREATE VIEW Kontierung AS
  SELECT K.ReiseID, Reisen.ReisenderArt, K.Datum, K.LandID, K.Art, K.Betrag, K.VoSt, K.Auszahlungskonto, K.Gegenkonto,
    K.Steuerschlüssel, K.Belegnummer, K.Tabelle, K.TabelleID, K.KontAuszahlung
  FROM (SELECT * FROM KontierungBelege
    UNION ALL SELECT * FROM KontierungVP
    UNION ALL SELECT ReiseID, Datum, LandID, 'Ü-Pauschale', Übernachtungspauschale, 0, ÜPAuszahlungskonto, ÜPGegenkonto,
      ÜPSteuerschlüssel, NULL, 'Übernachtung', ID, ÜPKontAuszahlung
      FROM ReisenPauschalen WHERE COALESCE(inaktiv, 0) = 0 AND Übernachtungspauschale > 0
    UNION ALL SELECT ReiseID, EndeDatum, 0, 'Fahrtkosten', Kilometergeld, 0, Auszahlungskonto, Gegenkonto,
      Steuerschlüssel, Belegnummer, 'Fahrtkosten', ReiseID, KontAuszahlung FROM Reisen WHERE Kilometergeld > 0
    UNION ALL SELECT ReiseID, Datum, 0, 'Verrechnete Sachbezüge',
      (COALESCE(Frühstück, 0) + COALESCE(Mittagessen, 0) + COALESCE(Abendessen, 0)) * -1, 0, Auszahlungskonto,
      Gegenkonto, Steuerschlüssel, NULL, 'Verrechnete Sachbezüge', ID, KontAuszahlung
      FROM ReisenBeköstigung WHERE COALESCE(verrechnet, 0) <> 0) AS K
  INNER JOIN Reisen ON K.ReiseID = Reisen.ReiseID;

CREATE VIEW automatischeKontierung AS
  SELECT Kontierung.ReiseID, Reisen.Reisender, Mitarbeiter.Kürzel,
    CASE WHEN Kontierung.ReisenderArt = 1 THEN 'A' ELSE 'U' END AS Status, Reisen.EndeDatum, Reisen.Belegnummer,
    Reisen.x_Buchungsmonat AS Buchungsmonat, Reisen.x_status AS ReiseStatus, Kontierung.Datum,
    trim(Kontierung.Art || ' ' || COALESCE(Länder.Name, '')) AS Reisekostenart, Kontierung.Betrag, Kontierung.VoSt,
    CASE WHEN Kontierung.Betrag <= Kontierungsdaten.MaximumAutoBetrag OR Kontierungsdaten.MaximumAutoBetrag = 0
      OR Kontierungsdaten.MaximumAutoBetrag IS NULL THEN Mitarbeiter.Auszahlungskonto ELSE Kontierung.Auszahlungskonto
      END AS AuszahlungskontoNeu,
    CASE WHEN Kontierung.Betrag <= Kontierungsdaten.MaximumAutoBetrag OR Kontierungsdaten.MaximumAutoBetrag = 0
      OR Kontierungsdaten.MaximumAutoBetrag IS NULL THEN Kontierungsdaten.Gegenkonto ELSE Kontierung.Gegenkonto
      END AS GegenkontoNeu,
    CASE WHEN Kontierung.Betrag <= Kontierungsdaten.MaximumAutoBetrag OR Kontierungsdaten.MaximumAutoBetrag = 0
      OR Kontierungsdaten.MaximumAutoBetrag IS NULL THEN Kontierungsdaten.Steuerschlüssel
      ELSE Kontierung.Steuerschlüssel END AS SteuerschlüsselNeu,
    Kontierung.Auszahlungskonto, Kontierung.Gegenkonto, Kontierung.Steuerschlüssel,
    Kontierung.Belegnummer AS BelegNrBelege, Kontierung.Tabelle, Kontierung.TabelleID,
    (SELECT KStNr FROM Kost1 K WHERE Reisen.Kost1 = K.Kuerzel) AS Kost1,
    (SELECT KStNr FROM Kost2 K2 WHERE Reisen.Kost2 = K2.Kuerzel) AS Kost2, Kontierung.KontAuszahlung,
    Länder.LandISO2 AS LandISO
  FROM Kontierung
    LEFT JOIN Kontierungsdaten ON Kontierung.LandID = Kontierungsdaten.LandID
      AND Kontierung.Art = Kontierungsdaten.Reisekostenart AND Kontierung.VoSt = Kontierungsdaten.VorsteuerProzent
      AND Kontierung.ReisenderArt = Kontierungsdaten.ReisenderArt
    INNER JOIN Reisen ON Kontierung.ReiseID = Reisen.ReiseID
    LEFT JOIN Mitarbeiter ON Reisen.Reisender = Mitarbeiter.Name
    LEFT JOIN Länder ON Kontierung.LandID = Länder.LandID
  WHERE Kontierung.Betrag <> 0;

CREATE VIEW automKontZusamm AS
  SELECT ReiseID, Reisender, Kürzel, Status, EndeDatum, MAX(Belegnummer) AS _Belegnummer, Buchungsmonat, ReiseStatus,
    MAX(Datum) AS _Datum, (COALESCE(Gegenkonto, '') || ' ' || CASE WHEN VoSt IS NULL THEN '' ELSE printf('%g', VoSt) END || ' %')
    AS Reisekostenart, SUM(Betrag) AS _Betrag, VoSt,
    MAX(Auszahlungskonto) AS AuszahlungskontoNeu, Gegenkonto AS GegenkontoNeu, MAX(Steuerschlüssel) AS SteuerschlüsselNeu,
    MAX(Auszahlungskonto) AS _Auszahlungskonto, Gegenkonto, MAX(Steuerschlüssel) AS _Steuerschlüssel,
    MAX(Belegnummer) AS BelegNrBelege, MAX(Tabelle) AS _Tabelle, MAX(TabelleID) AS _TabelleID, MAX(Kost1) AS _Kost1,
    MAX(Kost2) AS _Kost2, SUM(KontAuszahlung) AS _Kontauszahlung, MAX(LandISO) AS _LandISO
  FROM automatischeKontierung
  GROUP BY ReiseID, Gegenkonto, VoSt, Reisender, Kürzel, EndeDatum, Buchungsmonat, Status, ReiseStatus;

CREATE VIEW Zusammenfassung AS
  SELECT Kostenart, COALESCE(VoSt, 0) AS VoSt, Konto, SUM(Kosten) AS Kosten
  FROM tmpAbrechnungDruck GROUP BY Kostenart, COALESCE(VoSt, 0), Konto
  ORDER BY CASE Kostenart WHEN 'Verpflegung' THEN 1 WHEN 'Kürzung Verpfl. Pausch.' THEN 2 WHEN 'Übernachtung' THEN 3
    ELSE 0 END;

-- One row per trip (Setup.Update_6_0_36_und_6_0_38.vb 6.0.38, plus Zweck for the report); the trip columns are taken as they are
-- (one Reisen row per group), so they keep their declared types
CREATE VIEW Monatsübersicht AS
  SELECT Reisen.ID, Reisen.ReiseID, Reisen.gebucht,
    Reisen.gesperrt, Reisen.exportiert, Reisen.FibuExport,
    Reisen.Reisender, Reisen.ReisenderArt, Reisen.Art,
    Reisen.BeginnDatum, Reisen.BeginnUhrzeit,
    Reisen.EndeDatum, Reisen.EndeUhrzeit, Reisen.Startort,
    Reisen.Zielort, Reisen.Zweck, Reisen.Fahrzeugart,
    Reisen.KFZKennzeichen, Reisen.Fahrzeugnutzung,
    Reisen.Tachoanfang, Reisen.Tachoende,
    Reisen.kmDienstlich, Reisen.kmPrivat, Reisen.kmGesamt,
    Reisen.Kilometergeld, Reisen.KilometergeldOffiziell,
    Reisen.VerpflegungPauschalbesteuert AS Verpflegungpauschalbesteuert,
    Reisen.VerpflegungDirektbesteuert, Reisen.Übernachtung,
    Reisen.ÜbernachtungOffiziell, Reisen.Belege,
    Reisen.Abzüge, Reisen.Vorschuss, Reisen.BelegeDienstlich,
    Reisen.Sachbezüge, Reisen.geldwerterVorteil,
    Reisen.Belegnummer, Reisen.Tätigkeitsbericht,
    Reisen.Auszahlungskonto, Reisen.Gegenkonto,
    Reisen.Steuerschlüssel, Reisen.x_antragnr,
    Reisen.x_antragdatum, Reisen.x_ersteller,
    Reisen.x_status, Reisen.x_Buchungsmonat,
    Reisen.x_abgeschlossen, Reisen.TaetBeginn, Reisen.Kost1,
    Reisen.Kost2, Reisen.KontAuszahlung, Reisen.Verpflegung AS VerpflegungGesamt,
    SUM(ReisenPauschalen.VerpflPauschKuerzung) AS VerpflPauschKuerzung,
    SUM(ReisenPauschalen.Verpflegungspauschale) - SUM(ReisenPauschalen.VerpflPauschKuerzung) AS Verpflegung,
    Mitarbeiter.Kürzel
  FROM (Reisen LEFT JOIN Mitarbeiter ON Reisen.Reisender = Mitarbeiter.Name)
    LEFT OUTER JOIN ReisenPauschalen ON Reisen.ReiseID = ReisenPauschalen.ReiseID
  GROUP BY Reisen.ReiseID;

-- Trips entered twice (same traveller, times and places); MaxReiseID is the later copy (Form1.Reiseliste.vb)
CREATE VIEW ReisenDublette AS
  SELECT MAX(ReiseID) AS MaxReiseID, MIN(ReiseID) AS MinReiseID, Reisender, BeginnDatum, BeginnUhrzeit, EndeDatum,
    EndeUhrzeit, Startort, Zielort
  FROM Reisen
  GROUP BY Reisender, BeginnDatum, BeginnUhrzeit, EndeDatum, EndeUhrzeit, Startort, Zielort
  HAVING COUNT(*) > 1;

CREATE VIEW tätigkeitsbericht AS
  SELECT ID, ReiseID, Datum, von, bis, Tätigkeit FROM ReisenTätigkeitsbericht;

CREATE VIEW Einzelaufstellung AS
  SELECT T.ID, T.Datum, T.LandID, Länder.Name AS Landname, T.Kostenart, T.Zusatztext, T.Kosten, T.Beleg, T.Z, T.VoSt,
    T.Konto, T.Kürzung
  FROM tmpAbrechnungDruck T LEFT JOIN Länder ON T.LandID = Länder.LandID;

CREATE VIEW Lohnsteuerbericht AS
  SELECT T.ID, T.Datum, T.LandID, Länder.Name AS Landname, T.Kostenart, T.Betrag, T.Steuerfrei, T.Arbeitslohn,
    T.Pauschal, T.Sachbezug, T.verrechnet
  FROM tmpLohnsteuerDruck T LEFT JOIN Länder ON T.LandID = Länder.LandID;

-- Seed rows
INSERT INTO Optionen (Vers6_0_0, DBVersion) VALUES (1, '00006.00001.00016');
INSERT INTO tmpMainReport (Reisekostenabrechung, Einzeldarstellung, Lohnsteuerbericht, Tätigkeitsbericht)
  VALUES (1, 0, 0, 0);
INSERT INTO Passtabelle (Name, Passwort, Kuerzel, Zugriff_RK, IstAdmin_RK, IstVollzugriff_RK, Aktiv, DruckName,
  x_guid, x_ersteller, x_angelegt, x_geaendert, KeinEntwHinw, KeinBackupHinw)
  VALUES ('Administrator', '', '[ADM]', 'Vollzugriff', 1, 1, 1, 'Administrator',
  '{6F1C2A4E-0B7D-4C55-9E21-3A8F0D2B7C10}', 'Administrator', '2021-01-01 00:00:00', '2021-01-01 00:00:00', 0, 0);

INSERT INTO Einstellungen (Einstellung, Wert) VALUES ('FirmendatenFibuBeleg', 'TRK-');
INSERT INTO Einstellungen (Einstellung, Wert) VALUES ('MinStundenPauschale1', '8');
INSERT INTO Einstellungen (Einstellung, Wert) VALUES ('MinStundenPauschale2', '14');
INSERT INTO Einstellungen (Einstellung, Wert) VALUES ('MinStundenPauschale3', '24');

INSERT INTO Waehrung (Code, Bezeichnung, Symbol, Aktiv) VALUES ('CHF', 'Schweizer Franken', 'CHF', 1);
INSERT INTO Waehrung (Code, Bezeichnung, Symbol, Aktiv) VALUES ('CZK', 'Tschechische Krone', 'Kč', 1);
INSERT INTO Waehrung (Code, Bezeichnung, Symbol, Aktiv) VALUES ('DKK', 'Dänische Krone', 'kr', 1);
INSERT INTO Waehrung (Code, Bezeichnung, Symbol, Aktiv) VALUES ('PLN', 'Zloty', 'zł', 1);
INSERT INTO Waehrung (Code, Bezeichnung, Symbol, Aktiv) VALUES ('USD', 'US-Dollar', '$', 1);

INSERT INTO Belegarten (Belegart, Kostenart) VALUES ('Übernachtung', 'Übernachtung');
INSERT INTO Belegarten (Belegart, Kostenart) VALUES ('Bewirtung', 'Bewirtung');
INSERT INTO Belegarten (Belegart, Kostenart) VALUES ('Parkgebühren', 'Reisenebenkosten');
INSERT INTO Belegarten (Belegart, Kostenart) VALUES ('Sonstiges', 'Sonstiges');

INSERT INTO Zahlungsarten (Zahlungsart, dienstlich) VALUES ('Bar', 0);
INSERT INTO Zahlungsarten (Zahlungsart, dienstlich) VALUES ('Kreditkarte privat', 0);
INSERT INTO Zahlungsarten (Zahlungsart, dienstlich) VALUES ('Firmenkreditkarte', 1);
INSERT INTO Zahlungsarten (Zahlungsart, dienstlich) VALUES ('Rechnung an Firma', 1);

INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Reisen', 'Neue Reise anlegen', 'ReiNeu', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Reisen', 'Reise löschen', 'ReiLöschen', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Reisen', 'Reise abrechnen', 'ReiAbrech', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Reisen', 'Reiseantrag genehmigen', 'ReiGenehmigen', 0, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Reisen', 'Reise ohne Antrag anlegen', 'ReiOhneAntrag', 0, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Reisen', 'Freigabecode erzeugen', 'ReiCodeErzeugen', 0, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Reisen', 'Abgeschlossene Reise zurücksetzen', 'ReiZurück', 0, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Reisen', 'Reise innerhalb von 24 Stunden zurücksetzen', 'ReiZurueck24', 0, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Reisen', 'Reise mit Freigabecode zurücksetzen', 'ReiZurueckCode', 0, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Auswertungen', 'Monatsübersicht', 'MoÜbersicht', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Auswertungen', 'Monatsabschluss', 'Monatsabschluss', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Stammdaten', 'Mitarbeiter', 'Mitarbeiter', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Stammdaten', 'Fahrzeuge', 'Fahrzeuge', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Stammdaten', 'Zielorte', 'Zielorte', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Stammdaten', 'Startorte', 'Startorte', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Stammdaten', 'Belegarten', 'Belegarten', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Stammdaten', 'Zahlungsarten', 'Zahlungsarten', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Stammdaten', 'Währungen und Tageskurse', 'Waehrung', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Stammdaten', 'Kostenstellen', 'Kostenstellen', 0, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Stammdaten', 'Pauschalen', 'Pauschalen', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Kontierung', 'Kontierung', 'Kontierung', 0, 0, 1);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Kontierung', 'Kontierungsdaten', 'Kontierungsdaten', 0, 0, 1);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Verwaltung/Administration', 'Firmendaten', 'Firma', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Verwaltung/Administration', 'Neue Firma anlegen', 'FaNeu', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Verwaltung/Administration', 'Firma speichern unter', 'FaSaveAs', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Verwaltung/Administration', 'Datenpfad einstellen', 'EinstellPfad', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Verwaltung/Administration', 'Datensicherung einstellen', 'EinstellBackup', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Verwaltung/Administration', 'Einstellungen prüfen', 'CheckEinstellungen', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Verwaltung/Administration', 'Automatische Nummierung', 'AutoNummer', 0, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Verwaltung/Administration', 'Programm freischalten', 'Freischaltung', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Datenaustausch', 'Datenbank importieren/exportieren', 'DatenbImpExp', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Datenaustausch', 'Reisen importieren/exportieren', 'ImExpReise', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Datenaustausch', 'Einstellungen importieren/exportieren', 'ImExpEinstell', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Datenaustausch', 'FTP-Upload', 'FTPUpload', 0, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Datenaustausch', 'FTP-Einstellungen', 'FTPEinstellungen', 0, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Datenaustausch', 'FTP-Explorer', 'FTPExplorer', 0, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Extras', 'Export gesetzlicher VMA', 'ExportVMA', 0, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Extras', 'Updates suchen', 'Updates', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Extras', 'Automatische Updates', 'UpdatesAuto', 1, 1, 0);
INSERT INTO Zugriff (Programm, Kuerzel, Bereich, Bez, MC, InStandard, InPro, InKontierung) VALUES ('Reisekosten', 'RK', 'Verwaltung/Administration', 'Benutzerverwaltung', 'BBS', 0, 1, 0);

-- Countries (copy of Pauschalen.rkdb Länder; joined by the views and Kontierungsdaten.vb)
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
