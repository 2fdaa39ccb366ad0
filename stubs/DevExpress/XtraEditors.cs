// Stand-in for the DevExpress WinForms suite (XtraEditors): each editor is the matching WinForms control.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.Controls
{
    public enum BorderStyles { NoBorder, Simple, Flat, HotFlat, UltraFlat, Style3D, Office2003, Default }
    public enum CheckStyles { Standard, Radio }
    public enum ButtonPredefines { Ellipsis, Close, Right, Left, Up, Down, OK, Plus, Minus, Redo, Undo, Combo, Delete, Search, Clear, Glyph }

    public class EditorButton
    {
        public EditorButton() { }
        public EditorButton(ButtonPredefines kind) { Kind = kind; }
        public ButtonPredefines Kind { get; set; } = ButtonPredefines.Ellipsis;
        public string Caption { get; set; } = "";
    }

    public class EditorButtonCollection : Collection<EditorButton>
    {
        internal event EventHandler Changed;
        public void AddRange(EditorButton[] buttons) { foreach (var b in buttons) Add(b); }
        protected override void InsertItem(int index, EditorButton item) { base.InsertItem(index, item); Changed?.Invoke(this, EventArgs.Empty); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Changed?.Invoke(this, EventArgs.Empty); }
        protected override void ClearItems() { base.ClearItems(); Changed?.Invoke(this, EventArgs.Empty); }
    }

    public class RadioGroupItem
    {
        public RadioGroupItem() { }
        public RadioGroupItem(object value, string description) { Value = value; Description = description; }
        public object Value { get; set; }
        public string Description { get; set; }
    }

    public class RadioGroupItemCollection : Collection<RadioGroupItem>
    {
        internal event EventHandler Changed;
        public void AddRange(RadioGroupItem[] items) { foreach (var i in items) Add(i); }
        protected override void InsertItem(int index, RadioGroupItem item) { base.InsertItem(index, item); Changed?.Invoke(this, EventArgs.Empty); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Changed?.Invoke(this, EventArgs.Empty); }
        protected override void ClearItems() { base.ClearItems(); Changed?.Invoke(this, EventArgs.Empty); }
    }
}

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Editor settings; an editor control applies them to itself when they change.</summary>
    public class RepositoryItem : Component, ISupportInitialize
    {
        private bool _readOnly;
        private BorderStyles _border = BorderStyles.Default;
        internal event EventHandler Changed;

        public RepositoryItem()
        {
            Appearance.Changed += (s, e) => OnChanged();
        }

        protected void OnChanged() { Changed?.Invoke(this, EventArgs.Empty); }

        public string Name { get; set; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public bool ReadOnly { get { return _readOnly; } set { _readOnly = value; OnChanged(); } }
        public BorderStyles BorderStyle { get { return _border; } set { _border = value; OnChanged(); } }

        public void BeginInit() { }
        public void EndInit() { OnChanged(); }
    }

    public class RepositoryItemTextEdit : RepositoryItem
    {
        private char _password;
        public char PasswordChar { get { return _password; } set { _password = value; OnChanged(); } }
    }

    public class RepositoryItemMemoEdit : RepositoryItemTextEdit { }

    public class RepositoryItemButtonEdit : RepositoryItemTextEdit
    {
        public RepositoryItemButtonEdit() { Buttons.Changed += (s, e) => OnChanged(); }
        public EditorButtonCollection Buttons { get; } = new EditorButtonCollection();
    }

    public class RepositoryItemCheckEdit : RepositoryItem
    {
        private string _caption;
        public CheckStyles CheckStyle { get; set; }
        public string Caption { get { return _caption; } set { _caption = value; OnChanged(); } }
    }

    public class RepositoryItemPictureEdit : RepositoryItem
    {
        public PictureBoxSizeMode SizeMode { get; set; } = PictureBoxSizeMode.Zoom;
    }

    public class RepositoryItemRadioGroup : RepositoryItem
    {
        public RepositoryItemRadioGroup() { Items.Changed += (s, e) => OnChanged(); }
        public RadioGroupItemCollection Items { get; } = new RadioGroupItemCollection();
    }

    public class RepositoryItemProgressBar : RepositoryItem
    {
        private bool _showTitle;
        public bool ShowTitle { get { return _showTitle; } set { _showTitle = value; OnChanged(); } }
        public int Minimum { get; set; }
        public int Maximum { get; set; } = 100;
    }

    public class RepositoryItemCollection : Collection<RepositoryItem>
    {
        public void AddRange(RepositoryItem[] items) { foreach (var i in items) Add(i); }
    }
}

