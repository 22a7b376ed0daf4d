/*
 * Writes two tables as sheets of one workbook in a fresh temporary folder, then reads it back as
 * sheet names, as a DataTable and as typed objects. Dialogos closes the message box that reading a
 * missing sheet opens. The folder is deleted at the end.
 */
using System;
using System.Data;
using System.IO;
using Xunit;
using XL = TalteRex.Excel.Excel;

namespace TalteRex.Tests
{
    public class ExcelTests
    {
        public class Precio
        {
            public string Cod { get; set; }
            public decimal Monto { get; set; }
        }

        /// <summary>
        /// The table name becomes the sheet name, which the read calls use.
        /// </summary>
        private static DataTable Tabla(string nombre)
        {
            var tb = new DataTable(nombre);
            tb.Columns.Add("Cod", typeof(string));
            tb.Columns.Add("Monto", typeof(decimal));
            tb.Rows.Add("A1", 10.5m);
            tb.Rows.Add("B2", 3m);
            return tb;
        }

        [Fact]
        public void PutLibros_escribe_la_hoja_y_se_lee_como_tabla_y_lista()
        {
            string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            string archivo = Path.Combine(dir, "Libro.xlsx");

            // A second call with the same book name adds a sheet to the existing file instead of
            // replacing it, as the sheet order checked below shows.
            Assert.True(XL.PutLibros(Tabla("Precios"), "Libro", dir).Item1);
            Assert.True(XL.PutLibros(Tabla("Otra"), "Libro", dir).Item1);

            Assert.Equal(new[] { "Precios", "Otra" }, XL.GetHojas(archivo));
            DataTable tb = XL.GetTablas(archivo, "Precios");
            // The decimal 10.5 comes back as the double 10.5.
            Assert.Equal(new object[] { "A1", 10.5 }, tb.Rows[0].ItemArray);
            Assert.Equal("Monto", tb.Columns[1].ColumnName);
            // A sheet the workbook does not hold is shown as an error and gives the empty table.
            DataTable falta = null;
            // Exactly one dialog opens, and the result is a table named "EMPTY" rather than null.
            Assert.Equal(1, Dialogos.CerrarDurante(() => falta = XL.GetTablas(archivo, "Falta")));
            Assert.Equal("EMPTY", falta.TableName);
            // Rows map to Precio by column name, with Monto converted back to decimal.
            var lista = XL.Listas<Precio>(archivo, "Precios");
            Assert.Equal(2, lista.Count);
            Assert.Equal("B2", lista[1].Cod);
            Assert.Equal(3m, lista[1].Monto);
            Directory.Delete(dir, true);
        }
    }
}
