/*
 * Runs Conectar against a live PostgreSQL database and checks what each call gives back: mapping
 * rows to objects, transactions, schema checks and drops, bulk loads, stored settings, users and
 * report registration. Every test uses one Conectar field. Each test drops its tstcnx_ objects
 * before creating them, so a leftover from an earlier failed run does not break the CREATE, and
 * most drop them again at the end.
 */
using System;
using System.Data;
using System.Linq;
using TalteRex.DB;
using Xunit;

namespace TalteRex.Tests
{
    /// <summary>
    /// Conectar contra la base de reemplazo: antes se corre stubs/db/start.sh con la carpeta de
    /// salida de las pruebas (deja alli el archivo de conexion y ProveedorBD=PostgreSQL) y las
    /// pruebas corren desde esa carpeta. Las tablas de prueba empiezan por tstcnx_.
    /// </summary>
    public class ConectarTests
    {
        /// <summary>
        /// xUnit builds a new instance of the class for each test, so each test gets its own
        /// Conectar.
        /// </summary>
        private readonly Conectar cn = new Conectar();

        /// <summary>
        /// Each property has a different target type, so one row checks every conversion. Texto
        /// starts as "sin" to show that a NULL column leaves the initial value in place.
        /// </summary>
        public class cFila
        {
            public string Nombre { get; set; }
            public decimal Monto { get; set; }
            public int Cantidad { get; set; }
            public bool Activo { get; set; }
            public DateTime Fecha { get; set; }
            public string Texto { get; set; } = "sin";
        }

        /// <summary>
        /// Used both as the stored configuration and as the permissions object.
        /// </summary>
        public class cAjustesPrueba
        {
            public int Decimales { get; set; }
            public bool Activo { get; set; }
            public string Texto { get; set; }
        }

        /// <summary>
        /// Reads the first cell of the first row. COUNT(*) comes back as bigint in PostgreSQL,
        /// hence the Convert.
        /// </summary>
        private int Cuenta(string sql) => Convert.ToInt32(cn.Tabla(sql).Rows[0][0]);

        [Fact]
        public void Filas_como_lista_y_como_objeto()
        {
            Assert.Contains("admin", cn.Listas<cUsuario>("SELECT CodUsua FROM SSUSRS").Select(u => u.CodUsua));

            // The casts make each column type differ from its property: numeric to decimal, bigint
            // to int, smallint 1 to true, date to DateTime, and NULL leaves Texto as "sin".
            var f = cn.Objeto<cFila>("SELECT 'x' AS Nombre, CAST(2.5 AS numeric(28,8)) AS Monto, CAST(3 AS bigint) AS Cantidad, "
                                   + "CAST(1 AS smallint) AS Activo, CAST('2024-05-06' AS date) AS Fecha, CAST(NULL AS varchar(10)) AS Texto");
            Assert.Equal(("x", 2.5m, 3, true, new DateTime(2024, 5, 6), "sin"), (f.Nombre, f.Monto, f.Cantidad, f.Activo, f.Fecha, f.Texto));

            // A query with no rows still yields an object, whose properties keep their defaults,
            // so Nombre is null.
            Assert.Null(cn.Objeto<cFila>("SELECT CodUsua AS Nombre FROM SSUSRS WHERE 1 = 0").Nombre);
            // The columns named Codigo and Descripcion land through the alias properties, which
            // write Cod and Descrip.
            var item = cn.Objeto<cItemGenerico>("SELECT CodUsua AS Codigo, Descrip AS Descripcion FROM SSUSRS WHERE CodUsua = 'admin'");
            Assert.Equal("admin", item.Cod);
        }

