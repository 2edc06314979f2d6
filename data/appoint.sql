-- APPOINT.MDB, the appointment book, as SQLite (Jet type names, read back by stubs/OleDb).
CREATE TABLE APTable (
  ApPatID LONG,
  ApDat DATETIME,
  ApStaTim DATETIME,
  ApEndTim DATETIME,
  ApRecTyp LONG,
  ApOpeNum LONG,
  ApSta LONG,
  ApAppSta LONG);

CREATE TABLE ApTypTable (ApTypID INTEGER PRIMARY KEY AUTOINCREMENT, ApTypDes TEXT (50) COLLATE NOCASE);
