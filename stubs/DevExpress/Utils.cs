// Stand-in for the DevExpress WinForms suite (Utils, LookAndFeel, Data): appearance, skin and column-kind types.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum HorzAlignment { Default, Near, Center, Far }
    public enum VertAlignment { Default, Top, Center, Bottom }
    public enum WordWrap { Default, Wrap, NoWrap }
    public enum DefaultBoolean { True, False, Default }

    public class AppearanceOptions
    {
        public bool UseBackColor { get; set; }
        public bool UseForeColor { get; set; }
        public bool UseFont { get; set; }
        public bool UseBorderColor { get; set; }
        public bool UseTextOptions { get; set; }
        public bool UseImage { get; set; }
    }

    public class TextOptions
    {
        private HorzAlignment _h;
        private VertAlignment _v;
        private WordWrap _wrap;
        internal event EventHandler Changed;
        public HorzAlignment HAlignment { get { return _h; } set { _h = value; Changed?.Invoke(this, EventArgs.Empty); } }
        public VertAlignment VAlignment { get { return _v; } set { _v = value; Changed?.Invoke(this, EventArgs.Empty); } }
        public WordWrap WordWrap { get { return _wrap; } set { _wrap = value; Changed?.Invoke(this, EventArgs.Empty); } }

        /// <summary>Maps the horizontal/vertical alignment to a WinForms ContentAlignment.</summary>
        internal ContentAlignment ToContentAlignment(ContentAlignment fallback)
        {
            int col = _h == HorzAlignment.Center ? 1 : _h == HorzAlignment.Far ? 2 : _h == HorzAlignment.Near ? 0 : -1;
            int row = _v == VertAlignment.Center ? 1 : _v == VertAlignment.Bottom ? 2 : _v == VertAlignment.Top ? 0 : -1;
            if (col < 0 && row < 0) return fallback;
            if (col < 0) col = (int)Math.Log((int)fallback, 2) % 4;
            if (row < 0) row = 1;
            return (ContentAlignment)(1 << (row * 4 + col));
        }

        internal HorizontalAlignment ToHorizontalAlignment()
        {
            return _h == HorzAlignment.Center ? HorizontalAlignment.Center : _h == HorzAlignment.Far ? HorizontalAlignment.Right : HorizontalAlignment.Left;
        }
    }

    /// <summary>Colours, font and text options of one visual element; owners apply them to their control.</summary>
    public class AppearanceObject
    {
        private Color _back = Color.Empty, _back2 = Color.Empty, _fore = Color.Empty, _border = Color.Empty;
        private Font _font;
        private readonly TextOptions _text = new TextOptions();
        internal event EventHandler Changed;

        public AppearanceObject() { _text.Changed += (s, e) => OnChanged(); }

        private void OnChanged() { Changed?.Invoke(this, EventArgs.Empty); }

        public Color BackColor { get { return _back; } set { _back = value; Options.UseBackColor = true; OnChanged(); } }
        public Color BackColor2 { get { return _back2; } set { _back2 = value; OnChanged(); } }
        public Color ForeColor { get { return _fore; } set { _fore = value; Options.UseForeColor = true; OnChanged(); } }
        public Color BorderColor { get { return _border; } set { _border = value; OnChanged(); } }
        public Font Font { get { return _font; } set { _font = value; Options.UseFont = true; OnChanged(); } }
        public LinearGradientMode GradientMode { get; set; }
        public AppearanceOptions Options { get; } = new AppearanceOptions();
        public TextOptions TextOptions { get { return _text; } }

        /// <summary>Applies the colours and font that were set to the given control.</summary>
        internal void ApplyTo(Control c)
        {
            if (c == null) return;
            if (!_back.IsEmpty && Options.UseBackColor) c.BackColor = _back;
            if (!_fore.IsEmpty && Options.UseForeColor) c.ForeColor = _fore;
            if (_font != null && Options.UseFont) c.Font = _font;
        }
    }

    /// <summary>A tool tip text holder shared by controls that show a hint.</summary>
    internal static class HintProvider
    {
        private static ToolTip s_tip;
        internal static void Set(Control c, string text)
        {
            if (s_tip == null) s_tip = new ToolTip();
            s_tip.SetToolTip(c, text);
        }
    }
}

namespace DevExpress.LookAndFeel
{
    public enum LookAndFeelStyle { Flat, UltraFlat, Style3D, Office2003, Skin }

    /// <summary>Skin settings: kept as plain values; WinForms draws its own look.</summary>
    public class UserLookAndFeel
    {
        public string SkinName { get; set; } = "";
        public bool UseDefaultLookAndFeel { get; set; } = true;
        public bool UseWindowsXPTheme { get; set; }
        public LookAndFeelStyle Style { get; set; } = LookAndFeelStyle.Skin;

        public void SetStyle(LookAndFeelStyle style, bool useWindowsXPTheme, bool useDefaultLookAndFeel, string skinName)
        {
            Style = style;
            UseWindowsXPTheme = useWindowsXPTheme;
            UseDefaultLookAndFeel = useDefaultLookAndFeel;
            SkinName = skinName;
        }

        public void SetSkinStyle(string skinName)
        {
            Style = LookAndFeelStyle.Skin;
            SkinName = skinName;
        }
    }

    public class DefaultLookAndFeel : Component
    {
        public DefaultLookAndFeel() { }
        public DefaultLookAndFeel(IContainer container) { container?.Add(this); }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
    }
}

namespace DevExpress.Data
{
    public enum UnboundColumnType { Bound, Integer, Decimal, DateTime, String, Boolean, Object }
}

namespace DevExpress.Utils
{
    /// <summary>The appearances of a grid-like view (rows, headers, selection ...).</summary>
    public class ViewAppearanceCollection
    {
        public AppearanceObject ColumnFilterButton { get; } = new AppearanceObject();
        public AppearanceObject ColumnFilterButtonActive { get; } = new AppearanceObject();
        public AppearanceObject Empty { get; } = new AppearanceObject();
        public AppearanceObject EvenRow { get; } = new AppearanceObject();
        public AppearanceObject FilterCloseButton { get; } = new AppearanceObject();
        public AppearanceObject FilterPanel { get; } = new AppearanceObject();
        public AppearanceObject FixedLine { get; } = new AppearanceObject();
        public AppearanceObject FocusedCell { get; } = new AppearanceObject();
        public AppearanceObject FocusedRow { get; } = new AppearanceObject();
        public AppearanceObject FooterPanel { get; } = new AppearanceObject();
        public AppearanceObject GroupButton { get; } = new AppearanceObject();
        public AppearanceObject GroupFooter { get; } = new AppearanceObject();
        public AppearanceObject GroupPanel { get; } = new AppearanceObject();
        public AppearanceObject GroupRow { get; } = new AppearanceObject();
        public AppearanceObject HeaderPanel { get; } = new AppearanceObject();
        public AppearanceObject HideSelectionRow { get; } = new AppearanceObject();
        public AppearanceObject HorzLine { get; } = new AppearanceObject();
        public AppearanceObject OddRow { get; } = new AppearanceObject();
        public AppearanceObject Preview { get; } = new AppearanceObject();
        public AppearanceObject Row { get; } = new AppearanceObject();
        public AppearanceObject RowSeparator { get; } = new AppearanceObject();
        public AppearanceObject SelectedRow { get; } = new AppearanceObject();
        public AppearanceObject TreeLine { get; } = new AppearanceObject();
        public AppearanceObject VertLine { get; } = new AppearanceObject();
    }
}
