-- Database replacement (PostgreSQL, loaded by start.sh) standing in for the ERP's SQL Server
-- database: the T-SQL names the program's SQL uses, and the ERP tables and columns that MeldeVik
-- reads and writes, with a small seed. The program's own tables (ObnoLia*) are not here: the
-- program creates them at its first start (DataAccess.CrearInicial).

-- T-SQL names used by the program's SQL.
CREATE DOMAIN datetime AS timestamp(3);
CREATE FUNCTION year(timestamp) RETURNS int AS $$ SELECT CAST(EXTRACT(YEAR FROM $1) AS int) $$ LANGUAGE sql IMMUTABLE;
CREATE FUNCTION year(timestamptz) RETURNS int AS $$ SELECT CAST(EXTRACT(YEAR FROM $1) AS int) $$ LANGUAGE sql STABLE;
CREATE FUNCTION month(timestamp) RETURNS int AS $$ SELECT CAST(EXTRACT(MONTH FROM $1) AS int) $$ LANGUAGE sql IMMUTABLE;
CREATE FUNCTION month(timestamptz) RETURNS int AS $$ SELECT CAST(EXTRACT(MONTH FROM $1) AS int) $$ LANGUAGE sql STABLE;

-- Company, with the exchange factor in use.
CREATE TABLE SACONF (CodSucu varchar(5), Descrip varchar(60), TaxId varchar(20), MesCurso datetime, IdVersion int, Factor numeric(28,8));
INSERT INTO SACONF VALUES ('00000', 'COMERCIAL DEMO, C.A.', 'J-00000000-0', '2026-12-01', 101000000, 40.5);

-- Instance (category) tree.
CREATE TABLE SAINSTA (CodInst int NOT NULL PRIMARY KEY, Descrip varchar(40), InsPadre int, TipoIns smallint, Nivel int, Descto numeric(28,4), DEsComp smallint, DEsSeri smallint, DEsLote smallint, DEsComi smallint, DEsCorrel smallint, DigitosC smallint, DEsTabla smallint);
INSERT INTO SAINSTA VALUES
    (1, 'GENERAL', 0, 0, 1, 0, 1, 0, 0, 0, 0, 0, 0),
    (2, 'FERRETERIA', 1, 0, 2, 0, 1, 0, 0, 0, 0, 0, 0),
    (3, 'HERRAMIENTAS', 2, 1, 3, 0, 1, 0, 0, 0, 0, 0, 0),
    (4, 'VIVERES', 1, 1, 2, 0, 1, 0, 0, 0, 0, 0, 0),
    (5, 'MEDICINAS', 1, 0, 2, 0, 1, 0, 1, 0, 0, 0, 0),
    (6, 'VACUNAS', 5, 1, 3, 0, 1, 0, 1, 0, 0, 0, 0);

-- Products and services. Unidad is the packed unit's description; ImpPorc the tax percent.
CREATE TABLE SAPROD (CodProd varchar(15) NOT NULL PRIMARY KEY, Descrip varchar(60), Refere varchar(20), Marca varchar(30), CodInst int,
    Activo smallint, EsServ smallint, EsEnser smallint, EsEmpaque smallint, CantEmpaq numeric(28,4), Unidad varchar(20), DEsLote smallint,
    Existen numeric(28,4), ImpPorc numeric(28,4), CostAnt numeric(28,4), CostAct numeric(28,4), CostPro numeric(28,4),
    Precio1 numeric(28,4), Precio2 numeric(28,4), Precio3 numeric(28,4), PrecioU1 numeric(28,4), PrecioU2 numeric(28,4), PrecioU3 numeric(28,4));
