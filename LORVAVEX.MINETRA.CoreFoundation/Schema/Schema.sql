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

-- Menu items (CLS_MenuInfo).
CREATE TABLE MENU00 (
    Id            int IDENTITY(1,1) PRIMARY KEY,
    IdPadre00     int NOT NULL DEFAULT 0,
    Claves00      nvarchar(50) NULL,
    Opcion00      nvarchar(255) NULL,
    Descri00      nvarchar(255) NULL,
    Activa00      bit NOT NULL DEFAULT 1,
    ProgramCode00 nvarchar(50) NULL,
    UniqueName00  nvarchar(255) NULL
);

-- Option types (CLS_OptionTypeInfo, data class CLS_EXEC02).
CREATE TABLE EXEC02 (
    Id     int IDENTITY(1,1) PRIMARY KEY,
    tipo02 nvarchar(100) NOT NULL,
    ruta02 nvarchar(255) NULL,
    icon02 nvarchar(255) NULL
);

-- The option and file behind a menu item (CLS_MenuOptionInfo, data class CLS_FILE01):
-- IdPadre01 is MENU00.Id, Tipo01 is EXEC02.Id.
CREATE TABLE FILE01 (
    Id               int IDENTITY(1,1) PRIMARY KEY,
    IdPadre01        int NOT NULL,
    Tipo01           int NOT NULL,
    Clave01          nvarchar(50) NULL,
    DescCt01         nvarchar(255) NULL,
    DescLg01         nvarchar(max) NULL,
    Param01          nvarchar(max) NULL,
    UrlDocumentation nvarchar(max) NULL,
    archivo01        nvarchar(max) NULL,
    ProgramCode      nvarchar(50) NULL,
    Icon             varbinary(max) NULL,
    CreationDate     datetime2 NULL,
    ModificationDate datetime2 NULL,
    CreationUser     nvarchar(50) NULL,
    ModificationUser nvarchar(50) NULL,
    FileDate         datetime2 NULL,
    FileSize         int NULL,
    FileData         varbinary(max) NULL
);

-- Who may open a menu item (MENU00.Id): Tipo 0 = a user (Code = initials),
-- 1 = a position (Code = position code), 2 = a group (Code = group code).
CREATE TABLE MenuPermition (
    Tipo      int NOT NULL,
    Code      nvarchar(50) NOT NULL,
    MenuId    int NOT NULL,
    Permition bit NOT NULL,
    PRIMARY KEY (Tipo, Code, MenuId)
);

-- Variables of a module (CLS_ModuleVariablesInfo).
CREATE TABLE MODULE_VARIABLES (
    MODULE_NAME nvarchar(100) NOT NULL,
    VAR_NAME    nvarchar(100) NOT NULL,
    VAR_DESC    nvarchar(255) NULL,
    VAR_TYPE    nvarchar(50) NULL,
    CREATE_DATE datetime2 NULL,
    VAR_MODE    nvarchar(50) NULL,
    PRIMARY KEY (MODULE_NAME, VAR_NAME)
);

-- The installed version; the first row is the main one (Estuder CLS_ProductInfo).
CREATE TABLE ProductInfo (
    Id             bigint IDENTITY(1,1) PRIMARY KEY,
    EstuderVersion nvarchar(50) NOT NULL
);

-- Ribbon pages (ItemType 0, ParentId 0), their groups (1) and items (2, MenuOptionId = MENU00.Id)
-- (CLS_RibbonConfigurationInfo). ChildOrder is the order of an element under its parent, the name
-- the business layer reads it by.
CREATE TABLE RibbonConfiguration (
    Id           int IDENTITY(1,1) PRIMARY KEY,
    ParentId     int NOT NULL DEFAULT 0,
    Description  nvarchar(255) NULL,
    MenuOptionId int NULL,
    ChildOrder   int NOT NULL DEFAULT 0,
    ItemType     int NOT NULL,
    ProgramCode  nvarchar(50) NULL
);



-- =====================================================================
-- eBOOK books: book records, templates, projects, relational block ids
-- =====================================================================

