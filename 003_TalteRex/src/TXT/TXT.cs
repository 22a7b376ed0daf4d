using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using TalteRex.TXT.VerLog.Formulario;
using App.Resources;
using System.Data;

namespace TalteRex.TXT
{
    [Obfuscation(Exclude = true, Feature = "renaming")]
    public class Txt
    {
        string sNameExe = DatosExe.GetExeCall();

        private bool bEnLogJson;

        public Txt() { }

        public string getContenido(string sArchivo)
        {
            try
            {
                if (File.Exists(sArchivo))
                    return File.ReadAllText(sArchivo);
                else
                    return "";
            }
            catch (Exception ex)
            {
                TXTLogJson("Error:" + ex.Message);
                // A read failure is logged and returns "", the same value as a missing file.
                return "";
            }
        }

        /// <summary>
        /// Obtiene un Objeto de acuerdo al Tipo seleccionado del archivo  sArchivo
        /// </summary>
        public T jsonFiles2Objeto<T>(string sArchivo) where T : new()
        {
            try
            {
                if (File.Exists(sArchivo))
                    return JsonConvert.DeserializeObject<T>(File.ReadAllText(sArchivo)) ?? new T();
                else
                    return new T();
            }
            catch (Exception ex)
            {
                // A missing or empty file returns new T(); a file that cannot be read or parsed
                // throws, so a caller does not write over it as if it were empty.
                Console.WriteLine(ex.Message);
                throw;
            }
        }

        /// <summary>
        /// Convierte lo que contiene el objeto en Json, en el archivo SArchivo
        /// </summary>
        public bool Objetos2jsonFiles(string sArchivo, object Objeto)
        {
            return SaveToTxt(sArchivo, Objeto, true);
        }

        /// <summary>
        /// Convierte lo que contiene el objeto en Json, en el archivo SArchivo
        /// </summary>
        public bool Objetos2jsonFiles(string sArchivo, object Objeto, bool bFormatting)
        {
            return SaveToTxt(sArchivo, Objeto, bFormatting);
        }

        private bool SaveToTxt(string sArchivo, object Objeto, bool bFormatting)
        {
            try
            {
                var formating = bFormatting ? Formatting.Indented : Formatting.None;
                string JsonT = JsonConvert.SerializeObject(Objeto, formating);
                txt(sArchivo, JsonT);
                return true;
            }
            catch (Exception ex)
            {
                TXTLogJson("Error - Ex:" + ex.Message);
                return false;
            }
        }

        /// <summary>
        /// Convierte un contenido de texto a un txt
        /// </summary>
        public void txt(string sArchivo, string sContenido)
        {
            // Lines are split on CRLF, CR or LF and written back with the platform newline, which
            // normalises line endings. The file is overwritten, not appended.
            File.WriteAllLines(sArchivo, sContenido.Split(new string[] { "\r\n", "\r", "\n" }, StringSplitOptions.None));
        }


        public void Error(string sQry, string sMng)
        {
            // Old logs are purged before every new error file is written, so cleanup happens only
            // when an error is recorded.
            ErrorLimpiarDirectorio();

            string sPath = System.AppDomain.CurrentDomain.BaseDirectory + @"Logs\";
            if (!Directory.Exists(sPath))
            {
                Directory.CreateDirectory(sPath);
            }
            // When the base path contains "soporte" (case-insensitive), the timestamp is left out,
            // so each error overwrites one fixed file instead of creating a new one.
            string sFecha = sPath.ToUpper().Contains("soporte".ToUpper()) ? "" : DateTime.Now.ToString("dd-MM-yyyy_HH-mm-ss-fff");
            string sArchivo = sPath + "\\" + "TXTError_" + sNameExe + sFecha + ".sql";
            string sText = "\r\n" + sQry + " -- " + " " + "/*MensajeSistema= " + sMng + " */" + "";

            txt(sArchivo, sText);
        }

        /// <summary>
        /// Se limpiar el directorio 
        /// </summary>
        public void ErrorLimpiarDirectorio()
        {
            string sPath = System.AppDomain.CurrentDomain.BaseDirectory + @"Logs\";
            if (!Directory.Exists(sPath))
            {
                Directory.CreateDirectory(sPath);
            }
            DirectoryInfo di = new DirectoryInfo(sPath);

            // Files of any name or type under Logs are deleted once their last write is 8 or more
            // hours old. For example, a file written at 01:00 is removed by a call at 09:00 or
            // later.
            var matchingFiles = di.GetFiles().Where(c => (DateTime.Now - c.LastWriteTime).TotalHours >= 8).ToArray();
            for (int i = 0; i < matchingFiles.Length; i = i + 1)
            {
                matchingFiles[i].Delete();
            }
        }
        public void TXTLog(string stext)
        {
            string sContenido = DateTime.Now.ToString("dd-MM-yyyy_HH-mm-ss-fff") + stext;

            TXTLogCustom(sContenido, 1);
        }

        public void TXTLog(string stext, bool Fecha)
        {
            TXTLogCustom(stext);
        }

        private void TXTLogCustom(string sTxt, int iNegative = 1)
        {
            // The path is built from the current working directory, not the base directory used by
            // Error. A ".LOG" folder that does not exist makes the append fail, and that failure
            // only goes to the console. Plain text goes to its own file, not to TXTLogJson's.
            string dirError = System.IO.Directory.GetCurrentDirectory() + "\\" + ".LOG" + "\\" + sNameExe + ".txt";
            try
            {
                File.AppendAllText(dirError, sTxt + Environment.NewLine, Encoding.UTF8);
            }
            catch (Exception ex)
            {
                Console.WriteLine("Error - TxT.cs - TXTLogCustom: " + ex.Message);
            }
        }

        public void TXTLogVer()
        {
            FrmLog frmLog = new FrmLog();

            frmLog.ShowDialog();
        }

        public void TXTLogVer(string sArchivo)
        {
            FrmLog frmLog = new FrmLog();
            frmLog.sArchivoVer = sArchivo;

            frmLog.ShowDialog();
        }

        public void TXTLogJson(string stext)
        {
            // This guards against re-entry. A failing save inside Objetos2jsonFiles calls
            // TXTLogJson again, and without the flag that call would recurse. While the flag is
            // set, messages only go to the console.
            if (bEnLogJson)
            {
                Console.WriteLine(stext);
                return;
            }
            bEnLogJson = true;
            string dirError = Directory.GetCurrentDirectory() + "\\" + ".LOG" + "\\" + sNameExe + ".log";
            try
            {
                // Entries from the last 8 days are kept and older ones are dropped. A missing or
                // empty file becomes an empty list; an unreadable or non-JSON file is left as it
                // is, and the error goes to the console.
                List<LogEntry> logs = jsonFiles2Objeto<List<LogEntry>>(dirError).Where(c => c.Fecha >= DateTime.Now.AddDays(-8)).ToList();//Lee los Logs y los retira si sobrepasan los N dias
                logs.Add(new LogEntry()
                {
                    Fecha = DateTime.Now,
                    Mensaje = stext
                });
                Objetos2jsonFiles(dirError, logs);
            }
            catch (Exception ex)
            {
                Console.WriteLine(ex.Message);
            }
            finally
            {
                // The flag is reset in finally so that one failed write does not send every later
                // message to the console only.
                bEnLogJson = false;
            }
        }
    }
}
