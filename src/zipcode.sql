-- Schema of ZipCode.dat (zip code to address, in the program's folder), as mdlPrefFunction reads it
-- (DivideAddress, ConvertZipCodeToAddress). Loaded like prefcustom.sql.
CREATE TABLE tZipCode (
    ID INTEGER,
    ZipCode TEXT,
    Prefecture TEXT,
    City TEXT,
    Street TEXT
);
