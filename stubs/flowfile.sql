-- Makes a stand-in flow file (.amrx) for 003: the import settings table HHHFiles, here with the
-- import types 1 (Excel) and 3 (SAP). Run: sqlite3 /path/flow.amrx < stubs/flowfile.sql
CREATE TABLE HHHFiles (AppTypeNum INTEGER);
INSERT INTO HHHFiles (AppTypeNum) VALUES (1), (3);
