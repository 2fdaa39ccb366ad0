// Stand-in for the DevExpress WinForms suite (XtraBars): bar items shown as ToolStrip items, bars as ToolStrips.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraBars.Ribbon;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraBars
{
    public enum BarItemVisibility { Always, Never, OnlyInCustomizing, OnlyInRuntime }
    public enum BarItemLinkAlignment { Default, Left, Right }
    public enum BarDockStyle { None, Left, Top, Right, Bottom, Standalone }
    [Flags] public enum BarLinkUserDefines { None = 0, Caption = 1, Glyph = 2, PaintStyle = 4, KeyTip = 8, Width = 16 }
    public enum BarItemPaintStyle { Standard, Caption, CaptionInMenu, CaptionGlyph }
    public enum MenuDrawMode { Default, SmallImagesText, LargeImagesText, LargeImagesTextDescription }

    public delegate void ItemClickEventHandler(object sender, ItemClickEventArgs e);

    public class ItemClickEventArgs : EventArgs
    {
        public ItemClickEventArgs(BarItem item, BarItemLink link) { Item = item; Link = link; }
        public BarItem Item { get; private set; }
        public BarItemLink Link { get; private set; }
    }

    /// <summary>Where a link is shown; decides which ToolStrip item stands for it.</summary>
    internal enum ViewKind { Toolbar, Menu, Large, Status }

    /// <summary>A command. Each place that shows it (bar, menu, ribbon group, status bar) gets its own ToolStrip item,
    /// and every property change is copied to all of them.</summary>
    public abstract class BarItem : Component
    {
        private readonly List<ToolStripItem> _views = new List<ToolStripItem>();
        private string _caption = "";
        private Image _glyph, _largeGlyph;
        private bool _enabled = true;
        private BarItemVisibility _visibility = BarItemVisibility.Always;
        private int _imageIndex = -1, _largeImageIndex = -1;
        private BarItemLinkAlignment _alignment;
        private string _description;

        public event ItemClickEventHandler ItemClick;

        public string Caption { get { return _caption; } set { _caption = value ?? ""; UpdateViews(); } }
        public Image Glyph { get { return _glyph; } set { _glyph = value; UpdateViews(); } }
        public Image LargeGlyph { get { return _largeGlyph; } set { _largeGlyph = value; UpdateViews(); } }
        public int ImageIndex { get { return _imageIndex; } set { _imageIndex = value; UpdateViews(); } }
        public int LargeImageIndex { get { return _largeImageIndex; } set { _largeImageIndex = value; UpdateViews(); } }
        public bool Enabled { get { return _enabled; } set { _enabled = value; UpdateViews(); } }
        public BarItemVisibility Visibility { get { return _visibility; } set { _visibility = value; UpdateViews(); } }
        public BarItemLinkAlignment Alignment { get { return _alignment; } set { _alignment = value; UpdateViews(); } }
        public string Description { get { return _description; } set { _description = value; UpdateViews(); } }
        public string Hint { get; set; }
        public int Id { get; set; }
        public string Name { get; set; }
        public object Tag { get; set; }
        public BorderStyles Border { get; set; }
        public RibbonItemStyles RibbonStyle { get; set; }
        public BarManager Manager { get; set; }
        private RibbonControl _ribbon;
        internal RibbonControl Ribbon { get { return _ribbon; } set { if (_ribbon == value) return; _ribbon = value; UpdateViews(); } }

        public void PerformClick() { OnClick(null); }

        internal void OnClick(BarItemLink link)
        {
            var e = new ItemClickEventArgs(this, link);
            ItemClick?.Invoke(this, e);
            Manager?.RaiseItemClick(e);
            Ribbon?.RaiseItemClick(e);
        }

        internal Image ResolveImage(bool large)
        {
            if (large)
            {
                if (_largeGlyph != null) return _largeGlyph;
                var li = ImageFrom(Ribbon?.LargeImages, _largeImageIndex);
                if (li != null) return li;
            }
            if (_glyph != null) return _glyph;
            return ImageFrom(Ribbon != null ? Ribbon.Images : Manager?.Images, _imageIndex);
        }

        private static Image ImageFrom(object list, int index)
        {
            var il = list as ImageList;
            if (il == null || index < 0 || index >= il.Images.Count) return null;
            return il.Images[index];
        }

        /// <summary>Creates the ToolStrip items that show this item for one link.</summary>
        internal virtual IEnumerable<ToolStripItem> CreateViews(BarItemLink link, ViewKind kind)
        {
            ToolStripItem view;
            if (kind == ViewKind.Menu)
                view = new ToolStripMenuItem();
            else
                view = new ToolStripButton();
            Register(view, link, kind);
            view.Click += (s, e) => OnClick(link);
            yield return view;
        }

        internal void Register(ToolStripItem view, BarItemLink link, ViewKind kind)
        {
            view.Tag = new ViewInfo(link, kind);
            _views.Add(view);
            UpdateView(view);
        }

        internal void Unregister(ToolStripItem view) { _views.Remove(view); }

        protected void UpdateViews()
        {
            foreach (var v in _views.ToArray())
            {
                var owner = v.Owner;
                if (owner != null && owner.InvokeRequired) owner.BeginInvoke(new Action(() => UpdateView(v)));
                else UpdateView(v);
            }
        }

        internal virtual void UpdateView(ToolStripItem view)
        {
            var info = (ViewInfo)view.Tag;
            var link = info.Link;
            bool large = info.Kind == ViewKind.Large || (info.Kind == ViewKind.Menu && link?.Owner is BarSubItem sub && sub.MenuDrawMode == MenuDrawMode.LargeImagesText);
            var image = ResolveImage(large);
            view.Text = link != null && !string.IsNullOrEmpty(link.UserCaption) ? link.UserCaption : _caption;
            view.Image = image;
            view.Enabled = _enabled;
            view.Visible = _visibility != BarItemVisibility.Never && _visibility != BarItemVisibility.OnlyInCustomizing && (link == null || link.Visible);
            view.ToolTipText = string.IsNullOrEmpty(_description) ? Hint : _description;
            view.Alignment = _alignment == BarItemLinkAlignment.Right ? ToolStripItemAlignment.Right : ToolStripItemAlignment.Left;
            switch (info.Kind)
            {
                case ViewKind.Large:
                    view.TextImageRelation = TextImageRelation.ImageAboveText;
                    view.ImageScaling = ToolStripItemImageScaling.None;
                    view.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText;
                    break;
                case ViewKind.Toolbar:
                    bool captionToo = link != null && (link.PaintStyle == BarItemPaintStyle.CaptionGlyph || link.PaintStyle == BarItemPaintStyle.Caption);
                    view.DisplayStyle = image == null ? ToolStripItemDisplayStyle.Text
                        : captionToo || string.IsNullOrEmpty(view.Text) ? ToolStripItemDisplayStyle.ImageAndText : ToolStripItemDisplayStyle.Image;
                    if (link != null && link.PaintStyle == BarItemPaintStyle.Caption) view.DisplayStyle = ToolStripItemDisplayStyle.Text;
                    break;
                default:
                    view.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText;
                    break;
            }
        }

        /// <summary>Replaces the ToolStrip items of a strip with the views of the given links.</summary>
        internal static void Fill(ToolStripItemCollection target, IEnumerable<BarItemLink> links, ViewKind kind)
        {
            Clear(target);
            foreach (var link in links)
            {
                if (link.Item == null) continue;
                if (link.BeginGroup && target.Count > 0) target.Add(new ToolStripSeparator { Tag = SeparatorTag });
                foreach (var view in link.Item.CreateViews(link, kind)) target.Add(view);
            }
        }

        internal static readonly object SeparatorTag = new object();

        internal static void Clear(ToolStripItemCollection target)
        {
            foreach (ToolStripItem v in target.Cast<ToolStripItem>().ToArray())
            {
                var info = v.Tag as ViewInfo;
                if (info == null && v.Tag != SeparatorTag) continue;
                if (v is ToolStripDropDownItem dd) Clear(dd.DropDownItems);
                info?.Link?.Item?.Unregister(v);
                target.Remove(v);
            }
        }

        internal sealed class ViewInfo
        {
            internal ViewInfo(BarItemLink link, ViewKind kind) { Link = link; Kind = kind; }
            internal BarItemLink Link { get; }
            internal ViewKind Kind { get; }
        }
    }

    public class BarButtonItem : BarItem
    {
        private bool _down;
        public BarButtonItem() { }
        public BarButtonItem(BarManager manager, string caption) { Manager = manager; Caption = caption; manager?.Items.Add(this); }

        public BarButtonStyle ButtonStyle { get; set; }

        /// <summary>Pressed state of a check-style button.</summary>
        public bool Down { get { return _down; } set { _down = value; UpdateViews(); } }

        internal override void UpdateView(ToolStripItem view)
        {
            base.UpdateView(view);
            if (view is ToolStripButton b) b.Checked = _down;
            else if (view is ToolStripMenuItem m) m.Checked = _down;
        }
    }

    public enum BarButtonStyle { Default, Check, DropDown, CheckDropDown }

    /// <summary>A text (and glyph) shown in a bar; it can still be clicked.</summary>
    public class BarStaticItem : BarItem
    {
        public StringAlignment TextAlignment { get; set; }
        public bool AutoSize { get; set; } = true;
        public int Width { get; set; }

        internal override IEnumerable<ToolStripItem> CreateViews(BarItemLink link, ViewKind kind)
        {
            ToolStripItem view = kind == ViewKind.Menu ? (ToolStripItem)new ToolStripMenuItem() : new ToolStripLabel();
            Register(view, link, kind);
            view.Click += (s, e) => OnClick(link);
            yield return view;
        }
    }

    /// <summary>An item whose own links open as a drop-down menu.</summary>
    public class BarSubItem : BarItem
    {
        public BarSubItem()
        {
            LinksPersistInfo = new LinksInfo(ItemLinks);
            ItemLinks.Owner = this;
            ItemLinks.Changed += (s, e) => UpdateViews();
        }

        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        public LinksInfo LinksPersistInfo { get; private set; }
        public MenuDrawMode MenuDrawMode { get; set; }

        public void AddItem(BarItem item) { ItemLinks.Add(item); }

        internal override IEnumerable<ToolStripItem> CreateViews(BarItemLink link, ViewKind kind)
        {
            ToolStripDropDownItem view = kind == ViewKind.Menu ? (ToolStripDropDownItem)new ToolStripMenuItem() : new ToolStripDropDownButton();
            Register(view, link, kind);
            yield return view;
        }

        internal override void UpdateView(ToolStripItem view)
        {
            base.UpdateView(view);
            Fill(((ToolStripDropDownItem)view).DropDownItems, ItemLinks, ViewKind.Menu);
        }
    }

    /// <summary>A group of links shown in place of the item itself.</summary>
    public class BarLinkContainerItem : BarItem
    {
        public BarLinkContainerItem()
        {
            LinksPersistInfo = new LinksInfo(ItemLinks);
            ItemLinks.Owner = this;
        }

        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        public LinksInfo LinksPersistInfo { get; private set; }

        internal override IEnumerable<ToolStripItem> CreateViews(BarItemLink link, ViewKind kind)
        {
            foreach (var inner in ItemLinks)
                if (inner.Item != null && inner.Item != this)
                    foreach (var v in inner.Item.CreateViews(inner, kind)) yield return v;
        }
    }

    public class BarButtonGroup : BarLinkContainerItem { }

    /// <summary>One appearance of an item in a bar, menu or ribbon group.</summary>
    public class BarItemLink
    {
        internal BarItemLink(BarItem item) { Item = item; }
        public BarItem Item { get; private set; }
        public bool BeginGroup { get; set; }
        public bool Visible { get; set; } = true;
        public BarItemPaintStyle PaintStyle { get; set; }
        internal string UserCaption { get; set; }
        internal object Owner { get; set; }
        public string Caption { get { return string.IsNullOrEmpty(UserCaption) ? Item?.Caption : UserCaption; } set { UserCaption = value; } }
    }

    public class BarItemLinkCollection : Collection<BarItemLink>
    {
        internal event EventHandler Changed;
        internal object Owner { get; set; }

        public BarItemLink Add(BarItem item) { return Add(item, false); }

        public BarItemLink Add(BarItem item, bool beginGroup)
        {
            var link = new BarItemLink(item) { BeginGroup = beginGroup };
            Add(link);
            return link;
        }

        public void Remove(BarItem item)
        {
            foreach (var l in this.Where(x => x.Item == item).ToArray()) Remove(l);
        }

        protected override void InsertItem(int index, BarItemLink item) { item.Owner = Owner; base.InsertItem(index, item); Changed?.Invoke(this, EventArgs.Empty); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Changed?.Invoke(this, EventArgs.Empty); }
        protected override void SetItem(int index, BarItemLink item) { item.Owner = Owner; base.SetItem(index, item); Changed?.Invoke(this, EventArgs.Empty); }
        protected override void ClearItems() { base.ClearItems(); Changed?.Invoke(this, EventArgs.Empty); }
    }

    /// <summary>The designer's description of one link.</summary>
    public class LinkPersistInfo
    {
        public LinkPersistInfo(BarItem item) : this(item, false) { }
        public LinkPersistInfo(BarItem item, bool beginGroup) { Item = item; BeginGroup = beginGroup; }

        public LinkPersistInfo(BarLinkUserDefines userDefines, bool flag, BarItem item, bool beginGroup) : this(item, beginGroup)
        {
            UserDefines = userDefines;
        }

        public LinkPersistInfo(BarLinkUserDefines userDefines, BarItem item, BarItemPaintStyle paintStyle) : this(item, false)
        {
            UserDefines = userDefines;
            PaintStyle = paintStyle;
        }

        public LinkPersistInfo(BarLinkUserDefines userDefines, BarItem item, string caption, bool beginGroup, bool mostRecentlyUsed, bool visible, int width, object glyph, BarItemPaintStyle paintStyle)
            : this(item, beginGroup)
        {
            UserDefines = userDefines;
            Caption = caption;
            Visible = visible;
            PaintStyle = paintStyle;
        }

        public BarItem Item { get; private set; }
        public bool BeginGroup { get; private set; }
        public bool Visible { get; private set; } = true;
        public string Caption { get; private set; }
        public BarLinkUserDefines UserDefines { get; private set; }
        public BarItemPaintStyle PaintStyle { get; private set; }

        internal BarItemLink ToLink()
        {
            var link = new BarItemLink(Item) { BeginGroup = BeginGroup, Visible = Visible };
            if ((UserDefines & BarLinkUserDefines.PaintStyle) != 0) link.PaintStyle = PaintStyle;
            if ((UserDefines & BarLinkUserDefines.Caption) != 0) link.UserCaption = Caption;
            return link;
        }
    }

    /// <summary>Link descriptions; adding them adds the links to the owner at once.</summary>
    public class LinksInfo : Collection<LinkPersistInfo>
    {
        private readonly BarItemLinkCollection _links;
        internal LinksInfo(BarItemLinkCollection links) { _links = links; }
        public void AddRange(LinkPersistInfo[] infos) { foreach (var i in infos) Add(i); }
        protected override void InsertItem(int index, LinkPersistInfo item) { base.InsertItem(index, item); _links.Add(item.ToLink()); }
    }

    public class BarManagerCategory
    {
        public BarManagerCategory() { }
        public BarManagerCategory(string name, Guid guid) { Name = name; Guid = guid; }
        public string Name { get; set; }
        public Guid Guid { get; set; }
    }

    public class BarManagerCategoryCollection : Collection<BarManagerCategory>
    {
        public void AddRange(BarManagerCategory[] categories) { foreach (var c in categories) Add(c); }
    }

    public class BarItems : Collection<BarItem>
    {
        private readonly Action<BarItem> _onAdd;
        internal BarItems(Action<BarItem> onAdd) { _onAdd = onAdd; }
        public void AddRange(BarItem[] items) { foreach (var i in items) Add(i); }
        protected override void InsertItem(int index, BarItem item) { base.InsertItem(index, item); _onAdd(item); }
        protected override void SetItem(int index, BarItem item) { base.SetItem(index, item); _onAdd(item); }
    }

    public class BarAppearancesDocking
    {
        public AppearanceObject ActiveTab { get; } = new AppearanceObject();
        public AppearanceObject HidePanelButtonActive { get; } = new AppearanceObject();
        public AppearanceObject PanelCaptionActive { get; } = new AppearanceObject();
        public AppearanceObject PanelCaption { get; } = new AppearanceObject();
    }

    public class BarManagerProperties
    {
        public bool AllowLinkLighting { get; set; } = true;
    }

    /// <summary>Shared look settings for bars and dock panels.</summary>
    public class BarAndDockingController : Component, ISupportInitialize
    {
        public BarAndDockingController() { }
        public BarAndDockingController(IContainer container) { container?.Add(this); }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public BarAppearancesDocking AppearancesDocking { get; } = new BarAppearancesDocking();
        public BarManagerProperties PropertiesBar { get; } = new BarManagerProperties();
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class BarOptions
    {
        public bool MultiLine { get; set; }
        public bool UseWholeRow { get; set; }
        public bool AllowQuickCustomization { get; set; } = true;
        public bool DrawDragBorder { get; set; } = true;
    }

    /// <summary>A tool bar: a ToolStrip placed in the manager's top dock control.</summary>
    public class Bar : Component
    {
        private string _text = "";
        private bool _visible = true;
        internal readonly ToolStrip Strip = new ToolStrip { GripStyle = ToolStripGripStyle.Hidden, Dock = System.Windows.Forms.DockStyle.Top };

        public Bar()
        {
            LinksPersistInfo = new LinksInfo(ItemLinks);
            ItemLinks.Owner = this;
            ItemLinks.Changed += (s, e) => { BarItem.Fill(Strip.Items, ItemLinks, ViewKind.Toolbar); Manager?.LayoutBars(); };
        }

        public Bar(BarManager manager, string name) : this() { BarName = name; manager?.Bars.Add(this); }

        public BarManager Manager { get; internal set; }
        public string BarName { get; set; }
        public int DockCol { get; set; }
        public int DockRow { get; set; }
        public BarDockStyle DockStyle { get; set; } = BarDockStyle.Top;
        public Point FloatLocation { get; set; }
        public BarOptions OptionsBar { get; } = new BarOptions();
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        public LinksInfo LinksPersistInfo { get; private set; }
        public string Text { get { return _text; } set { _text = value ?? ""; Strip.Text = _text; } }
        public bool Visible { get { return _visible; } set { _visible = value; Manager?.LayoutBars(); } }

        public void AddItem(BarItem item) { ItemLinks.Add(item); }
    }

    public class Bars : Collection<Bar>
    {
        private readonly BarManager _manager;
        internal Bars(BarManager manager) { _manager = manager; }
        public void AddRange(Bar[] bars) { foreach (var b in bars) Add(b); }
        protected override void InsertItem(int index, Bar item) { base.InsertItem(index, item); item.Manager = _manager; _manager.LayoutBars(); }
    }

    /// <summary>The area of a form's edge where a manager puts its bars.</summary>
    public class BarDockControl : Panel
    {
        public BarDockControl() { Height = 0; }
    }

    public class StandaloneBarDockControl : BarDockControl { }

    public class BarDockControls : Collection<BarDockControl>
    {
        private readonly BarManager _manager;
        internal BarDockControls(BarManager manager) { _manager = manager; }
        protected override void InsertItem(int index, BarDockControl item) { base.InsertItem(index, item); _manager.LayoutBars(); }
    }

    /// <summary>Owns a form's bars and items; the bars go to the first dock control (the top edge).</summary>
    public class BarManager : Component, ISupportInitialize
    {
        private bool _initializing;

        public BarManager()
        {
            Bars = new Bars(this);
            DockControls = new BarDockControls(this);
            Items = new BarItems(i => i.Manager = this);
        }

        public BarManager(IContainer container) : this() { container?.Add(this); }

        public Bars Bars { get; private set; }
        public BarDockControls DockControls { get; private set; }
        public BarItems Items { get; private set; }
        public BarManagerCategoryCollection Categories { get; } = new BarManagerCategoryCollection();
        public Control Form { get; set; }
        public Bar MainMenu { get; set; }
        public Bar StatusBar { get; set; }
        public BarAndDockingController Controller { get; set; }
        public object Images { get; set; }
        public int MaxItemId { get; set; }
        public bool AllowCustomization { get; set; } = true;
        public bool AllowQuickCustomization { get; set; } = true;
        public bool ShowFullMenus { get; set; }
        public List<string> TopZIndexControls { get; } = new List<string>();

        public event ItemClickEventHandler ItemClick;
        internal void RaiseItemClick(ItemClickEventArgs e) { ItemClick?.Invoke(this, e); }

        public void BeginInit() { _initializing = true; }
        public void EndInit() { _initializing = false; LayoutBars(); }

        internal void LayoutBars()
        {
            if (_initializing || DockControls.Count == 0) return;
            var top = DockControls[0];
            top.Dock = DockStyle.Top;
            foreach (var other in DockControls.Skip(1)) { other.Visible = false; other.Size = Size.Empty; }
            top.SuspendLayout();
            // bars with the lowest row on top: docked last means placed first, so add in reverse order
            var ordered = Bars.OrderBy(b => b.DockRow).ThenBy(b => b.DockCol).ToList();
            int height = 0;
            for (int i = ordered.Count - 1; i >= 0; i--)
            {
                var strip = ordered[i].Strip;
                if (strip.Parent != top) top.Controls.Add(strip);
                strip.SendToBack();
            }
            foreach (var b in ordered)
            {
                bool shown = b.Visible && (b.Strip.Items.Count > 0 || b == MainMenu); // the main menu keeps its row even when empty
                b.Strip.Visible = shown;
                if (shown) height += b.Strip.PreferredSize.Height;
            }
            top.ResumeLayout();
            top.Height = height;
        }
    }

    /// <summary>A context menu built from its links.</summary>
    public class PopupMenu : Component, ISupportInitialize
    {
        private ContextMenuStrip _menu;

        public PopupMenu()
        {
            LinksPersistInfo = new LinksInfo(ItemLinks);
            ItemLinks.Owner = this;
        }

        public PopupMenu(IContainer container) : this() { container?.Add(this); }

        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        public LinksInfo LinksPersistInfo { get; private set; }
        public string Name { get; set; }
        public RibbonControl Ribbon { get; set; }
        public BarManager Manager { get; set; }
        public bool ShowCaption { get; set; }
        public string MenuCaption { get; set; }

        public void AddItem(BarItem item) { ItemLinks.Add(item); }

        /// <summary>Fills a ContextMenuStrip with the current links.</summary>
        internal ContextMenuStrip BuildMenu()
        {
            if (_menu == null) _menu = new ContextMenuStrip();
            BarItem.Fill(_menu.Items, ItemLinks, ViewKind.Menu);
            if (ShowCaption && !string.IsNullOrEmpty(MenuCaption))
                _menu.Items.Insert(0, new ToolStripLabel(MenuCaption) { Font = new Font(_menu.Font, FontStyle.Bold), Tag = BarItem.SeparatorTag });
            return _menu;
        }

        public void ShowPopup(Point screenPoint) { BuildMenu().Show(screenPoint); }

        public void HidePopup() { _menu?.Close(); }

        public void BeginInit() { }
        public void EndInit() { }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _menu?.Dispose();
            base.Dispose(disposing);
        }
    }
}
