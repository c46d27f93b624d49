-- Schema of mychecksumsInfo.sdf, from the Info DataTable of MyChecksumsInfoDataSet1.
CREATE TABLE Info (
    id int NOT NULL,
    filename nvarchar(120) COLLATE NOCASE NOT NULL,
    sequence tinyint NOT NULL,
    infodata image NOT NULL,
    date datetime,
    PRIMARY KEY (id, filename, sequence)
);