-- Books (eBOOK.DataLayer.CLS_Conf_Bloq): columns named as CLS_BookInfo's properties.
-- Each book's data lives in its header and detail tables (HeaderTableName / DetailTableName, or
-- BookData_Enc_{Id} / BookData_Det_{Id}), which eBOOK.DataLayer.CLS_MAESTRA creates from the template.
CREATE TABLE Conf_Bloq (
    Id int IDENTITY(1,1) PRIMARY KEY,
    Name nvarchar(100) NOT NULL,
    Description nvarchar(255) NULL,
    TemplateId int NOT NULL DEFAULT 0,
    CreateDate datetime NOT NULL,
    CloseDate datetime NOT NULL,
    InitialFolio int NOT NULL DEFAULT 1,
    ActualFolio int NOT NULL DEFAULT 1,
    Status int NOT NULL DEFAULT 0,             -- CLS_BookInfo.eStatus: 0 Active, 1 Inactive
    LastUser nvarchar(50) NULL,
    LastModification datetime NOT NULL,
    Report1 nvarchar(100) NULL,
    Position int NOT NULL DEFAULT 0,
    isMonthlyBook bit NOT NULL DEFAULT 0,
    Report2 nvarchar(100) NULL,
    OptionalProcess nvarchar(255) NULL,
    OptionalParameters nvarchar(255) NULL,
    MandatoryProcess nvarchar(255) NULL,
    MandatoryParameters nvarchar(255) NULL,
    IsVirtualBook bit NOT NULL DEFAULT 0,
    IsWorkSpace bit NOT NULL DEFAULT 0,
    IsInternalBook bit NOT NULL DEFAULT 0,
    IsExcelBook bit NOT NULL DEFAULT 0,
    PartialName1 nvarchar(100) NULL,
    PartialName2 nvarchar(100) NULL,
    PartialName3 nvarchar(100) NULL,
    PartialName4 nvarchar(100) NULL,
    PartialName5 nvarchar(100) NULL,
    TaskList1 int NOT NULL DEFAULT 0,
    TaskList2 int NOT NULL DEFAULT 0,
    Folder nvarchar(255) NULL,
    HeaderTableName nvarchar(128) NULL,
    DetailTableName nvarchar(128) NULL,
    IsForModule bit NOT NULL DEFAULT 0,
    ModuleName nvarchar(100) NULL,
    IdObjetoObligatorio int NOT NULL DEFAULT 0,
    projectId int NOT NULL DEFAULT 0,          -- not 0: the book is held in that project's database
    sobrenombre nvarchar(100) NULL
);

-- Templates (eBOOK.DataLayer.CLS_TemplateDAL), one per Description, and their fields.
CREATE TABLE Templates (
    Id int IDENTITY(1,1) PRIMARY KEY,
    Description nvarchar(255) NOT NULL,
    Version nvarchar(50) NOT NULL
);

CREATE TABLE TemplateFields (
    Id int IDENTITY(1,1) PRIMARY KEY,
    TemplateId int NOT NULL REFERENCES Templates (Id),
    FieldName nvarchar(128) NOT NULL,
    Description nvarchar(255) NOT NULL,
    FieldType nvarchar(100) NOT NULL,
    SectionType nchar(1) NOT NULL,             -- E: header table, D: detail table
    Length int NOT NULL,
    IsMandatory bit NOT NULL,
    TabIndex int NOT NULL,
    Coord_X int NOT NULL,
    Coord_Y int NOT NULL,
    Width int NOT NULL
);

-- Projects (CORP.DataLayer.CLS_Projects_DAL): columns from CLS_ProjectInfo.FieldName.
CREATE TABLE Projects (
    CVE_ENC int IDENTITY(1,1) PRIMARY KEY,
    FHA_ALTA datetime NOT NULL DEFAULT GETDATE(),
    PROJECTKEY nvarchar(100) NOT NULL DEFAULT '',
    PROJECTCODE nvarchar(50) NOT NULL DEFAULT '',
    PROJECTNAME nvarchar(100) NOT NULL DEFAULT '',
    EBOOKSERVER nvarchar(100) NOT NULL DEFAULT '',
    EBOOKDATABASE nvarchar(100) NOT NULL DEFAULT '',
    EBOOKUSER nvarchar(100) NOT NULL DEFAULT '',
    EBOOKPASSWORD nvarchar(100) NOT NULL DEFAULT '',
    CONFIGSERVER nvarchar(100) NOT NULL DEFAULT '',
    CONFIGDATABASE nvarchar(100) NOT NULL DEFAULT '',
    CONFIGUSER nvarchar(100) NOT NULL DEFAULT '',
    CONFIGPASSWORD nvarchar(100) NOT NULL DEFAULT '',
    PASSWORDSERVER nvarchar(100) NOT NULL DEFAULT '',
    PASSWORDDATABASE nvarchar(100) NOT NULL DEFAULT '',
    PASSWORDUSER nvarchar(100) NOT NULL DEFAULT '',
    PASSWORDPASSWORD nvarchar(100) NOT NULL DEFAULT '',
    MINETRASERVER nvarchar(100) NOT NULL DEFAULT '',
    MINETRADATABASE nvarchar(100) NOT NULL DEFAULT '',
    MINETRAUSER nvarchar(100) NOT NULL DEFAULT '',
    MINETRAPASSWORD nvarchar(100) NOT NULL DEFAULT '',
    LICENSEOBJECTID nvarchar(100) NOT NULL DEFAULT '',
    LICENSESERIAL nvarchar(100) NOT NULL DEFAULT '',
    CONSECUTIVO int NOT NULL DEFAULT 0,
    EXE_VERSION nvarchar(50) NOT NULL DEFAULT ''
);

