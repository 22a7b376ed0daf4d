using System;
using System.IO;
using System.Reflection;

namespace TalteRex
{
    /// <summary>
    /// Datos del ejecutable que carga la libreria.
    /// </summary>
    public static class DatosExe
    {
        private static Assembly Exe => Assembly.GetEntryAssembly() ?? Assembly.GetExecutingAssembly();

        public static string GetExeCall() => Path.GetFileNameWithoutExtension(Exe.Location);

        public static Version GetExeCallVersion() => Exe.GetName().Version;
    }
}
