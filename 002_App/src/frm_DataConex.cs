namespace robotsaintcredentialsform
{
    using System.ComponentModel;
    using System.Windows.Forms;

    public partial class frm_DataConex : Form
    {
        private BackgroundWorker backgroundWorker;

        private Label lblServiceLocation;

        private Label lblUserName;

        private Label lblPassword;

        private Label lblDatabaseName;

        private TextBox txtServerName;

        private TextBox txtUserName;

        private TextBox txtServerPass;

        private TextBox txtDbName;

        private PictureBox pictureBox1;

        private IContainer components = null;

        public frm_DataConex()
        {
            InitializeComponent();
            backgroundWorker.DoWork += new DoWorkEventHandler(backgroundWorker_DoWork);
        }

        private void frm_DataConex_Shown(object sender, System.EventArgs e)
        {
            BringToFront();
            Focus();
            backgroundWorker.RunWorkerAsync();
        }

        private void frm_DataConex_FormClosed(object sender, System.Windows.Forms.FormClosedEventArgs e)
        {
            System.Environment.Exit(0);
        }

        private void frm_DataConex_Load(object sender, System.EventArgs e)
        {
            txtServerName.Text = SaintInfo._ServerName;
            txtUserName.Text = SaintInfo._UserName;
            txtServerPass.Text = SaintInfo._ServerPass;
            txtDbName.Text = SaintInfo._DbName;
            BringToFront();
            Focus();
        }

        private void backgroundWorker_DoWork(object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            try
            {
                string udlPath = "";
                SaintInfo.CreateConexUdl();
                using (System.Data.SqlClient.SqlConnection connection = new System.Data.SqlClient.SqlConnection("Data Source=" + SaintInfo._ServerName + ";User ID=" + SaintInfo._UserName + ";Password=" + SaintInfo._ServerPass + ";Initial Catalog=" + SaintInfo._DbName))
                using (System.Data.SqlClient.SqlCommand command = new System.Data.SqlClient.SqlCommand())
                {
                    command.CommandText = @"   SELECT   PATH   FROM dbo.SAINT_UDL_DATA with(nolock)  WHERE ( PATH LIKE '%SYSTEM%') ";
                    command.CommandType = System.Data.CommandType.Text;
                    command.Connection = connection;
                    connection.Open();
                    using (System.Data.SqlClient.SqlDataReader reader = command.ExecuteReader())
                    {
                        if (reader.HasRows)
                        {
                            while (reader.Read())
                            {
                                udlPath = reader.GetString(reader.GetOrdinal(@"PATH"));
                            }
                        }
                    }

                    connection.Close();
                }
                string connectionString = "Provider=SQLOLEDB.1;" + udlPath + ";Data Source=" + SaintInfo._ServerName.Replace(@"\\", @"\") +
                                   ";Persist Security Info=True;" + "User ID=" + SaintInfo._UserName + ";Password=" + SaintInfo._ServerPass +
                                   ";Initial Catalog=" + SaintInfo._DbName +
                                   ";Use Procedure for Prepare=1" + ";Auto Translate=True;Packet Size=4096;Workstation ID=WORKSTATION01;Use Encryption for Data=False;Tag with column collation when possible=False";

                APIConex(@"ProducionHR", connectionString);
                if (SaintInfo._IsAutomatic)
                {
                    System.Threading.Thread.Sleep(5);
                    System.Environment.Exit(0);
                }
            }
            catch (System.Exception ex)
            {
                // As APIConex does: the error goes to the log, and the automatic mode still ends.
                SaintInfo.WriteLog(ex.Message);
                if (SaintInfo._IsAutomatic)
                    System.Environment.Exit(1);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frm_DataConex));
            backgroundWorker = new System.ComponentModel.BackgroundWorker();
            lblServiceLocation = new System.Windows.Forms.Label();
            lblUserName = new System.Windows.Forms.Label();
            lblPassword = new System.Windows.Forms.Label();
            lblDatabaseName = new System.Windows.Forms.Label();
            txtServerName = new System.Windows.Forms.TextBox();
            txtUserName = new System.Windows.Forms.TextBox();
            txtServerPass = new System.Windows.Forms.TextBox();
            txtDbName = new System.Windows.Forms.TextBox();
            pictureBox1 = new System.Windows.Forms.PictureBox();
            ((System.ComponentModel.ISupportInitialize)(pictureBox1)).BeginInit();
            SuspendLayout();
            lblServiceLocation.AutoSize = true;
            lblServiceLocation.BackColor = System.Drawing.Color.Transparent;
            lblServiceLocation.Font = new System.Drawing.Font(@"Tahoma", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            lblServiceLocation.Location = new System.Drawing.Point(184, 16);
            lblServiceLocation.Name = @"lblServiceLocation";
            lblServiceLocation.Size = new System.Drawing.Size(193, 17);
            lblServiceLocation.TabIndex = 2;
            lblServiceLocation.Text = @"Localización del Server :";
            lblUserName.AutoSize = true;
            lblUserName.BackColor = System.Drawing.Color.Transparent;
            lblUserName.Font = new System.Drawing.Font(@"Tahoma", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            lblUserName.Location = new System.Drawing.Point(235, 71);
            lblUserName.Name = @"lblUserName";
            lblUserName.Size = new System.Drawing.Size(142, 17);
            lblUserName.TabIndex = 4;
            lblUserName.Text = @"Nombre de Usuario";
            lblPassword.AutoSize = true;
            lblPassword.BackColor = System.Drawing.Color.Transparent;
            lblPassword.Font = new System.Drawing.Font(@"Tahoma", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            lblPassword.Location = new System.Drawing.Point(273, 127);
            lblPassword.Name = @"lblPassword";
            lblPassword.Size = new System.Drawing.Size(71, 17);
            lblPassword.TabIndex = 6;
            lblPassword.Text = @"Password";
            lblDatabaseName.AutoSize = true;
            lblDatabaseName.BackColor = System.Drawing.Color.Transparent;
            lblDatabaseName.Font = new System.Drawing.Font(@"Tahoma", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            lblDatabaseName.Location = new System.Drawing.Point(250, 183);
            lblDatabaseName.Name = @"lblDatabaseName";
            lblDatabaseName.Size = new System.Drawing.Size(115, 17);
            lblDatabaseName.TabIndex = 8;
            lblDatabaseName.Text = @"Base de Datos";
            txtServerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            txtServerName.Location = new System.Drawing.Point(23, 40);
            txtServerName.Name = @"txtServerName";
            txtServerName.Size = new System.Drawing.Size(465, 25);
            txtServerName.TabIndex = 0;
            txtUserName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            txtUserName.Location = new System.Drawing.Point(23, 95);
            txtUserName.Name = @"txtUserName";
            txtUserName.Size = new System.Drawing.Size(465, 25);
            txtUserName.TabIndex = 1;
            txtServerPass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            txtServerPass.Location = new System.Drawing.Point(22, 151);
            txtServerPass.Name = @"txtServerPass";
            txtServerPass.Size = new System.Drawing.Size(465, 25);
            txtServerPass.TabIndex = 2;
            txtDbName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            txtDbName.Location = new System.Drawing.Point(22, 207);
            txtDbName.Name = @"txtDbName";
            txtDbName.Size = new System.Drawing.Size(465, 25);
            txtDbName.TabIndex = 3;
            pictureBox1.Image = global::App.Resources.LogoTotalAPP_Fondo;
            pictureBox1.Location = new System.Drawing.Point(510, 16);
            pictureBox1.Name = @"pictureBox1";
            pictureBox1.Size = new System.Drawing.Size(125, 146);
            pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            pictureBox1.TabIndex = 10;
            pictureBox1.TabStop = false;
            AutoScaleDimensions = new System.Drawing.SizeF(8F, 18F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            BackColor = System.Drawing.Color.White;
            BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            ClientSize = new System.Drawing.Size(647, 258);
            Controls.Add(pictureBox1);
            Controls.Add(txtDbName);
            Controls.Add(txtServerPass);
            Controls.Add(txtUserName);
            Controls.Add(txtServerName);
            Controls.Add(lblDatabaseName);
            Controls.Add(lblPassword);
            Controls.Add(lblUserName);
            Controls.Add(lblServiceLocation);
            DoubleBuffered = true;
            Font = new System.Drawing.Font(@"Tahoma", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            Icon = ((System.Drawing.Icon)(resources.GetObject(@"$this.Icon")));
            Name = @"frm_DataConex";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = @"Datos de conexión al Servidor SQL";
            FormClosed += new System.Windows.Forms.FormClosedEventHandler(frm_DataConex_FormClosed);
            Load += new System.EventHandler(frm_DataConex_Load);
            Shown += new System.EventHandler(frm_DataConex_Shown);
            ((System.ComponentModel.ISupportInitialize)(pictureBox1)).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