-- Relational block ids (eBook.CLS_IDRELACIONAL): one row per block and document, with the header
-- key of the related block once it is known.
CREATE TABLE KRDOC_BLOQ_REL (
    ID_REL int IDENTITY(1,1) PRIMARY KEY,
    CVE_BLOQ int NOT NULL,
    NUM_DOC int NOT NULL,
    CVE_ENC int NULL
);
GO

CREATE PROCEDURE SP_CREAR_ID_RELACIONAL
    @CVE_KRDOC_BLOQ_REL int,
    @NUM_DOCUMENTO int
AS
    INSERT INTO KRDOC_BLOQ_REL (CVE_BLOQ, NUM_DOC) VALUES (@CVE_KRDOC_BLOQ_REL, @NUM_DOCUMENTO);
GO

CREATE PROCEDURE SP_ACTUALIZAR_CVE_ENC_BLOQUE_REL
    @CVE_BLOQUE int,
    @NUM_DOCUMENTO int,
    @CVE_ENCABEZADO int
AS
    UPDATE KRDOC_BLOQ_REL SET CVE_ENC = @CVE_ENCABEZADO WHERE CVE_BLOQ = @CVE_BLOQUE AND NUM_DOC = @NUM_DOCUMENTO;
GO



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

-- Source of a virtual book, one row per key column (CLS_Conf_TransfVirtual). UseFile = 1: the source
-- is the file FileName (its worksheet WorkSheet, or else its Access table UTable); otherwise the table
-- UServidor.UDatabase.UTableSchema.UTable. UStoredProcedure: the copy procedure VirtualBook_{book id}
-- that CLS_BookVirtual.GenerateStoredProcedure writes.
CREATE TABLE Conf_TransfVirtual (
    UCve_bloq        int            NOT NULL,
    UKeyCol          nvarchar(128)  NOT NULL,
    UServidor        nvarchar(255)  NULL,
    UUsuario         nvarchar(128)  NULL,
    UPassword        nvarchar(128)  NULL,
    UDatabase        nvarchar(128)  NULL,
    UTableSchema     nvarchar(128)  NULL,
    UTable           nvarchar(255)  NULL,
    UseFile          int            NOT NULL DEFAULT 0,
    FileName         nvarchar(500)  NULL,
    WorkSheet        nvarchar(255)  NULL,
    UStoredProcedure nvarchar(128)  NULL,
    PRIMARY KEY (UCve_bloq, UKeyCol)
);

-- Columns of a virtual book, one row per mapped column (CLS_FileVirtualConf): source column Org_Col
-- fills book column Nom_Col. Inc_Col, Key_Col: 'T' or 'F'. Tip_Col: CLA, FEC, NUM, TXT, OTR.
CREATE TABLE FileVirtualConf (
    Cve_Bloq     int            NOT NULL,
    Nom_Col      nvarchar(128)  NOT NULL,
    Des_Bloq     nvarchar(255)  NULL,
    Hoja_Trabajo nvarchar(255)  NULL,
    Id_Doc       int            NULL,
    Inc_Col      char(1)        NULL,
    Key_Col      char(1)        NULL,
    Org_Col      nvarchar(128)  NULL,
    Tip_Col      char(3)        NULL,
    Ult_Archivo  nvarchar(500)  NULL,
    Ult_Import   datetime2      NULL,
    PRIMARY KEY (Cve_Bloq, Nom_Col)
);

-- Screen layouts, header table of the internal book eControlLayout (CLS_eControlLayout_Info): the
-- project default (IsDefault = 1) or a user's own layout (UserId) per form, layout name and extra key.
CREATE TABLE eControlLayout (
    NUM_DOC    int            IDENTITY(1,1) PRIMARY KEY,
    FormName   nvarchar(255)  NOT NULL,
    LayoutName nvarchar(255)  NOT NULL,
    ExtraKey   nvarchar(255)  NOT NULL DEFAULT '',
    LayoutXml  nvarchar(max)  NULL,
    IsDefault  bit            NOT NULL DEFAULT 0,
    UserId     nvarchar(128)  NULL,
    fha_cambio datetime       NOT NULL DEFAULT GETDATE()
);

