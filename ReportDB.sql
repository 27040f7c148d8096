-- ReportDB.mdb of a catalog's Report folder (IXRORIO1215A\Report\ReportDB.mdb), read by both parts.
-- tblPriceList: one row per model; the counts, surcharges and finished-end adders the order form
-- reads, the drawer-box codes (ValleVik reads them as columns) and one base-price column per door
-- code (XXTH is the default door, and the knob price).
CREATE TABLE tblPriceList (
    MODEL TEXT PRIMARY KEY,
    Type TEXT,
    SC REAL DEFAULT 0, DT REAL DEFAULT 0, FS REAL DEFAULT 0,
    CUBE REAL DEFAULT 0, Knobs REAL DEFAULT 0, Doors REAL DEFAULT 0, Drawers REAL DEFAULT 0,
    Rollouts REAL DEFAULT 0, SHIP_CR REAL DEFAULT 0, Piece_CR REAL DEFAULT 0, SIT REAL DEFAULT 0,
    HINGES REAL DEFAULT 0, FSF REAL DEFAULT 0, Weight REAL DEFAULT 0,
    "THERMO-G1" REAL DEFAULT 0, "THERMO-FE1" REAL DEFAULT 0, "THERMO-G2" REAL DEFAULT 0,
    "THERMO-FE2" REAL DEFAULT 0, "FE-WD" REAL DEFAULT 0,
    PAINT REAL DEFAULT 0, GLAZE REAL DEFAULT 0, GLAZEPNT REAL DEFAULT 0,
    "DS-DTCD" REAL DEFAULT 0, "DS-FSCD" REAL DEFAULT 0,
    XXTH REAL DEFAULT 0, SHK REAL DEFAULT 0, RPM REAL DEFAULT 0
);
-- tblSavedData: the last order's header, one row, columns in the order of the INSERT.
CREATE TABLE tblSavedData (
    PO TEXT, AccNum TEXT, AccName TEXT, ShipTo TEXT, Builder TEXT, ProjectNum TEXT,
    SalesPerson TEXT, Email TEXT, Project TEXT, Lot TEXT, LastSavePath TEXT
);
