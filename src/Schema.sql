-- Database schema of the inventory plug-in, in the plainest form that SQLite takes. The host's
-- SQL Server tables are replaced by these; the plug-in's T-SQL runs on them through the data source
-- stand-in. TORTERIO_DOX is the second file that the data source attaches under that name.

CREATE TABLE T_UM_INVENTAR_SAP (
    Anlagennummer varchar(12) NOT NULL,
    Anlagenunternummer varchar(4),
    Kostenstelle varchar(10),
    Verantw_Kostenstelle varchar(10),
    Standort varchar(10),
    Anlagenklasse varchar(8),
    Aktivierungsdatum varchar(8),
    Zuweisungsdatum varchar(8),
    Inventarnummer varchar(25),
    Bezeichnung varchar(50),
    [Bezeichnung 2] varchar(50),
    Seriennummer varchar(30),
    Anforderungsnummer varchar(20),
    Hierarchiebereich varchar(20),
    ORG varchar(20),
    AEND_AKOSTENSTELLE varchar(10),
    IXFMS_RKVID varchar(50),
    NICHT_GEFUNDEN bit,
    VONDAT date,
    Barcode varchar(50),
    ORGBEZ varchar(20),
    AWERT float,
    RWERT float,
    Typ varchar(50),
    Nummer varchar(50),
    Mac varchar(50)
);

CREATE TABLE T_KOSTEN (ID varchar(10) NOT NULL, NAME varchar(100));

CREATE TABLE T_LIEGENSCHAFT (LIEGID int, SAP_ANLAGEN_NR varchar(10), Wirtschaftskoerper varchar(100));

CREATE TABLE T_UM_ANLAGEKLASSE (AnlKl varchar(8) NOT NULL, Bezeichnung varchar(100));

CREATE TABLE T_FMS_Person (DSTNRK varchar(20), ORGBEZ varchar(100), AUSDAT date, PENSDT date, PersType int);

-- A room's first 10 characters are its site's SAP_ANLAGEN_NR.
CREATE TABLE QRR_RAUM (RKV_ID varchar(50) NOT NULL, TUERSNR varchar(20) DEFAULT '', RAUMBUCHNUMMER varchar(20) DEFAULT '');

-- Rights of the host's security provider: one row a user, policy and project (NULL for none).
CREATE TABLE T_SEC_RIGHTS (
    ID integer PRIMARY KEY,
    USER_NAME varchar(100) NOT NULL,
    POLICY varchar(100) NOT NULL,
    PROJECT varchar(100),
    ALLOW_READ bit NOT NULL,
    ALLOW_WRITE bit NOT NULL,
    GROUP_LEVEL int NOT NULL
);

-- Documents of the host's document store: categories, words and the files filed under them.
CREATE TABLE T_DOC_CATEGORY (ID varchar(20) NOT NULL, NAME varchar(100), DESCRIPTION varchar(100), FOLDER varchar(100));
CREATE TABLE T_DOC_WORD (CAT_ID int NOT NULL, WID int NOT NULL, NAME varchar(100));
CREATE TABLE T_DOCUMENTS (ID integer PRIMARY KEY, CAT_ID int NOT NULL, WID int NOT NULL, DOC_KEY varchar(100) NOT NULL, PATH varchar(500) NOT NULL);

CREATE TABLE TORTERIO_DOX.OT_INVENTAR (
    UID varchar(36) NOT NULL,
    HID varchar(50),
    Anlagennummer varchar(12),
    Anlagenunternummer varchar(4),
    Kostenstelle varchar(10),
    Verantw_Kostenstelle varchar(10),
    Standort varchar(10),
    Anlagenklasse varchar(8),
    Aktivierungsdatum varchar(8),
    Zuweisungsdatum varchar(8),
    Inventarnummer varchar(25),
    Bezeichnung varchar(50),
    Bezeichnung2 varchar(50),
    Seriennummer varchar(30),
    Anforderungsnummer varchar(20),
    Hierarchiebereich varchar(20),
    ORG varchar(20),
    AEND_AKOSTENSTELLE varchar(10),
    IXFMS_RKVID varchar(50),
    NICHT_GEFUNDEN bit,
    Barcode varchar(50),
    ORGBEZ varchar(20),
    VONDAT date,
    Mac varchar(50),
    Typ varchar(50),
    Nummer varchar(50)
);

CREATE TABLE TORTERIO_DOX.PIDX (
    uid varchar(36) NOT NULL,
    HID varchar(50),
    HID_TYPEID int,
    State int,
    Childs int,
    intend int,
    Name varchar(250),
    sort_type int,
    cruid int,
    crdat datetime,
    chuid int,
    chdat datetime,
    type_uid varchar(36),
    ref_template_UID varchar(36)
);

CREATE TABLE TORTERIO_DOX.PIDX_ASSIGNS (xid varchar(36), id1 varchar(50), id2 varchar(50));

CREATE TABLE TORTERIO_DOX.TYPE_TABLE_FIELDS (
    ID varchar(36) NOT NULL,
    ID_OLD varchar(36),
    TABLE_NAME varchar(100),
    NAME varchar(100),
    NAME_EXPR varchar(250),
    TYPE varchar(100),
    LENGTH int,
    IS_PROPERTY bit,
    AGGREGATION_EXPRESSION varchar(250),
    IS_VIRTUAL bit,
    IS_VISIBLE bit,
    CATEGORY varchar(100),
    DISPLAY_NAME varchar(100),
    LOOKUP_ID varchar(36),
    IS_SORT bit,
    SORTORDER int,
    SORTBYVALUE bit,
    IS_READONLY bit,
    DEFAULTVALUE varchar(250)
);
