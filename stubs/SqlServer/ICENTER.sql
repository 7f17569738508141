-- Stands in for Microsoft SQL Server: the i-Center database, created from this file the first time it is opened.
-- Same dialect as POS.sql (see its header and Database.vb). Tables and procedures are added by the jobs that need them.
GO
