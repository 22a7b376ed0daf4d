// Stand-in for the outside DevComponents.DotNetBar control library (Metro namespaces): plain WinForms controls.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar.Metro
{
    // The settings button sits at the top right of the client area while SettingsButtonVisible.
    public class MetroForm : Form
    {
        readonly Button settingsButton = new Button { AutoSize = true, TabStop = false, Text = "SETTINGS", Anchor = AnchorStyles.Top | AnchorStyles.Right };

        public MetroForm()
        {
            settingsButton.Click += (s, e) => SettingsButtonClick?.Invoke(this, e);
            Controls.Add(settingsButton);
        }

        public event EventHandler SettingsButtonClick;
        public string SettingsButtonText { get => settingsButton.Text; set { settingsButton.Text = value; PlaceSettingsButton(); } }
        public bool SettingsButtonVisible { get => settingsButton.Visible; set => settingsButton.Visible = value; }

        // A dialog raises Load at each ShowDialog on both, its window being made anew. A hosted
        // form raises it once on Windows; Mono raises it again each time its host is shown again.
        bool loaded;

        protected override void OnLoad(EventArgs e)
        {
            PlaceSettingsButton();
            if (loaded && !TopLevel)
                return;
            loaded = true;
            base.OnLoad(e);
        }

        // Mono centres a form on the screen by its StartPosition even when a panel hosts it;
        // Windows leaves a hosted form where it is.
        protected override void OnCreateControl()
        {
            Point p = Location;
            base.OnCreateControl();
            if (!TopLevel)
                Location = p;
        }

        // Mono's ShowDialog disables every open form, hosted ones too; Windows disables only
        // top-level windows, so a hosted form follows its host alone.
        protected override void OnEnabledChanged(EventArgs e)
        {
            if (!TopLevel && !Enabled && Parent != null && Parent.Enabled)
                Enabled = true;
            else
                base.OnEnabledChanged(e);
        }

        // A key typed just before this form opened a modal dialog (the Enter whose KeyDown opened
        // it) reaches it under Mono while the dialog is up and the form disabled, where the focus
        // that the key's handler moves cannot be taken: hand the key on once the form is enabled.
        protected override bool ProcessKeyPreview(ref Message m)
        {
            if (Enabled || !TopLevel)
                return base.ProcessKeyPreview(ref m);
            Message key = m;
            Control target = FromHandle(m.HWnd);
            EventHandler later = null;
            later = (s, e) => { if (Enabled) { EnabledChanged -= later; target.WindowTarget.OnMessage(ref key); } };
            EnabledChanged += later;
            return true;
        }

        void PlaceSettingsButton()
        {
            settingsButton.Size = settingsButton.PreferredSize;
            settingsButton.Location = new Point(ClientSize.Width - settingsButton.Width - 2, 2);
            settingsButton.BringToFront();
        }

        // Mono drops a close request for a form disabled under a modal dialog, where Windows closes
        // it (the main window closes the hidden login from its Closing): close once enabled again.
        protected override void WndProc(ref Message m)
        {
            if (m.Msg == 0x10 && !Enabled)
            {
                var t = new Timer { Interval = 100 };
                t.Tick += (s, e) => { if (Enabled) { t.Dispose(); Close(); } };
                t.Start();
                return;
            }
            base.WndProc(ref m);
        }
    }

    // Label items and the spinner laid out in a row; items aligned Far go to the right end.
    public class MetroStatusBar : Control
    {
        readonly Dictionary<BaseItem, Control> views = new Dictionary<BaseItem, Control>();

        public MetroStatusBar() { Items = new SubItemsCollection(Add); }

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public bool ContainerControlProcessDialogKey { get; set; }
        public bool DragDropSupport { get; set; }
        public SubItemsCollection Items { get; }

        void Add(BaseItem item)
        {
            Control view;
            if (item is CircularProgressItem)
                view = new ProgressBar { Style = ProgressBarStyle.Marquee, Size = new Size(80, 14), Visible = false };
            else
                view = new Label { AutoSize = true };
            if (item is LabelItem labelItem) view.DoubleClick += (s, e) => labelItem.RaiseDoubleClick(e);
            views.Add(item, view);
            Controls.Add(view);
            item.Changed = UpdateItem;
            UpdateItem(item);
        }

        void UpdateItem(BaseItem item)
        {
            var view = views[item];
            if (item is CircularProgressItem progress) view.Visible = progress.IsRunning;
            else view.Text = item.Text;
            PerformLayout();
        }

        static bool IsFar(BaseItem item) =>
            (item as LabelItem)?.ItemAlignment == eItemAlignment.Far || (item as CircularProgressItem)?.ItemAlignment == eItemAlignment.Far;

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            int left = 4, right = ClientSize.Width - 4;
            var far = new List<Control>();
            foreach (var item in Items.List)
            {
                var view = views[item];
                if (!view.Visible) continue;
                if (IsFar(item)) { far.Add(view); continue; }
                view.Location = new Point(left, (ClientSize.Height - view.Height) / 2);
                left += view.Width + 8;
            }
            for (int i = far.Count - 1; i >= 0; i--)
            {
                right -= far[i].Width;
                far[i].Location = new Point(right, (ClientSize.Height - far[i].Height) / 2);
                right -= 8;
            }
        }
    }
}

namespace DevComponents.DotNetBar.Metro.ColorTables
{
    public struct MetroColorGeneratorParameters
    {
        public MetroColorGeneratorParameters(Color canvasColor, Color baseColor) { }
    }
}