        [Fact]
        public void Transaccion_que_falla_no_deja_nada()
        {
            cn.EliminarTabla("tstcnx_tran");
            Assert.True(cn.Ejecutar("CREATE TABLE tstcnx_tran (id int)"));

            // The second INSERT fails. The count of 0 below shows that the first INSERT was rolled
            // back with it.
            cRespTran r = cn.Transaccion("INSERT INTO tstcnx_tran (id) VALUES (1); INSERT INTO tstcnx_no_existe (id) VALUES (2)");
            Assert.True(r.EsError);
            Assert.NotEmpty(r.ErrorMsg);
            Assert.Equal(0, Cuenta("SELECT COUNT(*) FROM tstcnx_tran"));

            Assert.False(cn.Transaccion("INSERT INTO tstcnx_tran (id) VALUES (1)").EsError);
            Assert.Equal(1, Cuenta("SELECT COUNT(*) FROM tstcnx_tran"));
            // Ejecutar reports a failed statement as false instead of throwing.
            Assert.False(cn.Ejecutar("INSERT INTO tstcnx_no_existe (id) VALUES (2)"));
            cn.EliminarTabla("tstcnx_tran");
        }

        [Fact]
        public void Objetos_existen_se_eliminan_y_ya_no_estan()
        {
            cn.EliminarVista("tstcnx_vis");
            cn.EliminarTabla("tstcnx_tab");
            cn.EliminarFunction("tstcnx_fn");
            Assert.True(cn.Ejecutar("CREATE TABLE tstcnx_tab (id int)"));
            Assert.True(cn.Ejecutar("CREATE VIEW tstcnx_vis AS SELECT id FROM tstcnx_tab"));
            // $$ is PostgreSQL dollar quoting, so the body needs no escaped quotes.
            Assert.True(cn.Ejecutar("CREATE FUNCTION tstcnx_fn() RETURNS trigger LANGUAGE plpgsql AS $$ BEGIN RETURN NEW; END $$"));
            Assert.True(cn.Ejecutar("CREATE TRIGGER tstcnx_trg BEFORE INSERT ON tstcnx_tab FOR EACH ROW EXECUTE FUNCTION tstcnx_fn()"));

            // Mixed-case names are still found, so the lookups ignore case. A view is not reported
            // as a table.
            Assert.True(cn.ExisteTabla("TSTCNX_TAB"));
            Assert.True(cn.ExisteVista("TstCnx_Vis"));
            Assert.False(cn.ExisteTabla("tstcnx_vis"));
            Assert.True(cn.ExisteTrigger("TSTCNX_TRG"));

            // Dependents are dropped first: the trigger before the function it runs, and the view
            // before the table it reads.
            Assert.True(cn.EliminarTrigger("tstcnx_trg"));
            Assert.True(cn.EliminarFunction("tstcnx_fn"));
            Assert.True(cn.EliminarVista("tstcnx_vis"));
            Assert.True(cn.EliminarTabla("tstcnx_tab"));
            Assert.False(cn.ExisteTrigger("tstcnx_trg"));
            Assert.False(cn.ExisteVista("tstcnx_vis"));
            Assert.False(cn.ExisteTabla("tstcnx_tab"));
        }

        [Fact]
        public void BuilkTb_crea_la_tabla_y_luego_reemplaza_sus_filas()
        {
            var tb = new DataTable();
            tb.Columns.Add("Nombre", typeof(string));
            tb.Columns.Add("Monto", typeof(decimal));
            tb.Columns.Add("Cantidad", typeof(long));
            tb.Columns.Add("Activo", typeof(bool));
            tb.Columns.Add("Fecha", typeof(DateTime));
            tb.Rows.Add("a", 1.25m, 7L, true, new DateTime(2024, 1, 2));
            tb.Rows.Add("b", 2m, 8L, false, new DateTime(2024, 1, 3));
            // By default the table is created from the DataTable's columns. The result is the
            // number of rows written.
            Assert.Equal(2, cn.BuilkTb("tstcnx_bulk", tb));
            var l = cn.Listas<cFila>("SELECT * FROM tstcnx_bulk ORDER BY Nombre");
            // The long 7 reads back into the int Cantidad.
            Assert.Equal(("a", 1.25m, 7, true, new DateTime(2024, 1, 2)), (l[0].Nombre, l[0].Monto, l[0].Cantidad, l[0].Activo, l[0].Fecha));
            Assert.False(l[1].Activo);

            // Sin crear: la tabla queda como estaba, sus filas se reemplazan y una columna que
            // no tiene se deja fuera.
            var tb2 = new DataTable();
            tb2.Columns.Add("Extra", typeof(string));
            tb2.Columns.Add("NOMBRE", typeof(string));
            tb2.Rows.Add("z", "c");
            // With false, the table is not created again. NOMBRE matches Nombre regardless of
            // case, and Extra, which has no column, is skipped.
            Assert.Equal(1, cn.BuilkTb("tstcnx_bulk", tb2, false));
            var f = cn.Listas<cFila>("SELECT * FROM tstcnx_bulk").Single();
            // Monto was not supplied, so it reads back as the property default 0. Only the new row
            // remains.
            Assert.Equal(("c", 0m), (f.Nombre, f.Monto));
            // The table still has its five columns, so no column was added for Extra.
            Assert.Equal(5, cn.Tabla("SELECT * FROM tstcnx_bulk").Columns.Count);
            cn.EliminarTabla("tstcnx_bulk");
        }

