// Stand-in for the DevExpress gauges: the control that draws the gauges it holds, and what every gauge part shares.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraGauges.Base;

namespace DevExpress.XtraGauges.Win
{
    public class GaugeControl : Control
    {
        public GaugeControl()
        {
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint |
                     ControlStyles.UserPaint | ControlStyles.ResizeRedraw, true);
            Gauges = new ElementCollection<IGauge>(null, this);
        }

        public ElementCollection<IGauge> Gauges { get; }
        public BorderStyles BorderStyle { get; set; } = BorderStyles.Default;
        // Laid out, a gauge fills the control less a small margin; otherwise it keeps its own Bounds.
        public bool AutoLayout { get; set; } = true;

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias;
            foreach (IGauge gauge in Gauges)
                ((GaugeBase)gauge).Draw(e.Graphics, AutoLayout ? Rectangle.Inflate(ClientRectangle, -6, -6) : gauge.Bounds);
            if (BorderStyle != BorderStyles.NoBorder)
                ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Color.Gray, ButtonBorderStyle.Solid);
        }
    }
}

namespace DevExpress.XtraGauges.Base
{
    public interface IGauge
    {
        Rectangle Bounds { get; set; }
    }

    // A part of a gauge: named, ordered, and able to have its control redrawn when it changes.
    public abstract class GaugeElement : Component, ISupportInitialize
    {
        internal GaugeElement Parent;
        internal Control Host;

        public string Name { get; set; }
        public int ZOrder { get; set; }

        public void BeginInit() { }
        public void EndInit() { Redraw(); }

        protected void Redraw()
        {
            for (GaugeElement e = this; e != null; e = e.Parent)
                if (e.Host != null) { e.Host.Invalidate(); return; }
        }

        // Background layers are drawn as plain plates.
        internal static void DrawPlate(Graphics g, RectangleF r)
        {
            using (var fill = new LinearGradientBrush(r, Color.White, Color.Gainsboro, LinearGradientMode.Vertical))
                g.FillRectangle(fill, r);
            g.DrawRectangle(Pens.DarkGray, r.X, r.Y, r.Width, r.Height);
        }
    }

    public class ElementCollection<T> : Collection<T>
    {
        private readonly GaugeElement owner;
        private readonly Control host;

        internal ElementCollection(GaugeElement owner, Control host = null) { this.owner = owner; this.host = host; }

        public void AddRange(IEnumerable<T> items)
        {
            foreach (T item in items) Add(item);
        }

        protected override void InsertItem(int index, T item)
        {
            base.InsertItem(index, item);
            if (item is GaugeElement e) { e.Parent = owner; e.Host = host; }
            host?.Invalidate();
        }
    }

    // A gauge draws its parts in its model's coordinates, scaled evenly into the bounds it is given.
    public abstract class GaugeBase : GaugeElement, IGauge
    {
        private readonly SizeF model;

        protected GaugeBase(SizeF model) { this.model = model; }

        public Rectangle Bounds { get; set; }

        internal void Draw(Graphics g, Rectangle bounds)
        {
            float s = Math.Min(bounds.Width / model.Width, bounds.Height / model.Height);
            if (s <= 0) return;
            GraphicsState state = g.Save();
            g.TranslateTransform(bounds.X + (bounds.Width - model.Width * s) / 2, bounds.Y + (bounds.Height - model.Height * s) / 2);
            g.ScaleTransform(s, s);
            DrawModel(g);
            g.Restore(state);
        }

        protected abstract void DrawModel(Graphics g);
    }
}
