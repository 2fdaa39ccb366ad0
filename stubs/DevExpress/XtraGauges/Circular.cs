// Stand-in for the DevExpress gauges: a circular gauge, an arc scale from MinValue to MaxValue with a needle at Value.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using DevExpress.XtraGauges.Base;
using DevExpress.XtraGauges.Core.Base;
using DevExpress.XtraGauges.Core.Drawing;
using DevExpress.XtraGauges.Core.Model;

namespace DevExpress.XtraGauges.Win.Gauges.Circular
{
    public class CircularGauge : GaugeBase
    {
        public CircularGauge() : base(new SizeF(250, 250))
        {
            BackgroundLayers = new ElementCollection<ArcScaleBackgroundLayerComponent>(this);
            EffectLayers = new ElementCollection<ArcScaleEffectLayerComponent>(this);
            Needles = new ElementCollection<ArcScaleNeedleComponent>(this);
            Scales = new ElementCollection<ArcScaleComponent>(this);
        }

        public ElementCollection<ArcScaleBackgroundLayerComponent> BackgroundLayers { get; }
        public ElementCollection<ArcScaleEffectLayerComponent> EffectLayers { get; }
        public ElementCollection<ArcScaleNeedleComponent> Needles { get; }
        public ElementCollection<ArcScaleComponent> Scales { get; }

        // Effect layers only shade, so they are not drawn.
        protected override void DrawModel(Graphics g)
        {
            foreach (ArcScaleBackgroundLayerComponent layer in BackgroundLayers.OrderByDescending(l => l.ZOrder)) layer.Draw(g);
            foreach (ArcScaleComponent scale in Scales) scale.Draw(g);
            foreach (ArcScaleNeedleComponent needle in Needles) needle.Draw(g);
        }
    }

    // Angles are in degrees, clockwise from the right.
    public class ArcScaleComponent : ScaleBase
    {
        public PointF2D Center { get; set; } = new PointF2D(125, 125);
        public float RadiusX { get; set; } = 100;
        public float RadiusY { get; set; } = 100;
        public float StartAngle { get; set; } = -180;
        public float EndAngle { get; set; }

        internal override PointF At(float share, float offset) => Point(share, RadiusX + offset, RadiusY + offset);

        internal PointF Point(float share, float rx, float ry)
        {
            double a = (StartAngle + share * (EndAngle - StartAngle)) * Math.PI / 180;
            return new PointF(Center.X + rx * (float)Math.Cos(a), Center.Y + ry * (float)Math.Sin(a));
        }

        internal void Draw(Graphics g)
        {
            using (var pen = new Pen(Color.DimGray, 2))
                g.DrawLines(pen, Enumerable.Range(0, 41).Select(i => At(i / 40f, 0)).ToArray());
            DrawTicks(g);
        }
    }

    // The layer's box has Size; ScaleCenterPos is where the scale's center falls in it, as shares of its width and height.
    public class ArcScaleBackgroundLayerComponent : GaugeElement
    {
        public ArcScaleComponent ArcScale { get; set; }
        public PointF2D ScaleCenterPos { get; set; } = new PointF2D(0.5f, 0.5f);
        public BackgroundLayerShapeType ShapeType { get; set; }
        public SizeF Size { get; set; } = new SizeF(250, 250);

        internal void Draw(Graphics g) =>
            DrawPlate(g, new RectangleF(ArcScale.Center.X - ScaleCenterPos.X * Size.Width, ArcScale.Center.Y - ScaleCenterPos.Y * Size.Height, Size.Width, Size.Height));
    }

    public class ArcScaleEffectLayerComponent : GaugeElement
    {
        public ArcScaleComponent ArcScale { get; set; }
        public PointF2D ScaleCenterPos { get; set; } = new PointF2D(0.5f, 0.5f);
        public BaseColorShader Shader { get; set; }
        public EffectLayerShapeType ShapeType { get; set; }
        public SizeF Size { get; set; } = new SizeF(250, 250);
    }

    // The needle runs from StartOffset off the center to EndOffset past the scale's arc.
    public class ArcScaleNeedleComponent : GaugeElement
    {
        public ArcScaleComponent ArcScale { get; set; }
        public float StartOffset { get; set; }
        public float EndOffset { get; set; }
        public NeedleShapeType ShapeType { get; set; }

        internal void Draw(Graphics g)
        {
            float share = ArcScale.Share(ArcScale.Value);
            using (var pen = new Pen(Color.Firebrick, 4) { StartCap = LineCap.Round, EndCap = LineCap.Triangle })
                g.DrawLine(pen, ArcScale.Point(share, StartOffset, StartOffset), ArcScale.At(share, EndOffset));
        }
    }
}
