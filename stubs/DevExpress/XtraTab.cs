// Stand-in for the DevExpress WinForms suite (XtraTab): a TabControl whose pages are TabPages.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;

namespace DevExpress.XtraTab
{
    public class XtraTabPage : TabPage
    {
        public XtraTabPage() { UseVisualStyleBackColor = true; }
    }

    public delegate void TabPageChangedEventHandler(object sender, TabPageChangedEventArgs e);

    public class TabPageChangedEventArgs : EventArgs
    {
        public TabPageChangedEventArgs(XtraTabPage prevPage, XtraTabPage page) { PrevPage = prevPage; Page = page; }
        public XtraTabPage PrevPage { get; private set; }
        public XtraTabPage Page { get; private set; }
    }

    public class XtraTabControl : TabControl, ISupportInitialize
    {
        private XtraTabPage _previous;

        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();

        public event TabPageChangedEventHandler SelectedPageChanged;

        public new DefaultBoolean Multiline
        {
            get { return base.Multiline ? DefaultBoolean.True : DefaultBoolean.False; }
            set { base.Multiline = value == DefaultBoolean.True; }
        }

        private XtraTabPage _pending;

        /// <summary>The shown page; a page set before it is added is selected once it is added.</summary>
        public XtraTabPage SelectedTabPage
        {
            get { return SelectedTab as XtraTabPage; }
            set
            {
                if (value != null && !TabPages.Contains(value)) { _pending = value; return; }
                _pending = null;
                SelectedTab = value;
            }
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (_pending != null && e.Control == _pending) SelectedTabPage = _pending;
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            var page = SelectedTabPage;
            SelectedPageChanged?.Invoke(this, new TabPageChangedEventArgs(_previous, page));
            _previous = page;
        }

        public void BeginInit() { }
        public void EndInit() { _previous = SelectedTabPage; }
    }
}