INSERT INTO SAPROD VALUES
    ('MART001', 'MARTILLO DE UNA 16 OZ', 'HER-100', 'TRUPER', 3, 1, 0, 0, 0, 0, '', 0, 25, 16, 790, 810, 800, 1215, 1134, 1053, 0, 0, 0),
    ('MART002', 'MARTILLO DE BOLA 24 OZ', 'HER-100', 'TRUPER', 3, 1, 0, 0, 0, 0, '', 0, 12, 16, 790, 810, 800, 1215, 1134, 1053, 0, 0, 0),
    ('DEST001', 'DESTORNILLADOR PLANO 1/4', 'HER-200', 'STANLEY', 3, 1, 0, 0, 0, 0, '', 0, 40, 16, 200, 202.5, 201, 405, 364.5, 324, 0, 0, 0),
    ('ARRZ001', 'ARROZ BLANCO 1 KG', 'VIV-100', 'MARY', 4, 1, 0, 0, 1, 24, 'CAJA X 24', 0, 10, 0, 1900, 1944, 1920, 2430, 2349, 2268, 101.25, 97.88, 94.5),
    ('ACEI001', 'ACEITE VEGETAL 1 L', 'VIV-200', 'VATEL', 4, 1, 0, 0, 0, 0, '', 0, 0, 0, 120, 121.5, 121, 162, 153.9, 145.8, 0, 0, 0),
    ('VAC001', 'VACUNA ANTIGRIPAL', 'MED-100', 'PFIZER', 6, 1, 0, 0, 0, 0, '', 1, 30, 0, 400, 405, 402, 607.5, 567, 526.5, 0, 0, 0),
    ('FLETE01', 'SERVICIO DE FLETE', '', '', 1, 1, 1, 0, 0, 0, '', 0, 0, 16, 0, 0, 0, 810, 810, 810, 0, 0, 0),
    ('INAC001', 'CINCEL DE ACERO (DESCONTINUADO)', 'HER-300', 'STANLEY', 3, 0, 0, 0, 0, 0, '', 0, 0, 16, 100, 100, 100, 200, 190, 180, 0, 0, 0),
    ('ESCR001', 'ESCRITORIO DE OFICINA', '', '', 1, 1, 0, 1, 0, 0, '', 0, 1, 0, 8100, 8100, 8100, 0, 0, 0, 0, 0, 0);

CREATE TABLE SACODBAR (CodProd varchar(15) NOT NULL, CodAlte varchar(25) NOT NULL);
INSERT INTO SACODBAR VALUES ('MART001', '7501206612345'), ('ARRZ001', '7591234000017'), ('DEST001', '7501206699001');

-- Warehouses, stock per warehouse and lots.
CREATE TABLE SADEPO (CodUbic varchar(10) NOT NULL PRIMARY KEY, Descrip varchar(60));
INSERT INTO SADEPO VALUES ('01', 'ALMACEN PRINCIPAL'), ('02', 'TIENDA');
CREATE TABLE SAEXIS (CodProd varchar(15) NOT NULL, CodUbic varchar(10) NOT NULL, Existen numeric(28,4));
INSERT INTO SAEXIS VALUES ('MART001', '01', 20), ('MART001', '02', 5), ('MART002', '01', 12), ('DEST001', '02', 40), ('ARRZ001', '01', 10), ('VAC001', '01', 30);
CREATE TABLE SALOTE (CodProd varchar(15) NOT NULL, NroLote varchar(20) NOT NULL, CodUbic varchar(10), Cantidad numeric(28,4), Costo numeric(28,4),
    Precio1 numeric(28,4), Precio2 numeric(28,4), Precio3 numeric(28,4), PrecioU1 numeric(28,4), PrecioU2 numeric(28,4), PrecioU3 numeric(28,4));
INSERT INTO SALOTE VALUES ('VAC001', 'L-2601', '01', 10, 405, 607.5, 567, 526.5, 0, 0, 0), ('VAC001', 'L-2602', '01', 20, 405, 607.5, 567, 526.5, 0, 0, 0);

