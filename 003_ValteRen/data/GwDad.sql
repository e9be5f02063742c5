-- GwDad.GW: the currencies (ClsGwDivisa, frmDivises).
-- The build makes the SQLite file GwDad.GW beside ValteRen.exe from this script (sqlite3 CLI, target
-- GwDataFiles in src/ValteRen.vbproj). Conventions shared with the OleDb replacement (see the top of
-- stubs/OleDb/OleDbConnection.vb): Yes/No columns are BIT holding -1/0, and a NULL written to one
-- becomes 0, as in Jet; dates are DATETIME holding the text 'yyyy-MM-dd HH:mm:ss'; autonumbers are
-- INTEGER PRIMARY KEY AUTOINCREMENT; text is TEXT COLLATE NOCASE; Double columns are DOUBLE (Mono's
-- SQLite provider reads a REAL column back as Single, Jet's Single), Long columns INTEGER. No password
-- (user_version 0). The tables and columns are those the code reads or writes.

CREATE TABLE [Divises] (
  [DivCodi] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [DivCanvi1Euro] DOUBLE DEFAULT 0,
  [DivData] DATETIME,
  [DivDescripció] TEXT COLLATE NOCASE
);

-- Currencies (ISO 4217). DivCanvi1Euro is units of the currency per euro: filled in for the
-- currencies replaced by the euro, whose conversion rates were fixed for good (Council Regulations
-- 2866/98 and later); the others are left at 0 for the user to enter the day's rate.
INSERT INTO Divises (DivCodi, DivDescripció, DivCanvi1Euro, DivData) VALUES
 ('EUR', 'Euro', 1, '1999-01-01 00:00:00'),
 ('ESP', 'Pesseta', 166.386, '1999-01-01 00:00:00'),
 ('ADP', 'Pesseta andorrana', 166.386, '1999-01-01 00:00:00'),
 ('DEM', 'Marc alemany', 1.95583, '1999-01-01 00:00:00'),
 ('FRF', 'Franc francès', 6.55957, '1999-01-01 00:00:00'),
 ('ITL', 'Lira italiana', 1936.27, '1999-01-01 00:00:00'),
 ('PTE', 'Escut portuguès', 200.482, '1999-01-01 00:00:00'),
 ('BEF', 'Franc belga', 40.3399, '1999-01-01 00:00:00'),
 ('NLG', 'Florí neerlandès', 2.20371, '1999-01-01 00:00:00'),
 ('ATS', 'Xíling austríac', 13.7603, '1999-01-01 00:00:00'),
 ('IEP', 'Lliura irlandesa', 0.787564, '1999-01-01 00:00:00'),
 ('FIM', 'Marc finlandès', 5.94573, '1999-01-01 00:00:00'),
 ('LUF', 'Franc luxemburguès', 40.3399, '1999-01-01 00:00:00'),
 ('GRD', 'Dracma grega', 340.75, '2001-01-01 00:00:00'),
 ('USD', 'Dòlar dels Estats Units', 0, NULL),
 ('GBP', 'Lliura esterlina', 0, NULL),
 ('CHF', 'Franc suís', 0, NULL),
 ('JPY', 'Ien japonès', 0, NULL);
