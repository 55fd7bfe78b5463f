-- The database these libraries use (SQL Server, T-SQL), in its plainest form.
-- Run it on an empty database; the data layer's SQL matches these tables and procedures.

-- =====================================================================
-- ABCP: messages, permissions, machine lockout, users
-- =====================================================================

-- Messages and flags (ABCP.DataLayer.CLS_Message; columns: CLS_MessageInfo.FieldName).
-- MTIPO__77 is CLS_MessageInfo.eMessageType, MSTATUS77 its eStatus; the text is in MLINEA177.
CREATE TABLE Messages (
    ID int IDENTITY PRIMARY KEY,
    MTIPO__77 int,
    MSTATUS77 int,
    MCVEDES77 int,
    MNOMORI77 nvarchar(max),
    MFHACAP77 datetime2,
    MHRACAP77 nvarchar(max),
    MFHAINI77 datetime2,
    MFHAFIN77 datetime2,
    MLINEA177 nvarchar(max),
    MSENDER77 int,
    MCONFIRM77 bit,
    mAsunto nvarchar(max),
    mUbicacion nvarchar(max),
    ScheduleCode nvarchar(max),
    ActivityId int,
    HTMLField nvarchar(max),
    MCIDCONFIRM77 int,
    DestinoMails nvarchar(max),
    IdHelp1 int,
    IdHelp2 int,
    IdHelp3 int,
    Ayuda1 nvarchar(max),
    Ayuda2 nvarchar(max),
    Ayuda3 nvarchar(max),
    MHORAINI nvarchar(max)
);

-- Permissions (ABCP.DataLayer.CLS_Permission; columns: CLS_PermissionInfo.FieldName, plus UserDefault).
CREATE TABLE Permissions (
    ID int IDENTITY PRIMARY KEY,
    CVESIST int,
    PERMISO int,
    DESPERMIT nvarchar(max),
    UserDefault bit
);

-- Users (ABCP.DataLayer.CLS_User; columns: CLS_UserInfo.FieldName).
CREATE TABLE Users (
    Id int IDENTITY PRIMARY KEY,
    INICPW nvarchar(max),
    NOMBREPW nvarchar(max),
    LOGIN nvarchar(max),
    PASET nvarchar(max),
    PUESTO int,
    NIVEL int,
    DIAINI smallint,
    DIAFIN smallint,
    HORAINI datetime2,
    HORAFIN datetime2,
    DIAS nvarchar(max),
    EMAIL nvarchar(max),
    CODIGO nvarchar(max),
    IDJEFE int,
    USAR_EMAIL bit
);

-- Failed logins per machine (ABCP.DataLayer.CLS_LockTable).
CREATE TABLE LockTable (
    MAC nvarchar(50) PRIMARY KEY,
    Info_Equipo nvarchar(max),
    LoginRetries int
);

-- =====================================================================
-- Estuder: menu options and files, menu permissions, module variables,
-- option types, installed version, ribbon
-- =====================================================================



-- =====================================================================
-- eBOOK books: book records, templates, projects, relational block ids
-- =====================================================================



-- =====================================================================
-- eBOOK attachments: file attachments, field attachments
-- =====================================================================

-- eBOOK.DataLayer.CLS_FileAttach: files attached to a program section (ProgramSec, IdSec).
CREATE TABLE FileAttach (
    Id          INT IDENTITY(1,1) PRIMARY KEY,
    FileName    NVARCHAR(260)  NOT NULL,
    FileData    VARBINARY(MAX) NULL,
    FileSize    INT            NOT NULL,
    AttachDate  DATETIME       NOT NULL,
    ContentType NVARCHAR(50)   NOT NULL,
    ProgramSec  NVARCHAR(100)  NOT NULL,
    IdSec       INT            NOT NULL
);

-- eBOOK.DataLayer.CLS_FileAttach.UpdatedbEf_TempCrystal: Crystal report template bytes.
CREATE TABLE dbEf_TempCrystal (
    idEf_TemCrystal INT IDENTITY(1,1) PRIMARY KEY,
    FileData        VARBINARY(MAX) NULL
);

-- eBOOK.DataLayer.CLS_FileFieldAttachmentDAO: one file on one field of one book row.
CREATE TABLE FileFieldAttachment (
    Id           INT IDENTITY(1,1) PRIMARY KEY,
    BookId       INT            NOT NULL,
    SectionType  NVARCHAR(50)   NOT NULL,
    RowId        INT            NOT NULL,
    FieldName    NVARCHAR(128)  NOT NULL,
    FileName     NVARCHAR(260)  NOT NULL,
    FileData     VARBINARY(MAX) NULL,
    FileSize     FLOAT          NOT NULL,
    ContentType  NVARCHAR(50)   NOT NULL,
    UploadDate   DATETIME       NOT NULL,
    UserInitials NVARCHAR(50)   NOT NULL
);



-- =====================================================================
-- eBOOK virtual books, integrator, screen layouts
-- =====================================================================

