-- Schema of mychecksums.sdf, from the folders and checksums DataTables of MyChecksumsDataSet1.
-- Text compares without regard to case, as SQL Server Compact's default collation does.
CREATE TABLE folders (
    foldername nvarchar(200) COLLATE NOCASE UNIQUE,
    id integer PRIMARY KEY AUTOINCREMENT,
    add_date datetime NOT NULL,
    generated bit NOT NULL,
    md5tot smallint NOT NULL,
    ffptot smallint NOT NULL,
    infotot smallint NOT NULL,
    volume nvarchar(11) COLLATE NOCASE,
    last_seen datetime,
    subfolder nvarchar(100) COLLATE NOCASE
);
CREATE TABLE checksums (
    checksum nchar(32) COLLATE NOCASE NOT NULL,
    filename nvarchar(200) COLLATE NOCASE NOT NULL,
    type nchar(1) COLLATE NOCASE NOT NULL,
    id int NOT NULL,
    generated bit NOT NULL,
    PRIMARY KEY (checksum, id)
);
