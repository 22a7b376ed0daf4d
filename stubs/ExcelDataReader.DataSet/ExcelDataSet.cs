// Stand-in for the ExcelDataReader.DataSet package, which is not served: the members that
// TalteRex.Excel calls, written on top of the ExcelDataReader reader.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;

namespace ExcelDataReader
{
    public class ExcelDataSetConfiguration
    {
        /// <summary>Gives the settings of each sheet's table; the reader stands on that sheet.</summary>
        public Func<IExcelDataReader, ExcelDataTableConfiguration> ConfigureDataTable { get; set; }
    }

    public class ExcelDataTableConfiguration
    {
        /// <summary>The first row of the sheet gives the column names.</summary>
        public bool UseHeaderRow { get; set; }
    }

    public static class ExcelDataReaderExtensions
    {
        /// <summary>
        /// One DataTable per sheet, named after the sheet, holding the cell values as the reader
        /// gives them. A column whose values share one type gets that type, otherwise object.
        /// </summary>
        public static DataSet AsDataSet(this IExcelDataReader reader, ExcelDataSetConfiguration configuration = null)
        {
            var ds = new DataSet();
            reader.Reset();
            do
            {
                var conf = configuration?.ConfigureDataTable?.Invoke(reader) ?? new ExcelDataTableConfiguration();
                var filas = new List<object[]>();
                while (reader.Read())
                {
                    var fila = new object[reader.FieldCount];
                    for (int i = 0; i < fila.Length; i++)
                        fila[i] = reader.GetValue(i);
                    filas.Add(fila);
                }
                ds.Tables.Add(Tabla(reader.Name, filas, conf.UseHeaderRow));
            } while (reader.NextResult());
            return ds;
        }

        private static DataTable Tabla(string nombre, List<object[]> filas, bool bEncabezado)
        {
            var tb = new DataTable(nombre);
            object[] encabezado = bEncabezado && filas.Count > 0 ? filas[0] : new object[0];
            var datos = filas.Skip(bEncabezado ? 1 : 0).ToList();
            int columnas = filas.Count == 0 ? 0 : filas.Max(f => f.Length);
            for (int i = 0; i < columnas; i++)
            {
                string sNombre = i < encabezado.Length ? Convert.ToString(encabezado[i]) : "";
                if (string.IsNullOrEmpty(sNombre) || tb.Columns.Contains(sNombre))
                    sNombre = "Column" + i;
                var tipos = datos.Where(f => i < f.Length && f[i] != null).Select(f => f[i].GetType()).Distinct().ToList();
                tb.Columns.Add(sNombre, tipos.Count == 1 ? tipos[0] : typeof(object));
            }
            foreach (var f in datos)
                tb.Rows.Add(f.Select(v => v ?? DBNull.Value).ToArray());
            return tb;
        }
    }
}
