// Stand-in for the outside MetroSuite control library: plain WinForms tab control and check box.
using System.Drawing;
using System.Windows.Forms;

namespace MetroSuite
{
    public class MetroTabControl : TabControl
    {
        public int AnimationSpeed { get; set; }
        public bool AutoStyle { get; set; }
        public Color BorderColor { get; set; }
        public Color HeaderForeColor { get; set; }
        public Color HeaderItemColor { get; set; }
        public Color HoverBorderColor { get; set; }
        public Color HoverColor { get; set; }
        public Color ItemColor { get; set; }
        public Color ItemForeColor { get; set; }
        public Color SelectedBorderColor { get; set; }
        public Color SelectedForeColor { get; set; }
        public Color SelectedItemColor { get; set; }
        public Color SelectedItemLineColor { get; set; }
        public Color TabContainerColor { get; set; }

        // A page scrolls to what it hosts (a form larger than the page) instead of cutting it off.
        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is TabPage page)
                page.AutoScroll = true;
        }
    }

    // The switch is a check box filling the control.
    public class MetroSwitch : Control
    {
        public delegate void CheckedChangedEventHandler(object sender, bool newValue);

        readonly CheckBox box = new CheckBox { Dock = DockStyle.Fill };

        public MetroSwitch()
        {
            SetStyle(ControlStyles.SupportsTransparentBackColor, true);
            box.CheckedChanged += (s, e) => CheckedChanged?.Invoke(this, box.Checked);
            Controls.Add(box);
        }

        public event CheckedChangedEventHandler CheckedChanged;
        public bool Checked { get => box.Checked; set => box.Checked = value; }
        public Color BorderColor { get; set; }
        public Color CheckColor { get; set; }
        public Color DefaultColor { get; set; }
        public Color HoverColor { get; set; }
        public Color SwitchColor { get; set; }

        protected override void OnTextChanged(System.EventArgs e)
        {
            box.Text = Text;
            base.OnTextChanged(e);
        }
    }
}
