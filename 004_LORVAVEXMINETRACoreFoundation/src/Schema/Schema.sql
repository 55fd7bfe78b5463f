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



-- =====================================================================
-- eBOOK virtual books, integrator, screen layouts
-- =====================================================================

