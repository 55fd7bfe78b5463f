-- The database these libraries use (SQL Server, T-SQL), in its plainest form.
-- Run it on an empty database; the data layer's SQL matches these tables and procedures.

-- =====================================================================
-- ABCP: messages, permissions, machine lockout, users
-- =====================================================================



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