-- Suppliers, purchases with their lines, and sales lines.
CREATE TABLE SAPROV (CodProv varchar(10) NOT NULL PRIMARY KEY, Descrip varchar(60), Clase varchar(10), ID3 varchar(20), Activo smallint);
INSERT INTO SAPROV VALUES
    ('P001', 'FERRETERIA EL MARTILLO, C.A.', 'NACIONAL', 'J-12345678-9', 1),
    ('P002', 'DISTRIBUIDORA DE VIVERES ORIENTE', 'NACIONAL', 'J-98765432-1', 1),
    ('P003', 'IMPORTADORA CERRADA, S.A.', 'EXTERIOR', 'J-55555555-5', 0);
CREATE TABLE SACOMP (TipoCom varchar(12) NOT NULL, NumeroD varchar(20) NOT NULL, CodProv varchar(10) NOT NULL, FechaE datetime, CodUsua varchar(10));
INSERT INTO SACOMP VALUES
    ('COD_ENTRADA', 'C-0001', 'P001', CURRENT_DATE - 10, 'admin'),
    ('E1', 'C-0002', 'P002', CURRENT_DATE - 40, 'admin');
CREATE TABLE SAITEMCOM (TipoCom varchar(12) NOT NULL, NumeroD varchar(20) NOT NULL, CodProv varchar(10) NOT NULL, NroLinea int NOT NULL,
    CodItem varchar(15), Descrip1 varchar(60), Cantidad numeric(28,4), Costo numeric(28,4), Precio1 numeric(28,4), Precio2 numeric(28,4), Precio3 numeric(28,4));
INSERT INTO SAITEMCOM VALUES
    ('COD_ENTRADA', 'C-0001', 'P001', 1, 'MART001', 'MARTILLO DE UNA 16 OZ', 10, 810, 1215, 1134, 1053),
    ('COD_ENTRADA', 'C-0001', 'P001', 2, 'DEST001', 'DESTORNILLADOR PLANO 1/4', 20, 202.5, 405, 364.5, 324),
    ('E1', 'C-0002', 'P002', 1, 'ARRZ001', 'ARROZ BLANCO 1 KG', 10, 1944, 2430, 2349, 2268),
    ('E1', 'C-0002', 'P002', 2, 'ACEI001', 'ACEITE VEGETAL 1 L', 24, 121.5, 162, 153.9, 145.8);
CREATE TABLE SAITEMFAC (TipoFac varchar(2) NOT NULL, NumeroD varchar(20) NOT NULL, CodItem varchar(15), FechaE datetime, Cantidad numeric(28,4));
INSERT INTO SAITEMFAC VALUES
    ('A', 'F-0101', 'MART001', CURRENT_DATE - 5, 2),
    ('A', 'F-0102', 'ARRZ001', CURRENT_DATE - 60, 1),
    ('A', 'F-0050', 'DEST001', CURRENT_DATE - 420, 3);

-- Additional tables of the ERP (the yearly-currency group is added by the program's options).
CREATE TABLE SAAGRUPOS (CodTbl varchar(10) NOT NULL, NumGrp int NOT NULL, NombreGrp varchar(40));

-- Permissions of the ERP users in the program (Conectar's JSON): admin every one, VENTAS a few
-- (prices only, costs hidden and locked), COMPRAS none (refused at login).
INSERT INTO CnxPermisos (CodUsua, Tipo, Datos) VALUES
    ('admin', 'cPermisos', '{"Save":true,"AccMaestroProducto":true,"AccOcultarCostos":false,"AccNoModificarMaestroItem":false,"AccActFactorCompras":true,"AccActualizacionMasiva":true,"AccActualizacionFactor":true,"AccResturarPrecios":true,"AccResturarPreciosCompras":true,"AccActualizarCostos":true,"AccActualizarLotes":true,"AccHistoricoFactor":true}'),
    ('VENTAS', 'cPermisos', '{"Save":true,"AccMaestroProducto":true,"AccOcultarCostos":true,"AccNoModificarMaestroItem":true,"AccHistoricoFactor":true}');
