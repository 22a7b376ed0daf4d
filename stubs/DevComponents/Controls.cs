// Stand-in for the outside DevComponents.DotNetBar control library (Controls namespace): plain WinForms controls.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar.Controls
{
    public class CheckBoxX : CheckBox
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        /// <summary>
        /// CheckValue is a plain property here, not tied to Checked, whereas DotNetBar's CheckBoxX
        /// changes its check state when CheckValue is set.
        /// </summary>
        public object CheckValue { get; set; }
        public eDotNetBarStyle Style { get; set; }
    }

    public class TextBoxX : TextBox
    {
        public ElementStyle Border { get; } = new ElementStyle();
        public Color DisabledBackColor { get; set; }
        /// <summary>
        /// WatermarkText is only stored here; DotNetBar's TextBoxX shows it as a prompt while the
        /// box is empty.
        /// </summary>
        public string WatermarkText { get; set; }
    }

    public class ComboBoxEx : ComboBox
    {
        public eDotNetBarStyle Style { get; set; }
        public string WatermarkText { get; set; }

        // The forms set DrawMode.OwnerDrawFixed and leave the drawing to the control.
        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            e.DrawBackground();
            if (e.Index >= 0 && e.Index < Items.Count)
                TextRenderer.DrawText(e.Graphics, GetItemText(Items[e.Index]), e.Font, e.Bounds, e.ForeColor,
                    TextFormatFlags.Left | TextFormatFlags.VerticalCenter);
            e.DrawFocusRectangle();
            base.OnDrawItem(e);
        }
    }

    public class SideNavPanel : Panel { }

    public class SideNavItem : ButtonItem
    {
        bool isChecked;
        SideNavPanel panel;
        public bool Checked { get => isChecked; set { isChecked = value; Notify(); } }
        public eButtonColor ColorTable { get; set; }
        public SideNavPanel Panel { get => panel; set { panel = value; Notify(); } }
        public string Symbol { get; set; }
        internal void Uncheck() => isChecked = false;
    }

    // A menu strip on the left with one button per item; the panel of the checked item is shown.
    public class SideNav : Control
    {
        readonly FlowLayoutPanel menu = new FlowLayoutPanel { Dock = DockStyle.Left, Width = 160, FlowDirection = FlowDirection.TopDown, WrapContents = false, AutoScroll = true };
        readonly Dictionary<BaseItem, Control> views = new Dictionary<BaseItem, Control>();

        public SideNav()
        {
            Items = new SubItemsCollection(Add);
            Controls.Add(menu);
        }

        /// <summary>
        /// These four are only stored: this stub has no close or maximize buttons, splitter or
        /// collapsible menu, which DotNetBar's SideNav offers.
        /// </summary>
        public bool EnableClose { get; set; }
        public bool EnableMaximize { get; set; }
        public bool EnableSplitter { get; set; }
        public bool IsMenuExpanded { get; set; }
        public SubItemsCollection Items { get; }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control != menu) menu.SendToBack();   // the menu docks first, the panels fill the rest
        }

        void Add(BaseItem item)
        {
            Control view;
            if (item is Separator)
                view = new Label { Size = new Size(menu.Width - 12, 2), BorderStyle = BorderStyle.Fixed3D };
            else
            {
                var button = new CheckBox { Appearance = Appearance.Button, AutoCheck = false, Size = new Size(menu.Width - 12, 32), TextAlign = ContentAlignment.MiddleLeft };
                button.Click += (s, e) => { if (item is SideNavItem navItem) navItem.Checked = true; };
                view = button;
            }
            views.Add(item, view);
            menu.Controls.Add(view);
            item.Changed = UpdateItems;
            UpdateItems(item);
        }

        void UpdateItems(BaseItem changed)
        {
            if (changed is SideNavItem current && current.Checked)
                foreach (var other in Items.List)
                    if (other is SideNavItem navItem && navItem != current) navItem.Uncheck();
            foreach (var pair in views)
            {
                if (pair.Key is Separator) continue;
                pair.Value.Text = pair.Key.Text;
                if (pair.Key is SideNavItem navItem)
                {
                    ((CheckBox)pair.Value).Checked = navItem.Checked;
                    if (navItem.Panel != null) navItem.Panel.Visible = navItem.Checked;
                }
            }
        }
    }
}
