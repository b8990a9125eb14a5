-- Chart-of-accounts database SKR.rkdb beside the program (stands in for the Jet file the Windows installer shipped):
-- GGKTO maps a cost type (Sachkonto, = Belegarten.Kostenart) to its DATEV SKR03/SKR04 account for employees (A_)
-- and entrepreneurs (U_); SL maps an input-tax rate to its DATEV tax key (Kontierungsdaten.vb, Belegarten.vb).

CREATE TABLE GGKTO (ID INTEGER PRIMARY KEY AUTOINCREMENT, Sachkonto TEXT(100), A_SKR03 TEXT(10), A_SKR04 TEXT(10),
  U_SKR03 TEXT(10), U_SKR04 TEXT(10));
CREATE TABLE SL (ID INTEGER PRIMARY KEY AUTOINCREMENT, Steuer DOUBLE, sl TEXT(10));

INSERT INTO GGKTO (Sachkonto, A_SKR03, A_SKR04, U_SKR03, U_SKR04) VALUES ('Fahrtkosten', '4663', '6663', '4673', '6673');
INSERT INTO GGKTO (Sachkonto, A_SKR03, A_SKR04, U_SKR03, U_SKR04) VALUES ('Verpflegung', '4664', '6664', '4674', '6674');
INSERT INTO GGKTO (Sachkonto, A_SKR03, A_SKR04, U_SKR03, U_SKR04) VALUES ('Übernachtung', '4666', '6660', '4676', '6680');
INSERT INTO GGKTO (Sachkonto, A_SKR03, A_SKR04, U_SKR03, U_SKR04) VALUES ('Reisenebenkosten', '4660', '6650', '4670', '6670');
INSERT INTO GGKTO (Sachkonto, A_SKR03, A_SKR04, U_SKR03, U_SKR04) VALUES ('Bewirtung', '4650', '6640', '4650', '6640');
INSERT INTO GGKTO (Sachkonto, A_SKR03, A_SKR04, U_SKR03, U_SKR04) VALUES ('Sonstiges', '4660', '6650', '4670', '6670');
INSERT INTO GGKTO (Sachkonto, A_SKR03, A_SKR04, U_SKR03, U_SKR04) VALUES ('verrechnete Sachbezüge', '8590', '4940', '8590', '4940');

INSERT INTO SL (Steuer, sl) VALUES (0, '');
INSERT INTO SL (Steuer, sl) VALUES (7, '8');
INSERT INTO SL (Steuer, sl) VALUES (16, '7');
INSERT INTO SL (Steuer, sl) VALUES (19, '9');
