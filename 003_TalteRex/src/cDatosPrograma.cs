/*
 * Holds the calling program's data as plain settable properties with no logic of their own.
 * Conectar's version calls and the licence checks read them.
 */
using System;
using System.Windows.Forms;

namespace TalteRex
{
    /// <summary>
    /// Datos del programa que usa la libreria: identidad, version, licencia y conexion.
    /// </summary>
    public class cDatosPrograma
    {
        public Form FormFirst { get; set; }
        public int Tipo_Licencia { get; set; }
        public string ID_Programa { get; set; }
        public string Nombre_Programa { get; set; }
        public string sNombre { get; set; }
        public string IniApp { get; set; }
        /// <summary>
        /// Kept as text. The tests store "7" through putVersionPrograma and read it back as the
        /// number 7.
        /// </summary>
        public string Version { get; set; }
        public string sApiKey { get; set; }
        public bool demo { get; set; }
        public DateTime FechaV { get; set; }
        public bool Developer { get; set; }
        public bool ActivarLicencia { get; set; }
        public string sConexObnolia { get; set; }
    }
}