namespace DevExpress.XtraEditors
{
    public enum LabelAutoSizeMode { Default, None, Horizontal, Vertical }

    public class XtraForm : Form
    {
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
    }

    public class XtraUserControl : UserControl
    {
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
    }

    internal static class BorderMap
    {
        internal static BorderStyle ToWinForms(BorderStyles s)
        {
            switch (s)
            {
                case BorderStyles.NoBorder: return BorderStyle.None;
                case BorderStyles.Style3D: return BorderStyle.Fixed3D;
                default: return BorderStyle.FixedSingle;
            }
        }
    }

    /// <summary>A text box; EditValue is its text.</summary>
    public class TextEdit : TextBox
    {
        private readonly RepositoryItemTextEdit _properties;

        public TextEdit() : this(new RepositoryItemTextEdit()) { }

        protected TextEdit(RepositoryItemTextEdit properties)
        {
            _properties = properties;
            _properties.Changed += (s, e) => ApplyProperties();
        }

        public RepositoryItemTextEdit Properties { get { return _properties; } }
        public UserLookAndFeel LookAndFeel { get { return _properties.LookAndFeel; } }

        public object EditValue
        {
            get { return Text; }
            set { Text = value == null || value is DBNull ? "" : Convert.ToString(value); }
        }

        public event EventHandler EditValueChanged;

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            EditValueChanged?.Invoke(this, e);
        }

