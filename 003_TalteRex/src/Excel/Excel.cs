/*
 * Reads and writes Excel workbooks. ClosedXML writes a DataTable as a formatted sheet, and
 * ExcelDataReader lists sheet names or loads one sheet into a DataTable, which Listas turns into
 * typed objects. A separate path queries a sheet with SQL through the OLE DB ACE provider. The
 * readers report failures in a message box or a log and return an empty list or an empty table
 * named "EMPTY" instead of throwing.
 */
using ClosedXML.Excel;
using ExcelDataReader;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Data.OleDb;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using TalteRex.TXT;

namespace TalteRex.Excel
{
    public static class Excel
    {
        public static Tuple<bool, string> PutLibros(DataTable TB, string sArchivo, string sDireccion)
        {
            // ".xlsx" is appended to the bare file name, so folder C:\Out and "Ventas" give
            // C:\Out\Ventas.xlsx.
            var sFile = sDireccion + "\\" + sArchivo + ".xlsx";
            return PutLibros_SaveAs(TB, sFile);
        }
        public static Tuple<bool, string> PutLibros(DataTable TB, string sArchivo)
        {
            // Without a folder, the workbook goes to the current user's Documents folder.
            string path = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments);
            var sFile = path + "\\" + sArchivo + ".xlsx";
            return PutLibros_SaveAs(TB, sFile);
        }
        /// <summary>
        /// An existing file is reopened so its other sheets are kept, and only the sheet named like
        /// TB.TableName is replaced. Only the save is inside the try, so an error opening the file
        /// or adding the sheet reaches the caller instead of returning false.
        /// </summary>
        private static Tuple<bool, string> PutLibros_SaveAs(DataTable TB, string sFile)
        {
            var wb = new XLWorkbook();
            if (File.Exists(sFile))
            {
                wb = new XLWorkbook(sFile);
                // The sheet name must be free before Worksheets.Add below reuses TB.TableName for
                // the new sheet.
                if (wb.Worksheets.Where(x => x.Name == TB.TableName).Count() > 0)
                {
                    wb.Worksheets.Delete(TB.TableName);
                }
            }
            // Adding a DataTable writes the header row and the data as an Excel table, which is
            // why Tables has the entry whose filter buttons are hidden next.
            var ws = wb.Worksheets.Add(TB);
            ws.Tables.FirstOrDefault().ShowAutoFilter = false;

            // Columns match by position, so index 0 is sheet column A, hence iCol + 1. Int32 and
            // any other unlisted type only get auto-width.
            for (int iCol = 0; iCol < TB.Columns.Count; iCol++)
            {
                string Column = GetExcelColumnName(iCol + 1);
                switch (TB.Columns[iCol].DataType.Name)
                {
                    case "Int16":
                    case "Int64":
                        ws.Columns(Column).Style.NumberFormat.Format = "#,##0";
                        ws.Column(Column).Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Right;
                        ws.Columns(Column).AdjustToContents();
                        break;
                    case "Decimal":
                    case "Double":
                        ws.Columns(Column).Style.NumberFormat.Format = "#,##0.00";
                        ws.Column(Column).Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Right;
                        ws.Columns(Column).AdjustToContents();
                        break;
                    case "DateTime":
                        ws.Columns(Column).Style.NumberFormat.Format = "dd/MM/yyyy";
                        ws.Column(Column).Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center;
                        ws.Columns(Column).AdjustToContents();
                        break;
                    default:
                        ws.Columns(Column).AdjustToContents();
                        break;
                }
            }

            try
            {
                wb.SaveAs(sFile);
                return Tuple.Create(true, "");
            }
            catch (Exception ex)
            {
                return Tuple.Create(false, ex.Message);
            }
        }
        /// <summary>
        /// Converts a 1-based column number to letters in bijective base 26. For 28, modulo is 27 %
        /// 26 = 1, giving "B", and dividend becomes (28 - 1) / 26 = 1, giving "A", so the result is
        /// "AB". For 26 the result is just "Z", and zero returns an empty string.
        /// </summary>
        private static string GetExcelColumnName(int columnNumber)
        {
            int dividend = columnNumber;
            string columnName = String.Empty;
            while (dividend > 0)
            {
                int modulo = (dividend - 1) % 26;
                columnName = Convert.ToChar(65 + modulo).ToString() + columnName;
                dividend = (dividend - modulo) / 26;
            }
            return columnName;
        }
        /// <summary>
        /// Loads the whole workbook to read the sheet names in order. Any error, such as a missing
        /// file, is shown and gives an empty list.
        /// </summary>
        public static List<string> GetHojas(string RutaExcel)
        {
            var result = new List<string>();
            try
            {
                using (var stream = File.Open(RutaExcel, FileMode.Open, FileAccess.Read))
                {
                    IExcelDataReader reader = ExcelReaderFactory.CreateReader(stream);
                    var conf = new ExcelDataSetConfiguration
                    {
                        ConfigureDataTable = _ => new ExcelDataTableConfiguration
                        {
                            UseHeaderRow = true // ¡Usar la primera fila como encabezado!
                        }
                    };
                    var dataset = reader.AsDataSet(conf);
                    var dt = dataset.Tables[0];

                    foreach (DataTable table in dataset.Tables)
                    {
                        result.Add(table.TableName);
                    }
                    return result;
                }

            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK);
                result = new List<string>();
            }
            return result;
        }
        static List<string> CheckHojas(string cEsta)
        {
            return new List<string>();
        }

        /// <summary>
        /// Serializes the DataTable to a JSON array of row objects and deserializes it as
        /// List&lt;T&gt;, so T's properties match header texts by name and extra columns are
        /// ignored. Conversion errors, such as text in a numeric property, are logged through Txt
        /// rather than shown.
        /// </summary>
        public static List<T> Listas<T>(string RutaExcel, string Hoja, int Colum = 0, int iTop = 0) where T : class, new()
        {
            try
            {
                DataTable dt = GetTablas(RutaExcel, Hoja, Colum, iTop);
                if (dt.Rows.Count > 0)
                {
                    return JsonConvert.DeserializeObject<List<T>>(JsonConvert.SerializeObject(dt));
                }
            }
            catch (Exception ex)
            {
                Txt oTxt = new Txt();
                oTxt.TXTLogJson("Error TabletoGeneric: " + ex.Message);
                return new List<T>();
            }
            return new List<T>();
        }

        /// <summary>
        /// Loads the named sheet with the first row as column names. With iTop 5, rows 0 to 4 are
        /// copied into a new table. Otherwise the dataset's own table is returned.
        /// </summary>
        public static DataTable GetTablas(string RutaExcel, string Hoja, int Colum = 0, int iTop = 0)
        {
            var TB = new DataTable();
            try
            {
                using (var stream = File.Open(RutaExcel, FileMode.Open, FileAccess.Read))
                {
                    IExcelDataReader reader = ExcelReaderFactory.CreateReader(stream);
                    var conf = new ExcelDataSetConfiguration
                    {
                        ConfigureDataTable = _ => new ExcelDataTableConfiguration
                        {
                            UseHeaderRow = true // ¡Usar la primera fila como encabezado!
                        }
                    };
                    var dataset = reader.AsDataSet(conf);
                    if (iTop > 0)
                    {
                        // CopyToDataTable throws when there are no rows, so an empty sheet with
                        // iTop > 0 also ends in the catch.
                        var TbCopy = dataset.Tables[Hoja].AsEnumerable().Take(iTop).CopyToDataTable();
                        TbCopy.TableName = Hoja;
                        return TbCopy;
                    }
                    else
                    {
                        // A sheet that is not in the workbook ends in the catch, as with iTop > 0.
                        return dataset.Tables[Hoja] ?? throw new ArgumentException("No existe la hoja " + Hoja);
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK);
                return new DataTable("EMPTY");
            }
        }

        /// <summary>
        /// Reads a sheet with SQL through the ACE provider, which must be installed. A nonzero
        /// Colum is a 1-based column index: a second query drops rows where that column is empty,
        /// and text cells in the result are cleaned.
        /// </summary>
        public static DataTable GetTablas2(string RutaExcel, string Hoja, int Colum = 0, int iTop = 0)
        {

            DataTable dt = new DataTable();
            try
            {
                string cFormatoConexion = @"Provider=Microsoft.ACE.OLEDB.12.0;Data Source='{0}';Extended Properties=""Excel 12.0""";
                string cConexion = string.Format(cFormatoConexion, RutaExcel);
                string Limit = "";
                // iTop 10 gives "SELECT  TOP 10  * FROM [Hoja1$];". Zero or less reads every row.
                if (iTop <= 0)
                {
                    Limit = "";
                }
                else
                {
                    Limit = $" TOP {iTop} ";
                }
                // Removing "]" keeps the name from closing the bracketed identifier early. The "$"
                // suffix marks a worksheet to the provider.
                string sHoja = (Hoja ?? "").Replace("]", "");
                string cSQL = $"SELECT {Limit} * FROM [{sHoja}$];";

                DataSet ds = new DataSet();
                DataSet ds2 = new DataSet();

                DbDataAdapter ad = new OleDbDataAdapter(cSQL, cConexion);
                ad.Fill(ds);
                // The first fill is needed to learn the header at position Colum before the
                // filtered query can be built.
                dt = ds.Tables[0];
                if (Colum != 0)
                {
                    // Colum 2 uses the second column's header, giving for example " WHERE [Codigo]
                    // IS NOT NULL ".
                    var cWHERE = " WHERE [" + ds.Tables[0].Columns[Colum - 1].ColumnName.Replace("]", "") + "] IS NOT NULL ";
                    cSQL = $"SELECT {Limit} * FROM [{sHoja}$] " + cWHERE + ";";
                    OleDbDataAdapter ad2 = new OleDbDataAdapter(cSQL, cConexion);
                    ad2.Fill(ds2);
                    dt = ds2.Tables[0].Copy();
                    for (int j = 0; j <= dt.Columns.Count - 1; j++)
                    {
                        for (int i = 0; i <= dt.Rows.Count - 1; i++)
                        {
                            try
                            {
                                if (dt.Columns[j].DataType.Name == "String")
                                {
                                    // In text columns, DBNull becomes an empty string, the literal
                                    // sequence is removed and whitespace is trimmed. The inner
                                    // catch skips a cell that fails and goes on with the next.
                                    var cValor = Convert.IsDBNull(dt.Rows[i][j]) ? "" : dt.Rows[i][j];
                                    dt.Rows[i][j] = cValor.ToString().Replace(@"Sú", "").Trim();
                                }
                            }
                            catch (Exception)
                            {
                            }
                        }
                    }

                }
                ds.Dispose();
                ds2.Dispose();
                ad.Dispose();
                // The success path also names the table "EMPTY", so the name does not tell success
                // from failure, but Rows.Count does.
                dt.TableName = "EMPTY";
                return dt;
            }
            catch (Exception ex)
            {
                // Only this provider error gets the install prompt. Any other failure is shown
                // and returns "EMPTY".
                if (ex.Message.Contains("External table is not in the expected format"))
                {
                    // Yes opens the provider's download page without showing the error. No shows
                    // the original message.
                    if (MessageBox.Show("Debe instalar Microsoft.ACE.OLEDB.12.0 (x64)", "Aviso", MessageBoxButtons.YesNo) == DialogResult.Yes)
                    {
                        Process pro = new Process();
                        pro.StartInfo.FileName = "https://www.microsoft.com/en-us/download/details.aspx?id=13255";
                        pro.Start();
                    }
                    else
                    {
                        MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK);
                    }
                }
                else
                {
                    MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK);
                }
                return new DataTable("EMPTY");
            }
        }
    }
}
