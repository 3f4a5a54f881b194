// Stands in for FarPoint Spread for Windows Forms: the cell types (how a cell formats, parses, paints and edits its value).
using System;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace FarPoint.Win.Spread.CellType
{
    public enum DateTimeFormat { ShortDate, LongDate, ShortDateWithTime, TimeOnly, UserDefined }
    public enum CharacterSet { Ascii, Alpha, AlphaNumeric, Numeric }

    public interface ICellType { }

    /// <summary>Root of the cell types: plain text shown as is, edited in a text box.
    /// The concrete types are nested here and repeated at namespace level (below), because the callers name them both
    /// as FarPoint.Win.Spread.CellType.X and, in files importing that namespace, as CellType.X (which then means this class).</summary>
    public abstract class CellType : ICellType
    {
        protected Control editor;
        internal virtual bool Clickable { get { return false; } }

        public virtual string Format(object value) { return value == null ? "" : Convert.ToString(value, CultureInfo.CurrentCulture); }
        public virtual object Parse(string text) { return string.IsNullOrEmpty(text) ? null : text; }

        public virtual Control GetEditorControl(Appearance appearance, float zoomFactor)
        {
            if (editor == null) editor = new TextBox { BorderStyle = BorderStyle.None, AutoSize = false };
            return editor;
        }
        public virtual object GetEditorValue() { return editor == null ? null : Parse(editor.Text); }
        public virtual void SetEditorValue(object value) { if (editor != null) editor.Text = Format(value); }

        internal virtual CellHorizontalAlignment DefaultAlignment { get { return CellHorizontalAlignment.Left; } }

        public virtual void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var b = new SolidBrush(isSelected ? appearance.SelectionBackColor : appearance.BackColor)) g.FillRectangle(b, r);
            PaintText(g, r, appearance, Format(value), isSelected);
        }

        internal void PaintText(Graphics g, Rectangle r, Appearance a, string text, bool isSelected)
        {
            if (string.IsNullOrEmpty(text)) return;
            var al = a.HAlign == CellHorizontalAlignment.General ? DefaultAlignment : a.HAlign;
            var flags = TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | TextFormatFlags.NoPrefix |
                (al == CellHorizontalAlignment.Right ? TextFormatFlags.Right : al == CellHorizontalAlignment.Center ? TextFormatFlags.HorizontalCenter : TextFormatFlags.Left);
            if (WrapText) flags = (flags & ~TextFormatFlags.VerticalCenter) | TextFormatFlags.WordBreak;
            var rr = Rectangle.Inflate(r, -2, 0);
            TextRenderer.DrawText(g, text, a.Font, rr, isSelected && !a.SelectionForeColor.IsEmpty ? a.SelectionForeColor : a.ForeColor, flags);
        }
        internal virtual bool WrapText { get { return false; } }

        public class GeneralCellType : EditBaseCellType
        {
            public override object Parse(string text)
            {
                double d;
                if (!string.IsNullOrEmpty(text) && double.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, out d)) return d;
                return base.Parse(text);
            }
            public override string Format(object value) { return value is double ? ((double)value).ToString("G", CultureInfo.CurrentCulture) : base.Format(value); }
            internal override CellHorizontalAlignment DefaultAlignment { get { return CellHorizontalAlignment.Left; } }
        }

        public class TextCellType : EditBaseCellType
        {
            public int MaxLength { get; set; } = 255;
            public bool Multiline { get; set; }
            internal override bool WrapText { get { return Multiline || WordWrap; } }
            public bool WordWrap { get; set; }
            /// <summary>
            /// StringTrim is only stored. Painting always cuts long text with an end ellipsis,
            /// whereas Spread trims as this setting says.
            /// </summary>
            public StringTrimming StringTrim { get; set; }
            public ScrollBars ScrollBars { get; set; }
            /// <summary>
            /// CharacterSet is only stored, and no typed character is filtered by it. Spread's
            /// TextCellType limits what can be typed to the chosen set.
            /// </summary>
            public CharacterSet CharacterSet { get; set; }
            public override Control GetEditorControl(Appearance appearance, float zoomFactor)
            {
                var t = (TextBox)base.GetEditorControl(appearance, zoomFactor);
                t.MaxLength = MaxLength; t.Multiline = Multiline; t.WordWrap = WordWrap; t.ScrollBars = Multiline ? ScrollBars : System.Windows.Forms.ScrollBars.None;
                return t;
            }
            public override object Parse(string text) { return text ?? ""; }
        }

        /// <summary>Numbers: kept as Double, shown with DecimalPlaces.</summary>
        public class NumberCellType : EditBaseCellType
        {
            public int DecimalPlaces { get; set; } = 2;
            public double MaximumValue { get; set; } = 99999999999999d;
            public double MinimumValue { get; set; } = -99999999999999d;
            internal override CellHorizontalAlignment DefaultAlignment { get { return CellHorizontalAlignment.Right; } }
            protected virtual double Scale { get { return 1; } }

            public override object Parse(string text)
            {
                if (string.IsNullOrWhiteSpace(text)) return null;
                double d;
                var t = text.Replace(NumberFormatInfo.CurrentInfo.CurrencySymbol, "").Replace("%", "").Trim();
                if (!double.TryParse(t, NumberStyles.Any, CultureInfo.CurrentCulture, out d) && !double.TryParse(t, NumberStyles.Any, CultureInfo.InvariantCulture, out d)) return null;
                return Math.Min(MaximumValue, Math.Max(MinimumValue, d / Scale));
            }
            public override string Format(object value)
            {
                if (value == null || value is string && (string)value == "") return "";
                double d;
                try { d = Convert.ToDouble(value, CultureInfo.CurrentCulture); } catch (Exception) { return Convert.ToString(value); }
                return FormatNumber(d);
            }
            protected virtual string FormatNumber(double d) { return d.ToString("N" + DecimalPlaces, CultureInfo.CurrentCulture); }
            public override object GetEditorValue() { return editor == null ? null : Parse(editor.Text); }
            public override void SetEditorValue(object value) { if (editor != null) editor.Text = value == null ? "" : Convert.ToString(Convert.ToDouble(value) * Scale, CultureInfo.CurrentCulture); }
        }

        public class CurrencyCellType : NumberCellType
        {
            public string CurrencySymbol { get; set; } = NumberFormatInfo.CurrentInfo.CurrencySymbol;
            public bool ShowCurrencySymbol { get; set; } = true;
            protected override string FormatNumber(double d) { var s = d.ToString("N" + DecimalPlaces, CultureInfo.CurrentCulture); return ShowCurrencySymbol ? s + " " + CurrencySymbol : s; }
        }

        public class PercentCellType : NumberCellType
        {
            public bool NegativeRed { get; set; }
            protected override double Scale { get { return 100; } }
            protected override string FormatNumber(double d) { return (d * 100).ToString("N" + DecimalPlaces, CultureInfo.CurrentCulture) + " %"; }
            public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
            {
                var old = appearance.ForeColor;
                try
                {
                    double d;
                    if (NegativeRed && value != null && double.TryParse(Convert.ToString(value), out d) && d < 0) appearance.ForeColor = Color.Red;
                    base.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor);
                }
                finally { appearance.ForeColor = old; }
            }
        }

        public class DateTimeCellType : EditBaseCellType
        {
            public DateTimeFormat DateTimeFormat { get; set; }
            public string UserDefinedFormat { get; set; }
            string Pattern
            {
                get
                {
                    switch (DateTimeFormat)
                    {
                        case DateTimeFormat.UserDefined: return string.IsNullOrEmpty(UserDefinedFormat) ? "d" : UserDefinedFormat;
                        case DateTimeFormat.LongDate: return "D";
                        case DateTimeFormat.ShortDateWithTime: return "g";
                        case DateTimeFormat.TimeOnly: return "t";
                        default: return "d";
                    }
                }
            }
            /// <summary>Designators written for "tt" in place of the culture's (null: the culture's).</summary>
            public string AMString { get; set; }
            public string PMString { get; set; }
            DateTimeFormatInfo Designators
            {
                get
                {
                    var f = (DateTimeFormatInfo)CultureInfo.CurrentCulture.DateTimeFormat.Clone();
                    if (AMString != null) f.AMDesignator = AMString;
                    if (PMString != null) f.PMDesignator = PMString;
                    return f;
                }
            }
            public override string Format(object value) { return value is DateTime ? ((DateTime)value).ToString(Pattern, Designators) : base.Format(value); }
            public override object Parse(string text)
            {
                DateTime d;
                if (string.IsNullOrWhiteSpace(text)) return null;
                if (DateTime.TryParseExact(text, Pattern, Designators, DateTimeStyles.None, out d) || DateTime.TryParse(text, out d)) return d;
                return null;
            }
        }

        /// <summary>A drop-down list; the value is the chosen text (or its ItemData when given).</summary>
        public class ComboBoxCellType : CellType
        {
            public string[] Items { get; set; } = new string[0];
            public string[] ItemData { get; set; }
            public bool Editable { get; set; }
            public override Control GetEditorControl(Appearance appearance, float zoomFactor)
            {
                if (editor == null)
                {
                    var c = new ComboBox { DropDownStyle = Editable ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList };
                    c.Items.AddRange(Items);
                    editor = c;
                }
                return editor;
            }
            public override object GetEditorValue()
            {
                var c = (ComboBox)editor;
                if (ItemData != null && c.SelectedIndex >= 0 && c.SelectedIndex < ItemData.Length) return ItemData[c.SelectedIndex];
                return c.Text;
            }
            public override void SetEditorValue(object value)
            {
                var c = (ComboBox)editor;
                int i = ItemData != null ? Array.IndexOf(ItemData, Convert.ToString(value)) : Array.IndexOf(Items, Convert.ToString(value));
                if (i >= 0 && i < c.Items.Count) c.SelectedIndex = i; else if (Editable) c.Text = Convert.ToString(value);
            }
            public override string Format(object value)
            {
                int i = ItemData != null ? Array.IndexOf(ItemData, Convert.ToString(value)) : -1;
                return i >= 0 && i < Items.Length ? Items[i] : base.Format(value);
            }
            public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
            {
                base.PaintCell(g, new Rectangle(r.X, r.Y, Math.Max(0, r.Width - 17), r.Height), appearance, value, isSelected, isLocked, zoomFactor);
                ControlPaint.DrawComboButton(g, new Rectangle(r.Right - 17, r.Y, 17, r.Height), isLocked ? ButtonState.Inactive : ButtonState.Normal);
            }
        }

        /// <summary>A push button drawn in the cell; a click raises ButtonClicked.</summary>
        public class ButtonCellType : CellType
        {
            public string Text { get; set; }
            public Image Picture { get; set; }
            public Color ButtonColor { get; set; } = SystemColors.Control;
            public Color TextColor { get; set; } = SystemColors.ControlText;
            internal override bool Clickable { get { return true; } }
            public override Control GetEditorControl(Appearance appearance, float zoomFactor) { return editor ?? (editor = new FpButton()); }
            public override object GetEditorValue() { return null; }
            public override void SetEditorValue(object value) { }
            public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
            {
                using (var b = new SolidBrush(ButtonColor)) g.FillRectangle(b, r);
                ControlPaint.DrawBorder3D(g, r, Border3DStyle.Raised);
                if (Picture != null)
                {
                    var p = new Point(r.X + (r.Width - Picture.Width) / 2, r.Y + (r.Height - Picture.Height) / 2);
                    g.DrawImage(Picture, new Rectangle(p, Picture.Size));
                }
                if (!string.IsNullOrEmpty(Text))
                    TextRenderer.DrawText(g, Text, appearance.Font, r, TextColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            }
        }

        /// <summary>A check box; a click flips the Boolean value and raises ButtonClicked.</summary>
        public class CheckBoxCellType : CellType
        {
            internal override bool Clickable { get { return true; } }
            public override Control GetEditorControl(Appearance appearance, float zoomFactor) { return editor ?? (editor = new FpCheckBox()); }
            public override object GetEditorValue() { return ((CheckBox)editor).Checked; }
            public override void SetEditorValue(object value) { ((CheckBox)editor).Checked = IsChecked(value); }
            internal static bool IsChecked(object v)
            {
                if (v == null) return false;
                if (v is bool) return (bool)v;
                bool b; double d;
                if (bool.TryParse(Convert.ToString(v), out b)) return b;
                return double.TryParse(Convert.ToString(v), out d) && d != 0;
            }
            public override string Format(object value) { return IsChecked(value) ? "True" : "False"; }
            public override object Parse(string text) { return IsChecked(text); }
            public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
            {
                using (var b = new SolidBrush(isSelected ? appearance.SelectionBackColor : appearance.BackColor)) g.FillRectangle(b, r);
                var box = new Rectangle(r.X + (r.Width - 13) / 2, r.Y + (r.Height - 13) / 2, 13, 13);
                ControlPaint.DrawCheckBox(g, box, (IsChecked(value) ? ButtonState.Checked : ButtonState.Normal) | (isLocked ? ButtonState.Inactive : 0) | ButtonState.Flat);
            }
        }

        public class HyperLinkCellType : CellType
        {
            public string Text { get; set; }
            public string Link { get; set; }
            internal override bool Clickable { get { return true; } }
            public override Control GetEditorControl(Appearance appearance, float zoomFactor) { return editor ?? (editor = new LinkLabel()); }
            public override object GetEditorValue() { return null; }
            public override void SetEditorValue(object value) { }
            public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
            {
                using (var b = new SolidBrush(isSelected ? appearance.SelectionBackColor : appearance.BackColor)) g.FillRectangle(b, r);
                using (var f = new Font(appearance.Font, FontStyle.Underline))
                    TextRenderer.DrawText(g, Text ?? Format(value), f, Rectangle.Inflate(r, -2, 0), Color.Blue, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            }
        }

        /// <summary>A numeric value shown as a track; edited with a slider.</summary>
        public class SliderCellType : CellType
        {
            public int Minimum { get; set; }
            public int Maximum { get; set; } = 100;
            public Color TrackColor { get; set; } = Color.Gray;
            public bool ChangeOnFocus { get; set; }
            public int TickSpacing { get; set; } = 10;
            public int TrackWidth { get; set; } = 4;
            public override Control GetEditorControl(Appearance appearance, float zoomFactor)
            {
                var s = (FpSlider)(editor ?? (editor = new FpSlider()));
                s.Minimum = Minimum; s.Maximum = Math.Max(Minimum, Maximum); s.TickFrequency = Math.Max(1, TickSpacing);
                return s;
            }
            public override object GetEditorValue() { return ((FpSlider)editor).Value; }
            public override void SetEditorValue(object value)
            {
                int v; int.TryParse(Convert.ToString(value), out v);
                ((FpSlider)editor).Value = Math.Min(Math.Max(v, Minimum), Math.Max(Minimum, Maximum));
            }
            public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
            {
                using (var b = new SolidBrush(isSelected ? appearance.SelectionBackColor : appearance.BackColor)) g.FillRectangle(b, r);
                double v; double.TryParse(Convert.ToString(value), out v);
                int y = r.Y + r.Height / 2 - TrackWidth / 2;
                using (var b = new SolidBrush(TrackColor)) g.FillRectangle(b, r.X + 4, y, Math.Max(0, r.Width - 8), TrackWidth);
                double span = Math.Max(1, Maximum - Minimum);
                int x = r.X + 4 + (int)((r.Width - 8) * Math.Min(1, Math.Max(0, (v - Minimum) / span)));
                g.FillRectangle(SystemBrushes.ControlDark, x - 3, r.Y + 2, 6, Math.Max(0, r.Height - 4));
            }
        }
    }

    /// <summary>Background picture of a cell type.</summary>
    public class EditBaseCellType : CellType
    {
        public Picture BackgroundImage { get; set; }
        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            base.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor);
            BackgroundImage?.Draw(g, r);
        }
    }

    public class GeneralCellType : CellType.GeneralCellType { }
    public class TextCellType : CellType.TextCellType { }
    public class NumberCellType : CellType.NumberCellType { }
    public class CurrencyCellType : CellType.CurrencyCellType { }
    public class PercentCellType : CellType.PercentCellType { }
    public class DateTimeCellType : CellType.DateTimeCellType { }
    public class ComboBoxCellType : CellType.ComboBoxCellType { }
    public class ButtonCellType : CellType.ButtonCellType { }
    public class CheckBoxCellType : CellType.CheckBoxCellType { }
    public class HyperLinkCellType : CellType.HyperLinkCellType { }
    public class SliderCellType : CellType.SliderCellType { }
}
