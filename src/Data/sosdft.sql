-- Program settings (sosdft.mdb in the program's data folder). SQLite.
CREATE TABLE sossid (Number INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT, Id2 TEXT, Id3 TEXT, Id4 TEXT, field1 INTEGER, e1 TEXT, e2 TEXT, e3 TEXT);
CREATE TABLE fonts (FontName TEXT, FontSize INTEGER);
CREATE TABLE dfttable (Path TEXT, Name TEXT, dftsav INTEGER);
INSERT INTO sossid (Name, field1) VALUES ('ZalveNex', 1);
INSERT INTO fonts (FontName, FontSize) VALUES ('MS Sans Serif', 8);
INSERT INTO dfttable (Path, Name, dftsav) VALUES ('', 'estimate.mdb', 0);
