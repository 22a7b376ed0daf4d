/*
 * Provides the fixed texts, the workbook path pattern and the download address for refreshing
 * rates from Excel. The address is read once from appSettings when the class is first used, and
 * every other member is a constant. The format strings carry placeholders that callers fill with
 * string.Format, so their argument order must be kept.
 */
using System.Configuration;

namespace TalteRex
{
    /// <summary>
    /// Textos, rutas y direcciones de la actualizacion de tasas desde Excel. La direccion de
    /// descarga viene de la configuracion del programa (appSettings URLActualizacionExcel).
    /// </summary>
    public static class cConstantes
    {
        /// <summary>
        /// {0} takes a folder, so a folder "C:\App" gives "C:\App\ActualizacionTasas.xlsx".
        /// </summary>
        public const string CONSTANTRUTA_APP = "{0}\\ActualizacionTasas.xlsx";
        /// <summary>
        /// AppSettings gives null when the key is absent, so callers get null rather than an error.
        /// </summary>
        public static readonly string rsConfigExcel = ConfigurationManager.AppSettings["URLActualizacionExcel"];
        public const string rsPreguntarDescargarActualizacionExcel = "¿Descargar la actualizacion de tasas desde {0}?";
        public const string rsPregunta = "Pregunta";
        /// <summary>
        /// N2 prints two decimals with the current culture's separators, so 1.5 and 12 give
        /// "Descargando 1.50 MB de 12.00 MB".
        /// </summary>
        public const string rsDescargaExcel = "Descargando {0:N2} MB de {1:N2} MB";
        public const string rsDescargaCompleta = "Descarga completa";
        public const string rsUnaSolaColunaInicio = "TASAS";
        public const int rsUnaSolaColunaHoja = 1;
        public const string rsActualizarConexioExc = "Tasas actualizadas";
        public const string rsActualizarConexioExcP = "No se pudieron actualizar las tasas";
        public const string rsPreguntarBorrarProdP = "¿Borrar los precios en divisas guardados de los productos?";
        public const string rsBorradoCorrectament = "Precios borrados";
        public const string rsErrorBorradoConexio = "No se pudieron borrar los precios";
    }
}
