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



-- =====================================================================
-- eBOOK virtual books, integrator, screen layouts
-- =====================================================================

