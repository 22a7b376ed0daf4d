// Stand-in for the outside DevComponents.Editors input controls: plain WinForms text box and date picker.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using DevComponents.DotNetBar;

namespace DevComponents.Editors
{
    public enum eInputFieldNavigation { Normal, Special }
    public enum eDateTimePickerFormat { Custom }

    public class InputButtonSettings
    {
        public eShortcut Shortcut { get; set; }
        public bool Enabled { get; set; }
        public string Text { get; set; }
        public bool Visible { get; set; }
    }

    // A text box holding a number: plain while focused, shown with the display format otherwise.
    public abstract class NumericInputBase : TextBox, ISupportInitialize
    {
        double number;
        bool editing;
        internal double Min = double.MinValue, Max = double.MaxValue;
        internal string Format = "";

        protected NumericInputBase()
        {
            TextAlign = HorizontalAlignment.Right;
            ShowValue();
        }

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public InputButtonSettings ButtonFreeText { get; } = new InputButtonSettings();
        public event EventHandler ValueChanged;

        internal double Number
        {
            get => number;
            set
            {
                double v = Math.Min(Max, Math.Max(Min, Fit(value)));
                bool changed = v != number;
                number = v;
                ShowValue();
                if (changed) ValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        internal virtual double Fit(double v) => v;

        internal void ShowValue() =>
            Text = number.ToString(editing ? "0.##########" : Format, CultureInfo.CurrentCulture);

        void Commit()
        {
            if (Text.Trim().Length == 0) Number = 0;
            else if (double.TryParse(Text, NumberStyles.Any, CultureInfo.CurrentCulture, out double v)) Number = v;
            else ShowValue();
        }

        protected override void OnEnter(EventArgs e)
        {
            editing = true;
            ShowValue();
            base.OnEnter(e);
        }

        protected override void OnLeave(EventArgs e)
        {
            Commit();
            editing = false;
            ShowValue();
            base.OnLeave(e);
        }

        // As in the control it stands for, Value follows the number while it is typed.
        protected override void OnTextChanged(EventArgs e)
        {
            if (editing && double.TryParse(Text, NumberStyles.Any, CultureInfo.CurrentCulture, out double v)) number = Math.Min(Max, Math.Max(Min, Fit(v)));
            base.OnTextChanged(e);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter) Commit();
            base.OnKeyDown(e);
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            char c = e.KeyChar;
            if (!e.Handled && !char.IsControl(c) && !char.IsDigit(c) && "+-.,".IndexOf(c) < 0) e.Handled = true;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    public class DoubleInput : NumericInputBase
    {
        public double Value { get => Number; set => Number = value; }
        public double MinValue { get => Min; set { Min = value; Number = Number; } }
        /// <summary>
        /// Increment is only stored: this stub has no spin buttons or arrow keys that step the
        /// value, as DotNetBar's DoubleInput does.
        /// </summary>
        public double Increment { get; set; } = 1;
        public string DisplayFormat { get => Format; set { Format = value ?? ""; ShowValue(); } }
        /// <summary>
        /// DisabledForeColor is only stored; the disabled text keeps the WinForms colour.
        /// </summary>
        public Color DisabledForeColor { get; set; }
        public eInputFieldNavigation FieldNavigation { get; set; }
    }

    public class IntegerInput : NumericInputBase
    {
        public IntegerInput() { Min = int.MinValue; Max = int.MaxValue; }
        public int Value { get => (int)Number; set => Number = value; }
        public int MinValue { get => (int)Min; set { Min = value; Number = Number; } }
        public int MaxValue { get => (int)Max; set { Max = value; Number = Number; } }
        internal override double Fit(double v) => Math.Round(v);
    }
}

namespace DevComponents.Editors.DateTimeAdv
{
    public class MonthCalendarItem
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public Size CalendarDimensions { get; set; }
        public bool ClearButtonVisible { get; set; }
        public ElementStyle CommandsBackgroundStyle { get; } = new ElementStyle();
        public DateTime DisplayMonth { get; set; }
        public DayOfWeek FirstDayOfWeek { get; set; }
        public ElementStyle NavigationBackgroundStyle { get; } = new ElementStyle();
        public bool TodayButtonVisible { get; set; }
    }

    public class DateTimeInput : DateTimePicker, ISupportInitialize
    {
        eDateTimePickerFormat format;

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        /// <summary>
        /// The clear and drop-down button settings are only stored; the picker keeps the WinForms
        /// drop-down button and shows no clear button.
        /// </summary>
        public InputButtonSettings ButtonClear { get; } = new InputButtonSettings();
        public InputButtonSettings ButtonDropDown { get; } = new InputButtonSettings();
        public new string CustomFormat { get => base.CustomFormat; set { base.CustomFormat = value; ApplyFormat(); } }
        public new eDateTimePickerFormat Format { get => format; set { format = value; ApplyFormat(); } }
        /// <summary>
        /// IsPopupCalendarOpen is only stored; setting it opens no calendar, unlike DotNetBar's
        /// DateTimeInput, which opens or closes its popup.
        /// </summary>
        public bool IsPopupCalendarOpen { get; set; }
        public MonthCalendarItem MonthCalendar { get; } = new MonthCalendarItem();
        public eDotNetBarStyle Style { get; set; }

        // An empty custom format shows the short date.
        void ApplyFormat() =>
            base.Format = string.IsNullOrEmpty(base.CustomFormat) ? DateTimePickerFormat.Short : DateTimePickerFormat.Custom;

        public void BeginInit() { }
        public void EndInit() { }
    }
}
