/*
 * Round-trips objects through JSON files and checks the two logs written under the current
 * directory's .LOG folder and the error files written under the base directory's Logs folder. The
 * log test works in a temporary directory that it makes current, and it restores the previous
 * directory afterwards.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using TalteRex.TXT;
using TalteRex.TXT.VerLog.Formulario;
using Xunit;

namespace TalteRex.Tests
{
    public class TxtTests
    {
        [Fact]
        public void Objeto_a_json_y_de_vuelta()
        {
            // GetTempFileName creates an empty file, which Objetos2jsonFiles then writes over.
            string archivo = Path.GetTempFileName();
            var txt = new Txt();
            Assert.True(txt.Objetos2jsonFiles(archivo, new LogEntry { Fecha = new DateTime(2024, 5, 6), Mensaje = "hola" }));
            var leido = txt.jsonFiles2Objeto<LogEntry>(archivo);
            Assert.Equal(new DateTime(2024, 5, 6), leido.Fecha);
            Assert.Equal("hola", leido.Mensaje);
            File.Delete(archivo);
        }

        [Fact]
        public void TXTLogJson_quita_las_entradas_viejas_y_FrmLog_las_lista()
        {
            // TXTLogJson and FrmLog build the log path from the current directory, so the test
            // switches to the temporary one and switches back in finally.
            string anterior = Directory.GetCurrentDirectory();
            string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(dir, ".LOG"));
            Directory.SetCurrentDirectory(dir);
            try
            {
                // The same path FrmLog opens when sArchivoVer is empty.
                string log = Path.Combine(dir, ".LOG", DatosExe.GetExeCall() + ".log");
                var txt = new Txt();
                // One entry is nine days old and one is one day old.
                txt.Objetos2jsonFiles(log, new List<LogEntry> {
                    new LogEntry { Fecha = DateTime.Now.AddDays(-9), Mensaje = "vieja" },
                    new LogEntry { Fecha = DateTime.Now.AddDays(-1), Mensaje = "reciente" } });

                // The new entry is appended and the nine-day-old one is dropped, while the
                // one-day-old one is kept.
                txt.TXTLogJson("nueva");

                var entradas = txt.jsonFiles2Objeto<List<LogEntry>>(log);
                Assert.Equal(new[] { "reciente", "nueva" }, entradas.Select(e => e.Mensaje));

                using (var frm = new FrmLog())
                {
                    frm.Show();
                    // Show runs OnLoad, which reads the file. The two rows are the two entries,
                    // because the grid adds no blank row.
                    Assert.Equal(2, frm.Controls.OfType<DataGridView>().Single().Rows.Count);
                    frm.Close();
                }

                // A plain-text line does not cost the JSON log its entries.
                txt.TXTLog("inicio");
                txt.TXTLogJson("otra");
                // All files in .LOG are searched, because the test does not fix the name the text
                // line goes to.
                Assert.Contains("inicio", string.Join("", Directory.GetFiles(Path.Combine(dir, ".LOG")).Select(File.ReadAllText)));
                Assert.Equal(new[] { "reciente", "nueva", "otra" }, txt.jsonFiles2Objeto<List<LogEntry>>(log).Select(e => e.Mensaje));

                // A log that is not JSON is not written over.
                string viejo = "06-05-2024_10-00-00-000 Inicio de la ventana principal" + Environment.NewLine;
                File.WriteAllText(log, viejo);
                txt.TXTLogJson("ultima");
                // The text is left as it was, and the new entry is not written.
                Assert.Equal(viejo, File.ReadAllText(log));
            }
            finally
            {
                Directory.SetCurrentDirectory(anterior);
                Directory.Delete(dir, true);
            }
        }

        [Fact]
        public void Error_escribe_su_archivo_en_Logs_y_borra_los_viejos()
        {
            // The same folder Error builds: under Mono the test domain's base has no closing separator.
            string logs = AppDomain.CurrentDomain.BaseDirectory + "Logs";
            Directory.CreateDirectory(logs);
            string viejo = Path.Combine(logs, "viejo.sql");
            File.WriteAllText(viejo, "x");
            // The file is nine hours old, and the single Error call below deletes it.
            File.SetLastWriteTime(viejo, DateTime.Now.AddHours(-9));
            // The existing error files are recorded first, so Except isolates the one that Error
            // writes.
            var antes = Directory.GetFiles(logs, "TXTError_*");

            new Txt().Error("select 1", "fallo");

            Assert.False(File.Exists(viejo));
            string nuevo = Directory.GetFiles(logs, "TXTError_*").Except(antes).Single();
            // The file holds the SQL followed by " -- ", and the system message inside a block
            // comment.
            Assert.Contains("select 1 -- ", File.ReadAllText(nuevo));
            Assert.Contains("/*MensajeSistema= fallo */", File.ReadAllText(nuevo));
        }
    }
}
