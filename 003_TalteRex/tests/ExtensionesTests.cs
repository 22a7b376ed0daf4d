/*
 * Checks the string, collection, date and number extension methods on fixed inputs. The formatting
 * test switches to the invariant culture so the expected strings do not depend on the machine.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Threading;
using TalteRex.Extensiones;
using Xunit;

namespace TalteRex.Tests
{
    public class ExtensionesTests
    {
        public class Item
        {
            public string Cod { get; set; }
            public decimal Precio { get; set; }
        }

        [Fact]
        public void ArrayToWhereIN_dobla_las_comillas_y_SplitXChar_deja_el_resto()
        {
            // Each value is quoted, any inner quote is doubled and the values are joined with ",
            // ", ready for an SQL IN list.
            Assert.Equal("'A1', 'O''Brien'", new[] { "A1", "O'Brien" }.ArrayToWhereIN());
            // The text is cut into pieces of 2, and the last piece keeps whatever is left: "abcde"
            // gives "ab", "cd", "e".
            Assert.Equal(new[] { "ab", "cd", "e" }, "abcde".SplitXChar(2));
        }

        [Fact]
        public void TConvertListToDataTableOrDefault_da_tabla_aun_vacia_o_nula()
        {
            var tb = new List<Item> { new Item { Cod = "A1", Precio = 2.5m } }.TConvertListToDataTableOrDefault();
            Assert.Equal("Cod", tb.Columns[0].ColumnName);
            Assert.Equal(2.5, Convert.ToDouble(tb.Rows[0]["Precio"]));

            Assert.Equal(0, new List<Item>().TConvertListToDataTableOrDefault().Rows.Count);
            // A null list gives an empty table rather than an exception.
            Assert.Equal(0, ((List<Item>)null).TConvertListToDataTableOrDefault().Rows.Count);
        }

        [Fact]
        public void Formatos_de_fecha_y_numero()
        {
            var cultura = Thread.CurrentThread.CurrentCulture;
            // The previous culture is restored in finally, so a failed assertion does not change
            // the culture for later tests.
            Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture;
            try
            {
                var f = new DateTime(2024, 3, 7, 15, 4, 5);
                Assert.Equal("07/03/2024", f.stFecha());
                // A 12-hour clock with AM/PM, so 15:04 prints as 03:04:05 PM.
                Assert.Equal("07/03/2024 03:04:05 PM", f.stFechaHora());
                Assert.Equal("20240307", f.stFechaSQL());
                // Desde and Hasta bound the whole day, from 00:00:00 to 23:59:59.
                Assert.Equal("07/03/2024 00:00:00", f.stFechaDesde());
                Assert.Equal("07/03/2024 23:59:59", f.stFechaHasta());

                // stNFI feeds numbers into SQL text, so it must not use a decimal comma.
                Assert.Equal("1234.56", 1234.56m.stNFI());
                // No decimals, rounded, with a group separator, so 1234.56 gives "1,235".
                Assert.Equal("1,235", 1234.56m.stNum());
            }
            finally
            {
                Thread.CurrentThread.CurrentCulture = cultura;
            }
        }
    }
}
