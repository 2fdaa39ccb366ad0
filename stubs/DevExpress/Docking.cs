// Stand-in for the DevExpress WinForms suite (XtraBars.Docking): dock panels as captioned Panels; an auto-hidden panel
// is a tab on its AutoHideContainer that slides the panel out over the form when clicked.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Docking
{
    public enum DockingStyle { Float, Top, Bottom, Left, Right, Fill }
    public enum DockVisibility { Visible, Hidden, AutoHide }

    public class DockPanelOptions
    {
        public bool AllowDockFill { get; set; } = true;
        public bool AllowDockLeft { get; set; } = true;
        public bool AllowDockRight { get; set; } = true;
        public bool AllowDockTop { get; set; } = true;
        public bool AllowDockBottom { get; set; } = true;
        public bool AllowFloating { get; set; } = true;
        public bool FloatOnDblClick { get; set; } = true;
        public bool ShowCloseButton { get; set; } = true;
    }

    /// <summary>Holds the controls of a dock panel, under its caption.</summary>
    public class ControlContainer : Panel { }

    /// <summary>A panel with a caption bar. Docked when Visible, a tab of its AutoHideContainer when AutoHide.</summary>
    public class DockPanel : Panel
    {
        private readonly Label _caption;
        private readonly Button _pin;
        private DockingStyle _dock = DockingStyle.Bottom;
        private DockVisibility _visibility = DockVisibility.Visible;
        private bool _internal;
        internal AutoHideContainer AutoHideHost;
        internal bool SlidOut;

        public DockPanel()
        {
            _caption = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleLeft, BackColor = SystemColors.ActiveCaption, ForeColor = SystemColors.ActiveCaptionText, Padding = new Padding(4, 0, 0, 0) };
            _pin = new Button { Dock = DockStyle.Right, Width = 24, Text = "v", FlatStyle = FlatStyle.Flat, TabStop = false, BackColor = SystemColors.Control };
            _pin.Click += (s, e) => Visibility = _visibility == DockVisibility.AutoHide ? DockVisibility.Visible : DockVisibility.AutoHide;
            var captionBar = new Panel { Dock = DockStyle.Top, Height = 20 };
            captionBar.Controls.Add(_caption);
            captionBar.Controls.Add(_pin);
            _internal = true;
            Controls.Add(captionBar);
            _internal = false;
            base.BorderStyle = BorderStyle.FixedSingle;
        }

        public new DockingStyle Dock { get { return _dock; } set { _dock = value; if (!SlidOut) ApplyVisibility(); } }
        public DockingStyle SavedDock { get; set; }
        public int SavedIndex { get; set; }
        public Size FloatSize { get; set; }
        public bool FloatVertical { get; set; }
        public Guid ID { get; set; }
        public Size OriginalSize { get; set; }
        public DockPanelOptions Options { get; } = new DockPanelOptions();
        public ControlContainer ControlContainer { get; private set; }

        public override string Text
        {
            get { return base.Text; }
            set { base.Text = value; _caption.Text = value; AutoHideHost?.UpdateTabs(); }
        }

        public DockVisibility Visibility
        {
            get { return _visibility; }
            set { _visibility = value; ApplyVisibility(); }
        }

        /// <summary>Slides an auto-hidden panel back in at once.</summary>
        public void HideImmediately()
        {
            if (_visibility == DockVisibility.AutoHide) AutoHideHost?.SlideIn(this);
        }

        public void Show() { Visibility = DockVisibility.Visible; }
        public void Close() { Visibility = DockVisibility.Hidden; }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (_internal) return;
            if (e.Control is ControlContainer cc) ControlContainer = cc;
            e.Control.Dock = DockStyle.Fill;
            e.Control.BringToFront();
        }

        private static DockStyle ToDockStyle(DockingStyle s)
        {
            switch (s)
            {
                case DockingStyle.Top: return DockStyle.Top;
                case DockingStyle.Left: return DockStyle.Left;
                case DockingStyle.Right: return DockStyle.Right;
                case DockingStyle.Fill: return DockStyle.Fill;
                case DockingStyle.Float: return DockStyle.None;
                default: return DockStyle.Bottom;
            }
        }

        internal void Float() { base.Dock = DockStyle.None; }

        internal void ApplyVisibility()
        {
            var host = AutoHideHost;
            if (host == null)
            {
                base.Dock = ToDockStyle(_dock);
                base.Visible = _visibility != DockVisibility.Hidden;
                return;
            }
            _pin.Text = _visibility == DockVisibility.AutoHide ? "^" : "v";
            host.UpdateTabs();
            var form = host.Parent;
            if (_visibility == DockVisibility.Visible && form != null)
            {
                SlidOut = false;
                if (Parent != form) form.Controls.Add(this);
                base.Dock = ToDockStyle(_dock);
                base.Visible = true;
                // dock it next to the container, before the filling control
                form.Controls.SetChildIndex(this, form.Controls.GetChildIndex(host));
            }
            else
            {
                SlidOut = false;
                base.Visible = false;
                if (Parent != null && Parent != host) Parent.Controls.Remove(this);
            }
        }
    }

    /// <summary>The strip along a form edge that shows one tab per auto-hidden panel.</summary>
    public class AutoHideContainer : Panel
    {
        private readonly List<DockPanel> _panels = new List<DockPanel>();
        private readonly FlowLayoutPanel _tabs = new FlowLayoutPanel { Dock = DockStyle.Fill, WrapContents = false, Margin = Padding.Empty, Padding = Padding.Empty };
        private bool _internal;

        public AutoHideContainer()
        {
            _internal = true;
            Controls.Add(_tabs);
            _internal = false;
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (_internal || !(e.Control is DockPanel panel)) return;
            _internal = true;
            Controls.Remove(panel);
            _internal = false;
            if (!_panels.Contains(panel)) _panels.Add(panel);
            panel.AutoHideHost = this;
            panel.ApplyVisibility();
        }

        protected override void OnParentChanged(EventArgs e)
        {
            base.OnParentChanged(e);
            foreach (var p in _panels) p.ApplyVisibility();
        }

        internal void UpdateTabs()
        {
            _tabs.Controls.Clear();
            bool any = false;
            foreach (var p in _panels)
            {
                if (p.Visibility != DockVisibility.AutoHide) continue;
                any = true;
                var panel = p;
                var tab = new Button { Text = p.Text, AutoSize = true, FlatStyle = FlatStyle.Flat, Height = Math.Max(16, Height - 2), Margin = new Padding(2, 0, 2, 0), TabStop = false };
                tab.FlatAppearance.BorderSize = 1;
                tab.Click += (s, e) => { if (panel.SlidOut) SlideIn(panel); else SlideOut(panel); };
                _tabs.Controls.Add(tab);
            }
            base.Visible = any;
        }

        internal void SlideOut(DockPanel panel)
        {
            var form = Parent;
            if (form == null) return;
            foreach (var other in _panels) if (other != panel && other.SlidOut) SlideIn(other);
            if (panel.Parent != form) form.Controls.Add(panel);
            int h = Math.Min(Math.Max(60, panel.Height), Math.Max(60, Top - 10));
            panel.SlidOut = true;
            panel.Float();
            panel.SetBounds(Left, Top - h, Width, h);
            panel.Anchor = AnchorStyles.Left | AnchorStyles.Right | AnchorStyles.Bottom;
            panel.Visible = true;
            panel.BringToFront();
        }

        internal void SlideIn(DockPanel panel)
        {
            panel.SlidOut = false;
            panel.Visible = false;
            if (panel.Parent != null && panel.Parent != this) panel.Parent.Controls.Remove(panel);
        }
    }

    public class AutoHideContainerCollection : Collection<AutoHideContainer>
    {
        public void AddRange(AutoHideContainer[] containers) { foreach (var c in containers) Add(c); }
    }

    public class StringList : Collection<string>
    {
        public void AddRange(string[] values) { foreach (var v in values) Add(v); }
    }

    /// <summary>Keeps a form's dock panels and auto-hide containers.</summary>
    public class DockManager : Component, ISupportInitialize
    {
        public DockManager() { }
        public DockManager(IContainer container) { container?.Add(this); }
        public AutoHideContainerCollection AutoHideContainers { get; } = new AutoHideContainerCollection();
        public BarAndDockingController Controller { get; set; }
        public ContainerControl Form { get; set; }
        public StringList TopZIndexControls { get; } = new StringList();
        public void BeginInit() { }
        public void EndInit() { }
    }
}
