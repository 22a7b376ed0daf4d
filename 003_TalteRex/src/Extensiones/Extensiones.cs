using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using TotalApp.Package;

namespace TalteRex.Extensiones
{
    /// <summary>
    /// ✅ Centraliza extensiones y utilidades generales.
    /// </summary>
    public static class Extensiones
    {
        // 🔹 Formatos numéricos
        private static readonly System.Globalization.NumberFormatInfo FormatoInvariante =
            System.Globalization.CultureInfo.InvariantCulture.NumberFormat;

        /// <summary>
        /// Colombian number format; false ignores user overrides, so output does not
        /// depend on the machine's regional settings.
        /// </summary>
        private static readonly System.Globalization.NumberFormatInfo FormatoColombia =
            new System.Globalization.CultureInfo("es-CO", false).NumberFormat;

        #region Extensiones String

        /// <summary>
        /// Convierte un array de strings en formato IN (...) para SQL.
        /// ✔ Usa usa Join (más eficiente que concatenar en bucle)
        /// </summary>
        public static string ArrayToWhereIN(this string[] aCandenas)
            => "'" + string.Join("', '", aCandenas.Select(s => s?.Replace("'", "''"))) + "'";

        public static IEnumerable<string> SplitXChar(this string sCandena, int iCorte)
        {
            // Runs lazily, so a null sCandena throws only when the first piece is requested, not
            // at the call.
            for (int j = 0; j < sCandena.Length; j += iCorte)
            {
                // The last piece keeps whatever remains, so "abcde" with iCorte 2 gives "ab",
                // "cd", "e"; iCorte must be above zero, or the loop never advances.
                if (j + iCorte < sCandena.Length)
                    yield return sCandena.Substring(j, iCorte);
                else
                    yield return sCandena.Substring(j);
            }
        }


        #endregion

        #region Extensiones Fechas

        public static string stFecha(this DateTime Fecha) => Fecha.ToString("dd/MM/yyyy");
        /// <summary>
        /// hh is the 12-hour clock, so tt is required to tell morning from afternoon.
        /// </summary>
        public static string stFechaHora(this DateTime Fecha) => Fecha.ToString("dd/MM/yyyy hh:mm:ss tt");
        public static string stFechaSQL(this DateTime Fecha) => Fecha.ToString("yyyyMMdd");
        /// <summary>
        /// The time part is literal text, giving the first second of the day regardless of the time
        /// in Fecha.
        /// </summary>
        public static string stFechaDesde(this DateTime Fecha) => Fecha.ToString("dd/MM/yyyy 00:00:00");
        public static string stFechaHasta(this DateTime Fecha) => Fecha.ToString("dd/MM/yyyy 23:59:59");

        #endregion

        /// <summary>Conversión a DataTable</summary>
        public static DataTable TConvertListToDataTableOrDefault<T>(this IEnumerable<T> oData) where T : class
                    => THelperJson.TDeserializeObjectOrDefault<DataTable>(oData, true);

        #region Extensiones Numérico

        /// <summary>
        /// C0 uses the current thread culture for symbol and separators, not FormatoColombia, and
        /// rounds to whole units.
        /// </summary>
        public static string stDO(this decimal Num) => Num.ToString("C0");
        public static string stDO(this double Num) => Num.ToString("C0");

        public static string stNFI(this decimal Num) => Num.ToString(FormatoInvariante);
        public static string stNFI(this double Num) => Num.ToString(FormatoInvariante);

        public static string stNum(this decimal Num) => Num.ToString("N0");
        public static string stNum(this double Num) => Num.ToString("N0");

        #endregion


        #region Extensiones de Entidades

        public static string toJson(this object obj) => JsonConvert.SerializeObject(obj);

        /// <summary>
        /// Round-trips through JSON, so obj must serialize as an array of flat objects.
        /// </summary>
        public static DataTable toDataTable(this object obj)
            => (DataTable)JsonConvert.DeserializeObject(JsonConvert.SerializeObject(obj), typeof(DataTable));

        public static object toObj<T>(this string sJson) => JsonConvert.DeserializeObject<T>(sJson);

        /// <summary>
        /// Convierte un DataTable a una lista genérica.
        /// </summary>
        public static object toLista<T>(this DataTable DTA)
            => JsonConvert.DeserializeObject<List<T>>(JsonConvert.SerializeObject(DTA));

        /// <summary>
        /// Devuelve null si la lista es nula o vacía; en otro caso, la misma lista.
        /// ✔ No duplica datos (no llama ToList múltiples veces)
        /// ✔ Soporta IEnumerable (mas genérico)
        /// </summary>
        public static IEnumerable<T> IsNullOrEmpty<T>(this IEnumerable<T> oList)
        {
            // Count() walks the whole sequence, so a lazy query runs here and again when the
            // caller enumerates the returned value; a sequence that can be read only once arrives
            // empty afterwards.
            if (oList == null || oList.Count() <= 0)
                return null;

            return oList;
        }

        #endregion

    }
}
