// Stand-in for the outside DevComponents.DotNetBar control library: plain WinForms controls.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar.Metro.ColorTables;

namespace DevComponents.DotNetBar
{
    public enum eCornerType { Square, Rectangular }
    public enum eDotNetBarStyle { StyleManagerControlled, StyleManager, Office2010, Office2007, VS2005, Windows7, Metro }
    public enum eButtonColor { OrangeWithBackground, Office2007WithBackground, BlueWithBackground, Flat }
    public enum eShortcut { F2, AltDown }
    public enum eItemAlignment { Far = 2 }
    public enum eToastPosition { BottomRight, MiddleCenter, TopCenter }
    public enum eStyle { Metro }
    public enum eStyleBorderType { Solid }
    public enum eDesignMarkerOrientation { Horizontal }
    public enum eColorSchemePart { BarBackground, BarBackground2, BarDockedBorder, PanelBackground, PanelBackground2 }

    /// <summary>
    /// These values are only stored; no control in this stub draws corners, gradients or borders
    /// from them, as DotNetBar's controls do.
    /// </summary>
    public class ElementStyle
    {
        public string Class { get; set; }
        public eCornerType CornerType { get; set; }
        public eColorSchemePart BackColorSchemePart { get; set; }
        public eColorSchemePart BackColor2SchemePart { get; set; }
        public int BackColorGradientAngle { get; set; }
        public eStyleBorderType BorderTop { get; set; }
        public eColorSchemePart BorderTopColorSchemePart { get; set; }
        public int BorderTopWidth { get; set; }
    }

    public class LabelX : Label
    {
        public LabelX() { TextAlign = ContentAlignment.MiddleLeft; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        /// <summary>
        /// FontBold and WordWrap are only stored; DotNetBar's LabelX makes the text bold and wraps
        /// it onto more lines when they are set.
        /// </summary>
        public bool FontBold { get; set; }
        public bool WordWrap { get; set; }
        public StringAlignment TextAlignment
        {
            get => TextAlign == ContentAlignment.MiddleRight ? StringAlignment.Far : TextAlign == ContentAlignment.MiddleCenter ? StringAlignment.Center : StringAlignment.Near;
            set => TextAlign = value == StringAlignment.Far ? ContentAlignment.MiddleRight : value == StringAlignment.Center ? ContentAlignment.MiddleCenter : ContentAlignment.MiddleLeft;
        }
    }

    public class ButtonX : Button
    {
        /// <summary>
        /// ColorTable and Style are only stored, so the button keeps the plain WinForms look
        /// instead of DotNetBar's coloured themes.
        /// </summary>
        public eButtonColor ColorTable { get; set; }
        public eDotNetBarStyle Style { get; set; }
    }

    // Bar items are components; the control that holds them (SideNav, MetroStatusBar) shows them.
    public class BaseItem : Component
    {
        string text;
        internal Action<BaseItem> Changed;
        public string Name { get; set; }
        public string Text { get => text; set { text = value; Notify(); } }
        internal void Notify() => Changed?.Invoke(this);
    }

    public class SubItemsCollection
    {
        internal readonly List<BaseItem> List = new List<BaseItem>();
        readonly Action<BaseItem> added;
        internal SubItemsCollection(Action<BaseItem> added) { this.added = added; }
        public void AddRange(BaseItem[] items)
        {
            foreach (var item in items) { List.Add(item); added(item); }
        }
    }

    public class ButtonItem : BaseItem
    {
        public string Tooltip { get; set; }
    }

    public class LabelItem : BaseItem
    {
        public eItemAlignment ItemAlignment { get; set; }
        public StringAlignment TextAlignment { get; set; }
        public event EventHandler DoubleClick;
        internal void RaiseDoubleClick(EventArgs e) => DoubleClick?.Invoke(this, e);
    }

    public class CircularProgressItem : BaseItem
    {
        bool running;
        public int Diameter { get; set; }
        public eItemAlignment ItemAlignment { get; set; }
        public Color ProgressColor { get; set; }
        public bool IsRunning { get => running; set { running = value; Notify(); } }
    }

    public class ItemPadding
    {
        public int Left { get; set; }
        public int Right { get; set; }
        public int Top { get; set; }
        public int Bottom { get; set; }
    }

    public class Separator : BaseItem
    {
        public Size FixedSize { get; set; }
        public ItemPadding Padding { get; } = new ItemPadding();
        public eDesignMarkerOrientation SeparatorOrientation { get; set; }
    }

    /// <summary>
    /// ManagerStyle and MetroColorParameters are only stored, so no control changes its look,
    /// whereas DotNetBar's StyleManager applies them to the styled controls of the application.
    /// </summary>
    public class StyleManager : Component
    {
        public StyleManager(IContainer container) { container?.Add(this); }
        public eStyle ManagerStyle { get; set; }
        public MetroColorGeneratorParameters MetroColorParameters { get; set; }
    }

    // A toast is a label put on top of the given control and removed by a timer (timeout in ms).
    public static class ToastNotification
    {
        public static IntPtr Show(Control parent, string message, int timeoutInterval)
            => Show(parent, message, null, timeoutInterval, eToastPosition.MiddleCenter);

        public static IntPtr Show(Control parent, string message, int timeoutInterval, eToastPosition toastPosition)
            => Show(parent, message, null, timeoutInterval, toastPosition);

        public static IntPtr Show(Control parent, string message, Image image, int timeoutInterval, eToastPosition toastPosition)
        {
            int imageWidth = image == null ? 0 : image.Width + 8;
            var toast = new Label
            {
                AutoSize = true, Text = message, BackColor = Color.FromArgb(64, 64, 64), ForeColor = Color.White,
                Padding = new Padding(10 + imageWidth, 10, 10, 10), MaximumSize = new Size(Math.Max(parent.ClientSize.Width - 20, 40), 0),
                MinimumSize = new Size(0, image == null ? 0 : image.Height + 20)
            };
            if (image != null)
                toast.Controls.Add(new PictureBox { Image = image, SizeMode = PictureBoxSizeMode.AutoSize, Location = new Point(10, 10) });
            parent.Controls.Add(toast);
            toast.Size = toast.PreferredSize;
            toast.BringToFront();
            Size area = parent.ClientSize, size = toast.Size;
            int x = toastPosition == eToastPosition.BottomRight ? area.Width - size.Width - 10 : (area.Width - size.Width) / 2;
            int y = toastPosition == eToastPosition.BottomRight ? area.Height - size.Height - 10
                  : toastPosition == eToastPosition.TopCenter ? 10 : (area.Height - size.Height) / 2;
            toast.Location = new Point(Math.Max(x, 0), Math.Max(y, 0));
            var timer = new Timer { Interval = Math.Max(timeoutInterval, 1) };
            timer.Tick += (s, e) =>
            {
                timer.Dispose();
                toast.Parent?.Controls.Remove(toast);
                toast.Dispose();
            };
            timer.Start();
            return toast.Handle;
        }
    }
}
