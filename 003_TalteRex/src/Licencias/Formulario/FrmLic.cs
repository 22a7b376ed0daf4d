/*
 * Runs a two-step validation dialog over one shared LicenseData object, dat, which the caller must
 * assign before showing the form. The code button writes the upper-cased code into dat and sends
 * it, and an accepted result switches the controls so the key can be entered. The key button then
 * writes and sends the key; any result other than the expected one is logged and ends the
 * application. Layout and text come from IntConstants and StringResources lookups.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using TalteRex.TXT;
using TotalAppLicense;
using App.Resources;

namespace TalteRex.Licencias.Formulario
{
    public class FrmLic : Form
    {
        /// <summary>
        /// Passed to both Licencia calls; the click handlers dereference it outside any try, so a
        /// null here throws on click.
        /// </summary>
        public LicenseData dat;

        private IContainer components;
        internal LinkLabel ContactLink;
        internal Label TitleLabel;
        internal Label SubtitleLabel;
        internal Button ValidateKeyButton;
        internal TextBox KeyTextBox;
        internal Label KeyLabel;
        internal Label CodeLabel;
        internal Button ValidateCodeButton;
        internal TextBox CodeTextBox;
        internal Label ProductLabel;
        internal PictureBox LogoPictureBox;
        internal Label CompanyNameLabel;

        public FrmLic()
        {
            InitializeComponent();
        }

        private void FrmLic_Load(object sender, EventArgs e)
        {
            Icon = AppResources.LogoTotalAPPIcon;
            // Exceptions here, including a null dat, are swallowed, leaving the enabled states set
            // by InitializeComponent.
            try
            {
                CodeTextBox.Enabled = IntConstants.GetInt(2676) != 0;
                ValidateCodeButton.Enabled = IntConstants.GetInt(2680) != 0;
                KeyTextBox.Enabled = IntConstants.GetInt(2684) != 0;
                KeyTextBox.Text = "";
                ValidateKeyButton.Enabled = IntConstants.GetInt(2688) != 0;
                CompanyNameLabel.Text = dat.RazonSocial;
            }
            catch (Exception)
            {
            }
        }

        private void ValidateCodeButton_Click(object sender, EventArgs e)
        {
            dat.sCodAC = CodeTextBox.Text.ToUpper();
            TaLicense c = Licencia.fnsendCodAliadoComercial(dat);

            int firstAccepted = IntConstants.GetInt(2692);
            // Accepts errors in the closed range firstAccepted to firstAccepted plus the second
            // constant; with 0 and 2, errors 0, 1 and 2 pass.
            if (c.Error >= firstAccepted && c.Error - firstAccepted <= IntConstants.GetInt(2696))
            {
                CodeTextBox.Enabled = IntConstants.GetInt(2700) != 0;
                ValidateCodeButton.Enabled = IntConstants.GetInt(2704) != 0;
                ValidateKeyButton.Enabled = IntConstants.GetInt(2708) != 0;
                KeyTextBox.Enabled = IntConstants.GetInt(2712) != 0;
                bool l = KeyTextBox.Focus();
                DialogResult p = MessageBox.Show(c.Mensaje, dat.DatosProg.sNombre + StringResources.GetString(29092));
            }
            else
            {
                DialogResult w = MessageBox.Show(string.Format(StringResources.GetString(29456), c.Error, c.Mensaje), dat.DatosProg.sNombre + StringResources.GetString(29092));
            }
        }

        private void ValidateKeyButton_Click(object sender, EventArgs e)
        {
            dat.sKeyAC = KeyTextBox.Text.ToUpper();
            TaLicense c = Licencia.fnsendKeyAliadoComercial(dat);
            // Only an exact match keeps the application running; on a match the handler does
            // nothing more.
            if (c.Error != IntConstants.GetInt(2716))
            {
                Txt txt = new Txt();
                txt.TXTLogJson(string.Format(StringResources.GetString(29473), c.Error, c.Mensaje));
                Application.Exit();
            }
        }

        protected override void Dispose(bool disposing)
        {
            // components stays null here, since InitializeComponent never creates it.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.ContactLink = new LinkLabel();
            this.TitleLabel = new Label();
            this.SubtitleLabel = new Label();
            this.ValidateKeyButton = new Button();
            this.KeyTextBox = new TextBox();
            this.KeyLabel = new Label();
            this.CodeLabel = new Label();
            this.ValidateCodeButton = new Button();
            this.CodeTextBox = new TextBox();
            this.ProductLabel = new Label();
            this.LogoPictureBox = new PictureBox();
            this.CompanyNameLabel = new Label();
            ((ISupportInitialize)this.LogoPictureBox).BeginInit();
            this.SuspendLayout();
            // 
            // ContactLink
            // 
            this.ContactLink.Location = new Point(IntConstants.GetInt(2720), IntConstants.GetInt(2724));
            this.ContactLink.Name = StringResources.GetString(29542);
            this.ContactLink.Size = new Size(IntConstants.GetInt(2728), IntConstants.GetInt(2732));
            this.ContactLink.TabIndex = IntConstants.GetInt(2736);
            this.ContactLink.TabStop = IntConstants.GetInt(2740) != 0;
            this.ContactLink.Text = StringResources.GetString(29567);
            this.ContactLink.TextAlign = (ContentAlignment)IntConstants.GetInt(2744);
            // 
            // TitleLabel
            // 
            this.TitleLabel.Font = new Font(StringResources.GetString(27887), IntConstants.GetFloat(2748), (FontStyle)IntConstants.GetInt(2752), (GraphicsUnit)IntConstants.GetInt(2756), (byte)IntConstants.GetInt(2760));
            this.TitleLabel.Location = new Point(IntConstants.GetInt(2764), IntConstants.GetInt(2768));
            this.TitleLabel.Name = StringResources.GetString(29664);
            this.TitleLabel.Size = new Size(IntConstants.GetInt(2772), IntConstants.GetInt(2776));
            this.TitleLabel.TabIndex = IntConstants.GetInt(2780);
            this.TitleLabel.Text = StringResources.GetString(29677);
            this.TitleLabel.TextAlign = (ContentAlignment)IntConstants.GetInt(2784);
            // 
            // SubtitleLabel
            // 
            this.SubtitleLabel.AutoSize = IntConstants.GetInt(2788) != 0;
            this.SubtitleLabel.Font = new Font(StringResources.GetString(27887), IntConstants.GetFloat(2792), (FontStyle)IntConstants.GetInt(2796), (GraphicsUnit)IntConstants.GetInt(2800), (byte)IntConstants.GetInt(2804));
            this.SubtitleLabel.Location = new Point(IntConstants.GetInt(2808), IntConstants.GetInt(2812));
            this.SubtitleLabel.Name = StringResources.GetString(29979);
            this.SubtitleLabel.Size = new Size(IntConstants.GetInt(2816), IntConstants.GetInt(2820));
            this.SubtitleLabel.TabIndex = IntConstants.GetInt(2824);
            this.SubtitleLabel.Text = StringResources.GetString(29992);
            // 
            // ValidateKeyButton
            // 
            this.ValidateKeyButton.Enabled = IntConstants.GetInt(2828) != 0;
            this.ValidateKeyButton.FlatStyle = (FlatStyle)IntConstants.GetInt(2832);
            this.ValidateKeyButton.Font = new Font(StringResources.GetString(27887), IntConstants.GetFloat(2836), (FontStyle)IntConstants.GetInt(2840), (GraphicsUnit)IntConstants.GetInt(2844), (byte)IntConstants.GetInt(2848));
            this.ValidateKeyButton.Location = new Point(IntConstants.GetInt(2852), IntConstants.GetInt(2856));
            this.ValidateKeyButton.Name = StringResources.GetString(30033);
            this.ValidateKeyButton.Size = new Size(IntConstants.GetInt(2860), IntConstants.GetInt(2864));
            this.ValidateKeyButton.TabIndex = IntConstants.GetInt(2868);
            this.ValidateKeyButton.Text = StringResources.GetString(30054);
            this.ValidateKeyButton.UseVisualStyleBackColor = IntConstants.GetInt(2872) != 0;
            this.ValidateKeyButton.Click += new EventHandler(this.ValidateKeyButton_Click);
            // 
            // KeyTextBox
            // 
            this.KeyTextBox.BorderStyle = (BorderStyle)IntConstants.GetInt(2876);
            this.KeyTextBox.Enabled = IntConstants.GetInt(2880) != 0;
            this.KeyTextBox.Location = new Point(IntConstants.GetInt(2884), IntConstants.GetInt(2888));
            this.KeyTextBox.MaxLength = IntConstants.GetInt(2892);
            this.KeyTextBox.Name = StringResources.GetString(30069);
            this.KeyTextBox.Size = new Size(IntConstants.GetInt(2896), IntConstants.GetInt(2900));
            this.KeyTextBox.TabIndex = IntConstants.GetInt(2904);
            // 
            // KeyLabel
            // 
            this.KeyLabel.Location = new Point(IntConstants.GetInt(2908), IntConstants.GetInt(2912));
            this.KeyLabel.Name = StringResources.GetString(30086);
            this.KeyLabel.Size = new Size(IntConstants.GetInt(2916), IntConstants.GetInt(2920));
            this.KeyLabel.TabIndex = IntConstants.GetInt(2924);
            this.KeyLabel.Text = StringResources.GetString(30099);
            this.KeyLabel.TextAlign = (ContentAlignment)IntConstants.GetInt(2928);
            // 
            // CodeLabel
            // 
            this.CodeLabel.AutoSize = IntConstants.GetInt(2932) != 0;
            this.CodeLabel.Font = new Font(StringResources.GetString(27887), IntConstants.GetFloat(2936), (FontStyle)IntConstants.GetInt(2940), (GraphicsUnit)IntConstants.GetInt(2944), (byte)IntConstants.GetInt(2948));
            this.CodeLabel.Location = new Point(IntConstants.GetInt(2952), IntConstants.GetInt(2956));
            this.CodeLabel.Name = StringResources.GetString(30291);
            this.CodeLabel.Size = new Size(IntConstants.GetInt(2960), IntConstants.GetInt(2964));
            this.CodeLabel.TabIndex = IntConstants.GetInt(2968);
            this.CodeLabel.Text = StringResources.GetString(30304);
            this.CodeLabel.TextAlign = (ContentAlignment)IntConstants.GetInt(2972);
            // 
            // ValidateCodeButton
            // 
            this.ValidateCodeButton.Enabled = IntConstants.GetInt(2976) != 0;
            this.ValidateCodeButton.FlatStyle = (FlatStyle)IntConstants.GetInt(2980);
            this.ValidateCodeButton.Font = new Font(StringResources.GetString(27887), IntConstants.GetFloat(2984), (FontStyle)IntConstants.GetInt(2988), (GraphicsUnit)IntConstants.GetInt(2992), (byte)IntConstants.GetInt(2996));
            this.ValidateCodeButton.Location = new Point(IntConstants.GetInt(3000), IntConstants.GetInt(3004));
            this.ValidateCodeButton.Name = StringResources.GetString(30351);
            this.ValidateCodeButton.Size = new Size(IntConstants.GetInt(3008), IntConstants.GetInt(3012));
            this.ValidateCodeButton.TabIndex = IntConstants.GetInt(3016);
            this.ValidateCodeButton.Text = StringResources.GetString(30376);
            this.ValidateCodeButton.UseVisualStyleBackColor = IntConstants.GetInt(3020) != 0;
            this.ValidateCodeButton.Click += new EventHandler(this.ValidateCodeButton_Click);
            // 
            // CodeTextBox
            // 
            this.CodeTextBox.BorderStyle = (BorderStyle)IntConstants.GetInt(3024);
            this.CodeTextBox.Location = new Point(IntConstants.GetInt(3028), IntConstants.GetInt(3032));
            this.CodeTextBox.MaxLength = IntConstants.GetInt(3036);
            this.CodeTextBox.Name = StringResources.GetString(30395);
            this.CodeTextBox.Size = new Size(IntConstants.GetInt(3040), IntConstants.GetInt(3044));
            this.CodeTextBox.TabIndex = IntConstants.GetInt(3048);
            // 
            // ProductLabel
            // 
            this.ProductLabel.Font = new Font(StringResources.GetString(27887), IntConstants.GetFloat(3052), (FontStyle)IntConstants.GetInt(3056), (GraphicsUnit)IntConstants.GetInt(3060), (byte)IntConstants.GetInt(3064));
            this.ProductLabel.Location = new Point(IntConstants.GetInt(3068), IntConstants.GetInt(3072));
            this.ProductLabel.Name = StringResources.GetString(27966);
            this.ProductLabel.Size = new Size(IntConstants.GetInt(3076), IntConstants.GetInt(3080));
            this.ProductLabel.TabIndex = IntConstants.GetInt(3084);
            this.ProductLabel.Text = StringResources.GetString(30412);
            this.ProductLabel.TextAlign = (ContentAlignment)IntConstants.GetInt(3088);
            // 
            // LogoPictureBox
            // 
            this.LogoPictureBox.Image = AppResources.LogoTotalAPP;
            this.LogoPictureBox.Location = new Point(IntConstants.GetInt(3092), IntConstants.GetInt(3096));
            this.LogoPictureBox.Name = StringResources.GetString(28058);
            this.LogoPictureBox.Size = new Size(IntConstants.GetInt(3100), IntConstants.GetInt(3104));
            this.LogoPictureBox.SizeMode = (PictureBoxSizeMode)IntConstants.GetInt(3108);
            this.LogoPictureBox.TabIndex = IntConstants.GetInt(3112);
            this.LogoPictureBox.TabStop = IntConstants.GetInt(3116) != 0;
            // 
            // CompanyNameLabel
            // 
            this.CompanyNameLabel.AutoSize = IntConstants.GetInt(3120) != 0;
            this.CompanyNameLabel.BackColor = Color.White;
            this.CompanyNameLabel.Font = new Font(StringResources.GetString(27887), IntConstants.GetFloat(3124), (FontStyle)IntConstants.GetInt(3128), (GraphicsUnit)IntConstants.GetInt(3132), (byte)IntConstants.GetInt(3136));
            this.CompanyNameLabel.ForeColor = Color.Black;
            this.CompanyNameLabel.Location = new Point(IntConstants.GetInt(3140), IntConstants.GetInt(3144));
            this.CompanyNameLabel.Name = StringResources.GetString(30574);
            this.CompanyNameLabel.Size = new Size(IntConstants.GetInt(3148), IntConstants.GetInt(3152));
            this.CompanyNameLabel.TabIndex = IntConstants.GetInt(3156);
            this.CompanyNameLabel.Text = StringResources.GetString(30574);
            // 
            // FrmLic
            // 
            this.AutoScaleDimensions = new SizeF(IntConstants.GetFloat(3160), IntConstants.GetFloat(3164));
            this.AutoScaleMode = (AutoScaleMode)IntConstants.GetInt(3168);
            this.BackColor = Color.White;
            this.ClientSize = new Size(IntConstants.GetInt(3172), IntConstants.GetInt(3176));
            this.Controls.Add(this.CompanyNameLabel);
            this.Controls.Add(this.ContactLink);
            this.Controls.Add(this.TitleLabel);
            this.Controls.Add(this.SubtitleLabel);
            this.Controls.Add(this.ValidateKeyButton);
            this.Controls.Add(this.KeyTextBox);
            this.Controls.Add(this.KeyLabel);
            this.Controls.Add(this.CodeLabel);
            this.Controls.Add(this.ValidateCodeButton);
            this.Controls.Add(this.CodeTextBox);
            this.Controls.Add(this.ProductLabel);
            this.Controls.Add(this.LogoPictureBox);
            this.Font = new Font(StringResources.GetString(27887), IntConstants.GetFloat(3180));
            this.FormBorderStyle = (FormBorderStyle)IntConstants.GetInt(3184);
            this.MinimizeBox = IntConstants.GetInt(3188) != 0;
            this.Name = StringResources.GetString(30593);
            this.StartPosition = (FormStartPosition)IntConstants.GetInt(3192);
            this.Text = StringResources.GetString(28172);
            this.Load += new EventHandler(this.FrmLic_Load);
            ((ISupportInitialize)this.LogoPictureBox).EndInit();
            this.ResumeLayout(IntConstants.GetInt(3196) != 0);
            this.PerformLayout();
        }
    }
}