        protected virtual void ApplyProperties()
        {
            ReadOnly = _properties.ReadOnly;
            PasswordChar = _properties.PasswordChar;
            BorderStyle = BorderMap.ToWinForms(_properties.BorderStyle);
            _properties.Appearance.ApplyTo(this);
            if (_properties.Appearance.Options.UseTextOptions || _properties.Appearance.TextOptions.HAlignment != HorzAlignment.Default)
                TextAlign = _properties.Appearance.TextOptions.ToHorizontalAlignment();
        }
    }

    public class MemoEdit : TextEdit
    {
        public MemoEdit() : base(new RepositoryItemMemoEdit()) { Multiline = true; ScrollBars = ScrollBars.Vertical; }
    }

    /// <summary>A text box with its editor buttons at the right; a click on a button is a click on the editor.</summary>
    public class ButtonEdit : TextEdit
    {
        private readonly List<Button> _buttons = new List<Button>();

        public ButtonEdit() : base(new RepositoryItemButtonEdit()) { }

        public new RepositoryItemButtonEdit Properties { get { return (RepositoryItemButtonEdit)base.Properties; } }

        protected override void ApplyProperties()
        {
            base.ApplyProperties();
            if (_buttons.Count == Properties.Buttons.Count) return;
            foreach (var b in _buttons) { Controls.Remove(b); b.Dispose(); }
            _buttons.Clear();
            foreach (var eb in Properties.Buttons)
            {
                var b = new Button
                {
                    Text = string.IsNullOrEmpty(eb.Caption) ? "..." : eb.Caption,
                    Dock = DockStyle.Right,
                    Width = 22,
                    Cursor = Cursors.Default,
                    FlatStyle = FlatStyle.System,
                    BackColor = SystemColors.Control,
                    ForeColor = SystemColors.ControlText,
                    TabStop = false
                };
                b.Click += (s, e) => OnClick(e);
                _buttons.Add(b);
                Controls.Add(b);
            }
        }
    }

    /// <summary>A label; Appearance aligns and colours it.</summary>
    public class LabelControl : Label
    {
        private LabelAutoSizeMode _mode = LabelAutoSizeMode.Default;

        public LabelControl()
        {
            AutoSize = true;
            Appearance.Changed += (s, e) => ApplyAppearance();
        }

        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();

        public LabelAutoSizeMode AutoSizeMode
        {
            get { return _mode; }
            set
            {
                _mode = value;
                AutoSize = value == LabelAutoSizeMode.Default || value == LabelAutoSizeMode.Horizontal;
            }
        }

        private string _toolTip;
        public string ToolTip { get { return _toolTip; } set { _toolTip = value; HintProvider.Set(this, value); } }

        private void ApplyAppearance()
        {
            Appearance.ApplyTo(this);
            TextAlign = Appearance.TextOptions.ToContentAlignment(ContentAlignment.TopLeft);
        }
    }

    /// <summary>A push button.</summary>
    public class SimpleButton : Button
    {
        private BorderStyles _border = BorderStyles.Default;

        public SimpleButton() { Appearance.Changed += (s, e) => Appearance.ApplyTo(this); }

        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();

        public BorderStyles BorderStyle
        {
            get { return _border; }
            set { _border = value; FlatStyle = value == BorderStyles.NoBorder ? FlatStyle.Flat : FlatStyle.Standard; }
        }

        private string _toolTip;
        public string ToolTip { get { return _toolTip; } set { _toolTip = value; HintProvider.Set(this, value); } }

        /// <summary>
        /// The caption is drawn on one line, centred, however low the button is; Mono's Button leaves
        /// the text out unless its text area (the button less 4 pixels on each side) is higher than a
        /// line (e.g. in a tight grid row).
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (ClientSize.Height - 8 <= Font.Height)
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, Enabled ? ForeColor : SystemColors.GrayText,
                    TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.SingleLine | TextFormatFlags.EndEllipsis);
        }
    }

    /// <summary>A check box; EditValue is its checked state.</summary>
    public class CheckEdit : CheckBox
    {
        private readonly RepositoryItemCheckEdit _properties = new RepositoryItemCheckEdit();

        public CheckEdit()
        {
            _properties.Changed += (s, e) => ApplyProperties();
        }

        public RepositoryItemCheckEdit Properties { get { return _properties; } }
        public UserLookAndFeel LookAndFeel { get { return _properties.LookAndFeel; } }

        public object EditValue
        {
            get { return Checked; }
            set { Checked = value != null && !(value is DBNull) && Convert.ToBoolean(value); }
        }

        public event EventHandler EditValueChanged;

        protected override void OnCheckedChanged(EventArgs e)
        {
            base.OnCheckedChanged(e);
            EditValueChanged?.Invoke(this, e);
        }

        private void ApplyProperties()
        {
            if (_properties.Caption != null) Text = _properties.Caption;
            AutoCheck = !_properties.ReadOnly;
            _properties.Appearance.ApplyTo(this);
        }
    }

    /// <summary>A group box whose Text is its caption.</summary>
    public class GroupControl : GroupBox, ISupportInitialize
    {
        public GroupControl()
        {
            Appearance.Changed += (s, e) => Appearance.ApplyTo(this);
            AppearanceCaption.Changed += (s, e) => { if (AppearanceCaption.Font != null) Font = AppearanceCaption.Font; if (!AppearanceCaption.ForeColor.IsEmpty) ForeColor = AppearanceCaption.ForeColor; };
        }

        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public AppearanceObject AppearanceCaption { get; } = new AppearanceObject();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>A panel.</summary>
    public class PanelControl : Panel, ISupportInitialize
    {
        private BorderStyles _border = BorderStyles.Default;

        public PanelControl() { Appearance.Changed += (s, e) => Appearance.ApplyTo(this); }

        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();

        public new BorderStyles BorderStyle
        {
            get { return _border; }
            set { _border = value; base.BorderStyle = BorderMap.ToWinForms(value); }
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>A picture box; EditValue is its image.</summary>
    public class PictureEdit : PictureBox
    {
        public PictureEdit() { SizeMode = PictureBoxSizeMode.Zoom; }
        public RepositoryItemPictureEdit Properties { get; } = new RepositoryItemPictureEdit();
        public object EditValue { get { return Image; } set { Image = value as Image; } }
    }

    /// <summary>A set of radio buttons, one per item; EditValue is the chosen item's value.</summary>
    public class RadioGroup : Panel
    {
        private readonly RepositoryItemRadioGroup _properties = new RepositoryItemRadioGroup();
        private readonly List<RadioButton> _radios = new List<RadioButton>();
        private object _pendingValue;
        private int _selected = -1;

        public RadioGroup()
        {
            _properties.Changed += (s, e) => Rebuild();
            BorderStyle = BorderStyle.FixedSingle;
        }

        public RepositoryItemRadioGroup Properties { get { return _properties; } }
        public UserLookAndFeel LookAndFeel { get { return _properties.LookAndFeel; } }

        public event EventHandler SelectedIndexChanged;
        public event EventHandler EditValueChanged;

        public int SelectedIndex
        {
            get { return _selected; }
            set
            {
                if (value < -1 || value >= _radios.Count) value = -1;
                if (value == _selected) return;
                _selected = value;
                for (int i = 0; i < _radios.Count; i++) _radios[i].Checked = i == value;
                SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
                EditValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public object EditValue
        {
            get { return _selected >= 0 && _selected < _properties.Items.Count ? _properties.Items[_selected].Value : _pendingValue; }
            set
            {
                _pendingValue = value;
                SelectedIndex = IndexOfValue(value);
            }
        }

        private int IndexOfValue(object value)
        {
            for (int i = 0; i < _properties.Items.Count; i++)
                if (Equals(_properties.Items[i].Value, value)) return i;
            return -1;
        }

        private void Rebuild()
        {
            _properties.Appearance.ApplyTo(this);
            if (_radios.Count == _properties.Items.Count) return;
            SuspendLayout();
            foreach (var r in _radios) { Controls.Remove(r); r.Dispose(); }
            _radios.Clear();
            int y = 2;
            for (int i = 0; i < _properties.Items.Count; i++)
            {
                int index = i;
                var r = new RadioButton { Text = _properties.Items[i].Description, Location = new Point(4, y), AutoSize = true };
                r.CheckedChanged += (s, e) => { if (r.Checked) SelectedIndex = index; };
                _radios.Add(r);
                Controls.Add(r);
                y += 22;
            }
            _selected = -1;
            int sel = IndexOfValue(_pendingValue);
            if (sel >= 0) SelectedIndex = sel;
            ResumeLayout();
        }
    }

    /// <summary>A progress bar that can show its percentage as a title.</summary>
    public class ProgressBarControl : Control
    {
        private readonly RepositoryItemProgressBar _properties = new RepositoryItemProgressBar();
        private int _position;

        public ProgressBarControl()
        {
            SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            _properties.Changed += (s, e) => Invalidate();
            Size = new Size(100, 18);
        }

        public RepositoryItemProgressBar Properties { get { return _properties; } }
        public UserLookAndFeel LookAndFeel { get { return _properties.LookAndFeel; } }

        public int Position
        {
            get { return _position; }
            set
            {
                _position = Math.Max(_properties.Minimum, Math.Min(_properties.Maximum, value));
                Invalidate();
            }
        }

        public object EditValue { get { return _position; } set { Position = Convert.ToInt32(value); } }

        protected override void OnPaint(PaintEventArgs e)
        {
            var r = ClientRectangle;
            e.Graphics.Clear(SystemColors.Window);
            int range = Math.Max(1, _properties.Maximum - _properties.Minimum);
            int w = (int)((long)(r.Width - 2) * (_position - _properties.Minimum) / range);
            using (var b = new SolidBrush(SystemColors.Highlight))
                e.Graphics.FillRectangle(b, 1, 1, w, r.Height - 2);
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, r.Width - 1, r.Height - 1);
            if (_properties.ShowTitle)
            {
                string title = string.IsNullOrEmpty(Text) ? (100L * (_position - _properties.Minimum) / range) + "%" : Text;
                TextRenderer.DrawText(e.Graphics, title, Font, r, SystemColors.ControlText, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
        }

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); Invalidate(); }
    }
}
