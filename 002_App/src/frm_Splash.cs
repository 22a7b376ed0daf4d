using System;
using System.Drawing;
using System.Windows.Forms;

namespace robotsaintcredentialsform
{
    public class frm_Splash : Form
    {
        private Timer timer = new Timer();

        public frm_Splash()
        {
            FormBorderStyle = FormBorderStyle.None;
            StartPosition = FormStartPosition.CenterScreen;
            BackColor = Color.White;
            ClientSize = new Size(320, 120);
            Controls.Add(new Label { Text = "Cargando...", Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter, Font = new Font("Tahoma", 11.25F) });
            timer.Interval = 1500;
            timer.Tick += new EventHandler(timer_Tick);
            Shown += (s, e) => timer.Start();
        }

        // The caller starts the program as: servidor usuario clave baseDeDatos [true = automático]
        private void timer_Tick(object sender, EventArgs e)
        {
            timer.Stop();
            string[] args = Environment.GetCommandLineArgs();
            if (args.Length > 4)
            {
                SaintInfo._ServerName = args[1];
                SaintInfo._UserName = args[2];
                SaintInfo._ServerPass = args[3];
                SaintInfo._DbName = args[4];
            }
            if (args.Length > 5)
                bool.TryParse(args[5], out SaintInfo._IsAutomatic);
            Hide();
            new frm_DataConex().Show();
        }
    }
}
