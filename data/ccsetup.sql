-- CCSetup.mdb, the merchant-account wizard's database, as SQLite (Jet type names, read back by
-- stubs/OleDb). The wizard's SecureTextBox fields and the hint hold TripleDES ciphertext in
-- base64, longer than what was typed, so they are LONGTEXT.
CREATE TABLE CCAppTable (ccaID INTEGER PRIMARY KEY AUTOINCREMENT, ccaPraOffID LONG);

CREATE TABLE UserSetupTable (
  usccaID LONG,
  usLogNam TEXT (50) COLLATE NOCASE,
  usPasWor TEXT (255) COLLATE NOCASE,
  usHin LONGTEXT COLLATE NOCASE);

CREATE TABLE CCApp2Table (
  cca2ID INTEGER PRIMARY KEY AUTOINCREMENT, cca2AppID LONG,
  cca2BusNam LONGTEXT, cca2ConNam LONGTEXT, cca2POBox LONGTEXT, cca2Add1 LONGTEXT, cca2Cit LONGTEXT,
  cca2Sta LONGTEXT, cca2Zip LONGTEXT, cca2PriPho LONGTEXT, cca2AltPho LONGTEXT, cca2Fax LONGTEXT,
  cca2EmaAdd LONGTEXT, cca2WebSit LONGTEXT, cca2FedTaxID LONGTEXT);

CREATE TABLE CCApp3Table (
  cca3ID INTEGER PRIMARY KEY AUTOINCREMENT, cca3AppID LONG,
  cca3Nam LONGTEXT, cca3ConNam LONGTEXT, cca3POBox LONGTEXT, cca3Add1 LONGTEXT, cca3Cit LONGTEXT,
  cca3Sta LONGTEXT, cca3Zip LONGTEXT, cca3PriPho LONGTEXT, cca3AltPho LONGTEXT, cca3Fax LONGTEXT,
  cca3EmaAdd LONGTEXT);

CREATE TABLE CCApp4Table (
  cca4ID INTEGER PRIMARY KEY AUTOINCREMENT, cca4AppID LONG,
  cca4FirNam LONGTEXT, cca4LasNam LONGTEXT, cca4Ttl LONGTEXT, cca4SSN LONGTEXT, cca4HomAdd1 LONGTEXT,
  cca4Cit LONGTEXT, cca4Sta LONGTEXT, cca4Zip LONGTEXT, cca4HomPho LONGTEXT, cca4EmaAdd LONGTEXT,
  cca4Owner BIT, cca4Officer BIT);

CREATE TABLE CCApp5Table (
  cca5ID INTEGER PRIMARY KEY AUTOINCREMENT, cca5AppID LONG,
  cca5FinIns LONGTEXT, cca5ConNam LONGTEXT, cca5Add1 LONGTEXT, cca5Cit LONGTEXT, cca5Sta LONGTEXT,
  cca5Zip LONGTEXT, cca5Pho LONGTEXT, cca5TraABA LONGTEXT, cca5AccNum LONGTEXT);

CREATE TABLE CCApp5_1Table (
  cca5_1ID INTEGER PRIMARY KEY AUTOINCREMENT, cca5_1AppID LONG,
  cca5_1AmeExp BIT, cca5_1Dis BIT, cca5_1DinClu BIT, cca5_1CheVer BIT, cca5_1JCB BIT,
  cca5_1AmeExpNum LONGTEXT, cca5_1DisNum LONGTEXT, cca5_1DinCluNum LONGTEXT, cca5_1JCBNum LONGTEXT,
  cca5_1CheVerNum LONGTEXT);

CREATE TABLE CCApp6Table (
  cca6ID INTEGER PRIMARY KEY AUTOINCREMENT, cca6AppID LONG,
  cca6PreMerAccNo BIT, cca6PreMerAccYes BIT, cca6PrePro BIT, cca6CurPro BIT,
  cca6AnnVol LONGTEXT, cca6ProNam LONGTEXT, cca6AveTic LONGTEXT, cca6MerNum LONGTEXT, cca6ReaCha LONGTEXT);

CREATE TABLE CCApp7Table (cca7ID INTEGER PRIMARY KEY AUTOINCREMENT);

CREATE TABLE CCApp8Table (
  cca8ID INTEGER PRIMARY KEY AUTOINCREMENT, cca8AppID LONG,
  cca8YeaCurOwn LONGTEXT, cca8YeaInBus LONGTEXT, cca8ForOwn TEXT (50) COLLATE NOCASE, cca8ForOwnOth LONGTEXT);

CREATE TABLE CCAppStatusTable (ccaStaID INTEGER PRIMARY KEY AUTOINCREMENT);

CREATE TABLE CCSetupTable (ccsID INTEGER PRIMARY KEY AUTOINCREMENT);

-- The choices of the wizard's "Form of Ownership" list.
CREATE TABLE OwnershipValues (ovText TEXT (50) COLLATE NOCASE);
INSERT INTO OwnershipValues (ovText) VALUES
  ('Sole Proprietorship'), ('Partnership'), ('Corporation'), ('Limited Liability Company'),
  ('Non-Profit Organization'), ('Government'), ('Other');
