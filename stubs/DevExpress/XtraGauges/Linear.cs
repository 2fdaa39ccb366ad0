// Stand-in for the DevExpress gauges: a linear gauge, a straight scale with a level bar, state indicators and labels.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using DevExpress.XtraGauges.Base;
using DevExpress.XtraGauges.Core.Base;
using DevExpress.XtraGauges.Core.Model;

namespace DevExpress.XtraGauges.Win.Gauges.Linear
{
    public class LinearGauge : GaugeBase
    {
        public LinearGauge() : base(new SizeF(125, 250))
        {
            BackgroundLayers = new ElementCollection<LinearScaleBackgroundLayerComponent>(this);
            Indicators = new ElementCollection<LinearScaleStateIndicatorComponent>(this);
            Levels = new ElementCollection<LinearScaleLevelComponent>(this);
            Scales = new ElementCollection<LinearScaleComponent>(this);
        }

        public ElementCollection<LinearScaleBackgroundLayerComponent> BackgroundLayers { get; }
        public ElementCollection<LinearScaleStateIndicatorComponent> Indicators { get; }
        public ElementCollection<LinearScaleLevelComponent> Levels { get; }
        public ElementCollection<LinearScaleComponent> Scales { get; }

        protected override void DrawModel(Graphics g)
        {
            foreach (LinearScaleBackgroundLayerComponent layer in BackgroundLayers.OrderByDescending(l => l.ZOrder)) layer.Draw(g);
            foreach (LinearScaleComponent scale in Scales) scale.DrawTicks(g);
            foreach (LinearScaleLevelComponent level in Levels) level.Draw(g);
            foreach (LinearScaleStateIndicatorComponent indicator in Indicators.OrderByDescending(i => i.ZOrder)) indicator.Draw(g);
            foreach (LinearScaleComponent scale in Scales)
                foreach (ScaleLabel label in scale.Labels.OfType<ScaleLabel>()) label.Draw(g, scale.Value);
        }
    }

    // The scale runs from StartPoint (MinValue) to EndPoint (MaxValue); offsets go to the right of that direction.
    public class LinearScaleComponent : ScaleBase
    {
        public LinearScaleComponent() { Labels = new ElementCollection<ILabel>(this); }

        public PointF2D StartPoint { get; set; } = new PointF2D(62.5f, 225);
        public PointF2D EndPoint { get; set; } = new PointF2D(62.5f, 25);
        public ElementCollection<ILabel> Labels { get; }

        internal override PointF At(float share, float offset)
        {
            float dx = EndPoint.X - StartPoint.X, dy = EndPoint.Y - StartPoint.Y, length = (float)Math.Sqrt(dx * dx + dy * dy);
            return new PointF(StartPoint.X + share * dx - offset * dy / length, StartPoint.Y + share * dy + offset * dx / length);
        }
    }

    // The layer's box stands so that the scale's ends fall at ScaleStartPos and ScaleEndPos (shares of its width and
    // height) about the box's middle; its height comes from the scale's length and it is half as wide as high, as the gauge is.
    public class LinearScaleBackgroundLayerComponent : GaugeElement
    {
        public LinearScaleComponent LinearScale { get; set; }
        public PointF2D ScaleStartPos { get; set; } = new PointF2D(0.5f, 0.9f);
        public PointF2D ScaleEndPos { get; set; } = new PointF2D(0.5f, 0.1f);
        public BackgroundLayerShapeType ShapeType { get; set; }

        internal void Draw(Graphics g)
        {
            PointF2D start = LinearScale.StartPoint, end = LinearScale.EndPoint;
            float height = Math.Abs((end.Y - start.Y) / (ScaleEndPos.Y - ScaleStartPos.Y)), width = height / 2;
            float x = (start.X + end.X) / 2 - (ScaleStartPos.X + ScaleEndPos.X) / 2 * width;
            float y = (start.Y + end.Y) / 2 - (ScaleStartPos.Y + ScaleEndPos.Y) / 2 * height;
            DrawPlate(g, new RectangleF(x, y, width, height));
        }
    }

    // A level fills a bar along its scale from the start up to the scale's value.
    public class LinearScaleLevelComponent : GaugeElement
    {
        public LinearScaleComponent LinearScale { get; set; }
        public LevelShapeSetType ShapeType { get; set; }

        internal void Draw(Graphics g)
        {
            using (var track = new Pen(Color.LightGray, 12))
                g.DrawLine(track, LinearScale.At(0, 0), LinearScale.At(1, 0));
            using (var bar = new Pen(Color.OrangeRed, 8))
                g.DrawLine(bar, LinearScale.At(0, 0), LinearScale.At(LinearScale.Share(LinearScale.Value), 0));
        }
    }

    // An indicator shows the first of its states that holds for its scale's value, in that state's shape's colour.
    public class LinearScaleStateIndicatorComponent : GaugeElement
    {
        private static readonly Color[] ShapeColors = { Color.OrangeRed, Color.Gold, Color.LimeGreen, Color.Gainsboro, Color.SteelBlue };

        public LinearScaleStateIndicatorComponent() { States = new ElementCollection<IIndicatorState>(this); }

        public PointF2D Center { get; set; }
        public LinearScaleComponent IndicatorScale { get; set; }
        public SizeF Size { get; set; } = new SizeF(20, 20);
        public ElementCollection<IIndicatorState> States { get; }

        internal void Draw(Graphics g)
        {
            ScaleIndicatorState state = States.OfType<ScaleIndicatorState>().FirstOrDefault(s => s.Holds(IndicatorScale.Value));
            if (state == null) return;
            var r = new RectangleF(Center.X - Size.Width / 2, Center.Y - Size.Height / 2, Size.Width, Size.Height);
            using (var fill = new SolidBrush(ShapeColors[(int)state.ShapeType % ShapeColors.Length]))
                g.FillRectangle(fill, r);
            g.DrawRectangle(Pens.DimGray, r.X, r.Y, r.Width, r.Height);
        }
    }
}
