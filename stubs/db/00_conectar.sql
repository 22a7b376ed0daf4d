-- Database replacement (PostgreSQL, loaded by start.sh) standing in for the ERP's SQL Server
-- database: the ERP tables that TalteRex.Conectar's own SQL reads and writes, with a small seed,
-- and Conectar's own tables (Conectar creates these itself when they are missing, with the same
-- definitions).

-- ERP users: Conectar.getUsuario, getUsuarios, getPasswordReal (passwords in upper case; the login
-- compares the stored one with the typed one in upper case).
CREATE TABLE SSUSRS (
    CodUsua varchar(10) NOT NULL PRIMARY KEY,
    Descrip varchar(60),
    Password varchar(60)
);
INSERT INTO SSUSRS (CodUsua, Descrip, Password) VALUES
    ('admin', 'Administrador', '1234'),
    ('VENTAS', 'Usuario de ventas', 'VEN1'),
    ('COMPRAS', 'Usuario de compras', 'COM1');

-- ERP report dictionary (Conectar.putRBDiccionario): a view and its text.
CREATE TABLE SSRBDIC (
    Vista varchar(100) NOT NULL PRIMARY KEY,
    Descrip varchar(400)
);

-- ERP report list (Conectar.putReportBuilder): a report file, its path and the caller's fp value.
CREATE TABLE SSRPTS (
    Nombre varchar(100) NOT NULL PRIMARY KEY,
    Ruta varchar(400),
    FP varchar(60)
);

-- Conectar's own tables: settings and per-user permissions as JSON, keyed by the .NET type name
-- (for example Tipo 'cPermisos'), and the installed version of each program.
CREATE TABLE CnxConfiguracion (Tipo varchar(100) NOT NULL PRIMARY KEY, Datos varchar(8000));
CREATE TABLE CnxPermisos (CodUsua varchar(60) NOT NULL, Tipo varchar(100) NOT NULL, Datos varchar(8000), PRIMARY KEY (CodUsua, Tipo));
CREATE TABLE CnxVersion (ID_Programa varchar(100) NOT NULL PRIMARY KEY, Version varchar(30));
