// Stand-in for the DevExpress WinForms suite (XtraBars.Ribbon): a ribbon made of a TabControl of pages, each page a row of button groups.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraBars.Ribbon
{
    public enum ShowPageHeadersMode { Default, Show, Hide, ShowOnMultiplePages }
    [Flags] public enum RibbonItemStyles { Default = 0, Large = 1, SmallWithText = 2, SmallWithoutText = 4, All = 7 }

    public class RibbonForm : XtraForm
    {
        /// <summary>The form has its window from the start, so work can be passed to its thread while it is built.</summary>
        public RibbonForm()
        {
            CreateHandle();
        }

        public RibbonControl Ribbon { get; set; }
        public RibbonStatusBar StatusBar { get; set; }
    }

    /// <summary>A group of buttons on a page: a ToolStrip of large buttons above the group's caption.</summary>
    public class RibbonPageGroup : Component
    {
        private string _text = "";
        internal readonly Panel View;
        internal readonly ToolStrip Strip;
        private readonly Label _caption;

        public RibbonPageGroup()
        {
            Strip = new ToolStrip
            {
                GripStyle = ToolStripGripStyle.Hidden,
                Dock = DockStyle.Fill,
                AutoSize = false,
                CanOverflow = false,
                ImageScalingSize = new Size(32, 32),
                BackColor = SystemColors.Control,
                RenderMode = ToolStripRenderMode.System
            };
            _caption = new Label { Dock = DockStyle.Bottom, Height = 16, TextAlign = ContentAlignment.MiddleCenter, ForeColor = SystemColors.GrayText };
            View = new Panel { Height = RibbonControl.GroupHeight, Margin = new Padding(2, 2, 2, 2), BorderStyle = BorderStyle.FixedSingle };
            View.Controls.Add(_caption);
            View.Controls.Add(Strip);
            Strip.BringToFront();
            ItemLinks.Owner = this;
            ItemLinks.Changed += (s, e) => Rebuild();
            Rebuild();
        }

        public RibbonPageGroup(string text) : this() { Text = text; }

        public string Name { get; set; }
        public string Text { get { return _text; } set { _text = value ?? ""; _caption.Text = _text; } }
        public bool ShowCaptionButton { get; set; } = true;
        private bool _visible = true;
        public bool Visible { get { return _visible; } set { _visible = value; View.Visible = value; } }
        public object Tag { get; set; }
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        public RibbonPage Page { get; internal set; }

        public void AddItem(BarItem item) { ItemLinks.Add(item); }

        internal void Rebuild()
        {
            foreach (var l in ItemLinks)
                if (l.Item != null && l.Item.Ribbon == null && Page?.Ribbon != null) l.Item.Ribbon = Page.Ribbon;
            BarItem.Fill(Strip.Items, ItemLinks, ViewKind.Large);
            int width = 8;
            foreach (ToolStripItem i in Strip.Items) width += i.GetPreferredSize(Size.Empty).Width + i.Margin.Horizontal;
            width = Math.Max(width, TextRenderer.MeasureText(_text, _caption.Font).Width + 12);
            View.Width = Math.Max(60, width);
        }
    }

    public class RibbonPageGroupCollection : Collection<RibbonPageGroup>
    {
        private readonly RibbonPage _page;
        internal RibbonPageGroupCollection(RibbonPage page) { _page = page; }
        public void AddRange(RibbonPageGroup[] groups) { foreach (var g in groups) Add(g); }
        protected override void InsertItem(int index, RibbonPageGroup item) { item.Page = _page; base.InsertItem(index, item); _page.RebuildContent(); }
        protected override void RemoveItem(int index) { this[index].Page = null; base.RemoveItem(index); _page.RebuildContent(); }
        protected override void ClearItems() { foreach (var g in this) g.Page = null; base.ClearItems(); _page.RebuildContent(); }
    }

    /// <summary>A page of the ribbon: one tab, showing its groups side by side.</summary>
    public class RibbonPage : Component
    {
        private string _text = "";
        internal readonly TabPage View = new TabPage();
        private readonly FlowLayoutPanel _content = new FlowLayoutPanel
        {
            Dock = DockStyle.Fill,
            WrapContents = false,
            AutoScroll = true,
            FlowDirection = FlowDirection.LeftToRight,
            BackColor = SystemColors.Control
        };

        public RibbonPage()
        {
            Groups = new RibbonPageGroupCollection(this);
            View.Controls.Add(_content);
            View.Tag = this;
        }

        public RibbonPage(string text) : this() { Text = text; }

        public string Name { get; set; }
        public string Text { get { return _text; } set { _text = value ?? ""; View.Text = _text; } }
        private bool _visible = true;
        public bool Visible { get { return _visible; } set { _visible = value; Ribbon?.PagesChanged(); } }
        public object Tag { get; set; }
        public RibbonPageGroupCollection Groups { get; private set; }
        public RibbonControl Ribbon { get; internal set; }

        internal void RebuildContent()
        {
            _content.SuspendLayout();
            _content.Controls.Clear();
            foreach (var g in Groups)
            {
                g.Rebuild();
                _content.Controls.Add(g.View);
            }
            _content.ResumeLayout();
        }
    }

    public class RibbonPageCollection : Collection<RibbonPage>
    {
        private readonly RibbonControl _ribbon;
        internal RibbonPageCollection(RibbonControl ribbon) { _ribbon = ribbon; }
        public void AddRange(RibbonPage[] pages) { foreach (var p in pages) Add(p); }
        protected override void InsertItem(int index, RibbonPage item) { base.InsertItem(index, item); _ribbon.PagesChanged(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); _ribbon.PagesChanged(); }
        protected override void SetItem(int index, RibbonPage item) { base.SetItem(index, item); _ribbon.PagesChanged(); }
        protected override void ClearItems() { base.ClearItems(); _ribbon.PagesChanged(); }
    }

    public class RibbonQuickAccessToolbar
    {
        internal RibbonQuickAccessToolbar() { ItemLinks.Owner = this; }
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
    }

    /// <summary>The ribbon: a strip with the application button and the quick-access links, then one tab per page.
    /// A click on any button raises that item's ItemClick.</summary>
    public class RibbonControl : Control, ISupportInitialize
    {
        internal const int GroupHeight = 84;
        private readonly ToolStrip _top;
        private readonly ToolStripDropDownButton _appButton;
        private readonly TabControl _tabs;
        private bool _rebuilding;
        private Image _applicationIcon;
        private object _appMenu;

        public RibbonControl()
        {
            Pages = new RibbonPageCollection(this);
            Items = new BarItems(i => i.Ribbon = this);
            _top = new ToolStrip { GripStyle = ToolStripGripStyle.Hidden, Dock = DockStyle.Top, RenderMode = ToolStripRenderMode.System };
            _appButton = new ToolStripDropDownButton { DisplayStyle = ToolStripItemDisplayStyle.Image, ShowDropDownArrow = false, Visible = false };
            _appButton.DropDownOpening += (s, e) => FillApplicationMenu();
            _top.Items.Add(_appButton);
            _tabs = new TabControl { Dock = DockStyle.Fill };
            _tabs.SelectedIndexChanged += (s, e) => { if (!_rebuilding) SelectedPageChanged?.Invoke(this, EventArgs.Empty); };
            Controls.Add(_tabs);
            Controls.Add(_top);
            _tabs.BringToFront();
            Toolbar.ItemLinks.Changed += (s, e) => FillToolbar();
            Dock = DockStyle.Top;
            Height = PreferredRibbonHeight;
        }

        private int PreferredRibbonHeight { get { return _top.PreferredSize.Height + GroupHeight + 34; } }

        public RibbonPageCollection Pages { get; private set; }
        public BarItems Items { get; private set; }
        public RibbonQuickAccessToolbar Toolbar { get; } = new RibbonQuickAccessToolbar();
        public BarManagerCategoryCollection Categories { get; } = new BarManagerCategoryCollection();
        public RepositoryItemCollection RepositoryItems { get; } = new RepositoryItemCollection();
        public BarAndDockingController Controller { get; set; }
        public object Images { get; set; }
        public object LargeImages { get; set; }
        public int MaxItemId { get; set; }
        public ShowPageHeadersMode ShowPageHeadersMode { get; set; }
        public RibbonStatusBar StatusBar { get; set; }

        /// <summary>The control that drops down from the application button (an ApplicationMenu or a PopupMenu).</summary>
        public object ApplicationButtonDropDownControl
        {
            get { return _appMenu; }
            set
            {
                _appMenu = value;
                if (value is PopupMenu menu) menu.ItemLinks.Changed += (s, e) => FillApplicationMenu();
                FillApplicationMenu();
                UpdateAppButton();
            }
        }

        public Image ApplicationIcon
        {
            get { return _applicationIcon; }
            set { _applicationIcon = value; UpdateAppButton(); }
        }

        public event EventHandler SelectedPageChanged;
        public event ItemClickEventHandler ItemClick;
        internal void RaiseItemClick(ItemClickEventArgs e) { ItemClick?.Invoke(this, e); }

        public RibbonPage SelectedPage
        {
            get { return _tabs.SelectedTab?.Tag as RibbonPage; }
            set { if (value != null && _tabs.TabPages.Contains(value.View)) _tabs.SelectedTab = value.View; }
        }

        private void UpdateAppButton()
        {
            _appButton.Image = _applicationIcon;
            _appButton.Visible = _applicationIcon != null || _appMenu is PopupMenu;
            if (_appButton.Image == null) _appButton.DisplayStyle = ToolStripItemDisplayStyle.Text;
            if (_appButton.Image == null) _appButton.Text = "\u2630";
            else _appButton.DisplayStyle = ToolStripItemDisplayStyle.Image;
        }

        private void FillApplicationMenu()
        {
            var menu = _appMenu as PopupMenu;
            if (menu == null) return;
            foreach (var l in menu.ItemLinks) if (l.Item != null && l.Item.Ribbon == null) l.Item.Ribbon = this;
            BarItem.Fill(_appButton.DropDownItems, menu.ItemLinks, ViewKind.Menu);
        }

        private void FillToolbar()
        {
            foreach (var l in Toolbar.ItemLinks) if (l.Item != null && l.Item.Ribbon == null) l.Item.Ribbon = this;
            BarItem.Fill(_top.Items, Toolbar.ItemLinks, ViewKind.Toolbar);
        }

        internal void PagesChanged()
        {
            var selected = SelectedPage;
            _rebuilding = true;
            _tabs.SuspendLayout();
            _tabs.TabPages.Clear();
            foreach (var p in Pages)
            {
                p.Ribbon = this;
                p.RebuildContent();
                if (p.Visible) _tabs.TabPages.Add(p.View);
            }
            _tabs.ResumeLayout();
            _rebuilding = false;
            if (selected != null && Pages.Contains(selected)) SelectedPage = selected;
            if (SelectedPage != selected) SelectedPageChanged?.Invoke(this, EventArgs.Empty);
        }

        protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified)
        {
            base.SetBoundsCore(x, y, width, PreferredRibbonHeight, specified);
        }

        public void BeginInit() { }
        public void EndInit() { FillToolbar(); FillApplicationMenu(); UpdateAppButton(); }
    }

    /// <summary>The menu of the ribbon's application button.</summary>
    public class ApplicationMenu : PopupMenu
    {
        public ApplicationMenu() { }
        public ApplicationMenu(IContainer container) : base(container) { }
        public object BottomPaneControlContainer { get; set; }
        public object RightPaneControlContainer { get; set; }
        public bool ShowRightPane { get; set; }
    }

    /// <summary>The status bar under a ribbon: a StatusStrip showing its links.</summary>
    public class RibbonStatusBar : StatusStrip
    {
        public RibbonStatusBar()
        {
            LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow;
            SizingGrip = false;
            ItemLinks.Owner = this;
            ItemLinks.Changed += (s, e) =>
            {
                foreach (var l in ItemLinks) if (l.Item != null && l.Item.Ribbon == null && Ribbon != null) l.Item.Ribbon = Ribbon;
                BarItem.Fill(Items, ItemLinks, ViewKind.Status);
            };
        }

        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        public RibbonControl Ribbon { get; set; }
    }
}
