-- Licence database System/Lizenz.rkdb (stands in for the Jet file the Windows installer shipped): no key is stored,
-- so the program runs its own 30-day trial (ModuleMain.GetLizenzKey/CheckApplication); Benutzer collects the
-- workstations (CheckLizenzBenutzer), Optionen the option switches (ModuleMain.CheckOptionen).

CREATE TABLE Lizenz (ID INTEGER PRIMARY KEY AUTOINCREMENT, Lizenzkey TEXT(200), RegName TEXT(255), Datum DATETIME);
CREATE TABLE Benutzer (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT(255), LetzteAnmeldung TEXT(50));
CREATE TABLE Optionen (OptID INTEGER PRIMARY KEY AUTOINCREMENT, KontAuszahlung BIT, ExportproAlpha BIT, ExportVMA BIT);

INSERT INTO Optionen (KontAuszahlung, ExportproAlpha, ExportVMA) VALUES (0, 0, 0);
