using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;

namespace TalteRex.TXT.VerLog.Formulario
{
    /// <summary>
    /// Muestra las entradas del log JSON de Txt.TXTLogJson, o las del archivo sArchivoVer si se indica.
    /// </summary>
    public class FrmLog : Form
    {
        public string sArchivoVer;

        private readonly DataGridView dgvLog = new DataGridView
        {
            Dock = DockStyle.Fill,
            ReadOnly = true,
            AllowUserToAddRows = false,
            AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        };

        public FrmLog()
        {
            Text = "Log";
            Controls.Add(dgvLog);
        }

        protected override void OnLoad(EventArgs e)
        {
            // The same path TXTLogJson writes to.
            string sArchivo = string.IsNullOrEmpty(sArchivoVer)
                ? Directory.GetCurrentDirectory() + "\\" + ".LOG" + "\\" + DatosExe.GetExeCall() + ".log"
                : sArchivoVer;
            try
            {
                dgvLog.DataSource = new Txt().jsonFiles2Objeto<List<LogEntry>>(sArchivo);
            }
            catch (Exception ex)
            {
                // A file that cannot be read or parsed is shown as its error, with no entries.
                MessageBox.Show(ex.Message, "Aviso", MessageBoxButtons.OK);
            }
            base.OnLoad(e);
        }
    }
}