        [Fact]
        public void Configuracion_permisos_y_version_vuelven_como_se_guardaron()
        {
            // The second put overwrites the first, so the get gives 6 and "dos".
            Assert.Equal(true, cn.putConfiguracion(new cAjustesPrueba { Decimales = 4, Texto = "uno" }));
            Assert.Equal(true, cn.putConfiguracion(new cAjustesPrueba { Decimales = 6, Texto = "dos" }));
            var c = cn.getConfiguracion<cAjustesPrueba>();
            Assert.Equal((6, "dos"), (c.Decimales, c.Texto));

            // The program key matches regardless of case. An unknown program gives an object with
            // defaults, not null.
            Assert.True(cn.putPermisos("tstcnx", new cAjustesPrueba { Activo = true }) > 0);
            Assert.True(cn.getPermisos<cAjustesPrueba>("TSTCNX").Activo);
            Assert.False(cn.getPermisos<cAjustesPrueba>("tstcnx_nadie").Activo);

            var prog = new cDatosPrograma { ID_Programa = "tstcnx", Version = "7" };
            // An unknown program gives version 0.
            Assert.True(cn.putVersionPrograma(prog));
            Assert.Equal(7, cn.getVersionPrograma(prog));
            Assert.Equal(0, cn.getVersionPrograma(new cDatosPrograma { ID_Programa = "tstcnx_nadie" }));
        }

        [Fact]
        public void Usuario_clave_y_lista_de_usuarios()
        {
            // A known user gives the stored password, and an unknown one gives null, like
            // getUsuario.
            Assert.Equal("1234", cn.getPasswordReal("admin"));
            Assert.Null(cn.getPasswordReal("nadie"));
            Assert.Null(cn.getUsuario("nadie"));
            Assert.Equal("admin", cn.getUsuario("ADMIN").CodUsua);

            DataTable u = cn.getUsuarios();
            // The first column of the user list is named "User".
            Assert.Equal("User", u.Columns[0].ColumnName);
            Assert.Contains("admin", u.AsEnumerable().Select(r => r[0]));
        }

        [Fact]
        public void Diccionario_y_reporte_se_registran_una_vez()
        {
            // With true the description is replaced ("uno" then "dos"). With false it is left as
            // it was, so "tres" is not stored, though the call still reports true.
            Assert.True(cn.putRBDiccionario("tstcnx_vista", "uno", true));
            Assert.True(cn.putRBDiccionario("tstcnx_vista", "dos", true));
            Assert.True(cn.putRBDiccionario("tstcnx_vista", "tres", false));
            Assert.Equal("dos", cn.Tabla("SELECT Descrip FROM SSRBDIC WHERE Vista = 'tstcnx_vista'").Rows[0][0]);

            // Registering the same report twice is not an error and leaves a single row.
            Assert.NotEqual(cERP.ErrNumber, cn.putReportBuilder("tstcnx.rpt", 2020));
            Assert.NotEqual(cERP.ErrNumber, cn.putReportBuilder("tstcnx.rpt", 2020));
            Assert.Equal(1, Cuenta("SELECT COUNT(*) FROM SSRPTS WHERE Nombre = 'tstcnx.rpt'"));
        }
    }
}
