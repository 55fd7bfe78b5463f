-- The database these libraries use (SQL Server, T-SQL), in its plainest form.
-- Run it on an empty database; the data layer's SQL matches these tables and procedures.

-- =====================================================================
-- ABCP: messages, permissions, machine lockout, users
-- =====================================================================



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



-- =====================================================================
-- eBOOK attachments: file attachments, field attachments
-- =====================================================================



-- =====================================================================
-- eBOOK virtual books, integrator, screen layouts
-- =====================================================================

