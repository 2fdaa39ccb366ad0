// Stand-in for the DevExpress gauges: points, scales, tickmarks, labels, indicator states and drawing settings.
using System;
using System.Drawing;
using DevExpress.XtraGauges.Base;
using DevExpress.XtraGauges.Core.Base;
using DevExpress.XtraGauges.Core.Drawing;

namespace DevExpress.XtraGauges.Core.Base
{
    public struct PointF2D
    {
        public PointF2D(float x, float y) { X = x; Y = y; }
        public float X { get; set; }
        public float Y { get; set; }
    }
}

namespace DevExpress.XtraGauges.Core.Drawing
{
    public abstract class BaseColorShader { }

    // Kept only: the gauges are drawn without shading.
    public class OpacityShader : BaseColorShader
    {
        public OpacityShader(string data) { Data = data; }
        public string Data { get; }
    }

    public class SolidBrushObject
    {
        // The colour is given as "#AARRGGBB".
        public SolidBrushObject(string color) { Color = Color.FromArgb(Convert.ToInt32(color.TrimStart('#'), 16)); }
        public Color Color { get; }
    }

    public class TextAppearance
    {
        public Font Font { get; set; } = new Font("Tahoma", 11f);
        public SolidBrushObject TextBrush { get; set; } = new SolidBrushObject("#FF000000");

        internal void Draw(Graphics g, string text, RectangleF r)
        {
            using (var brush = new SolidBrush(TextBrush.Color))
            using (var format = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                g.DrawString(text, Font, brush, r, format);
        }

        internal void Draw(Graphics g, string text, PointF center) => Draw(g, text, new RectangleF(center.X - 50, center.Y - 15, 100, 30));
    }
}

namespace DevExpress.XtraGauges.Core.Model
{
    // Shapes are kept by number only; the stand-in draws plain ones.
    public enum BackgroundLayerShapeType { }
    public enum EffectLayerShapeType { }
    public enum NeedleShapeType { }
    public enum TickmarkShapeType { }
    public enum StateIndicatorShapeType { }
    public enum LevelShapeSetType { }
    public enum LabelOrientation { }

    public class ScaleTickmark
    {
        public string FormatString { get; set; } = "";
        public TickmarkShapeType ShapeType { get; set; }
        public float ShapeOffset { get; set; }
        public float TextOffset { get; set; }
        public LabelOrientation TextOrientation { get; set; }
        public bool ShowText { get; set; } = true;
        public bool ShowTick { get; set; } = true;
    }

    // A scale runs from MinValue to MaxValue with evenly spread major ticks and minor ticks between them.
    public abstract class ScaleBase : GaugeElement
    {
        private float value;

        public float MinValue { get; set; }
        public float MaxValue { get; set; } = 100f;
        public float Value { get => value; set { this.value = value; Redraw(); } }
        public int MajorTickCount { get; set; } = 5;
        public int MinorTickCount { get; set; } = 1;
        public ScaleTickmark MajorTickmark { get; } = new ScaleTickmark();
        public ScaleTickmark MinorTickmark { get; } = new ScaleTickmark();
        public TextAppearance AppearanceTickmarkText { get; } = new TextAppearance();

        // The share of the scale (0 to 1) at which a value stands, held to the scale's ends.
        internal float Share(float v) => MaxValue == MinValue ? 0 : Math.Max(0, Math.Min(1, (v - MinValue) / (MaxValue - MinValue)));

        // The point at a share of the scale, moved across it by an offset.
        internal abstract PointF At(float share, float offset);

        internal void DrawTicks(Graphics g)
        {
            for (int i = 0; i < MajorTickCount; i++)
            {
                float share = MajorTickCount > 1 ? (float)i / (MajorTickCount - 1) : 0;
                DrawTick(g, share, MajorTickmark, 8);
                if (MajorTickmark.ShowText)
                    AppearanceTickmarkText.Draw(g, TickText(MinValue + share * (MaxValue - MinValue)), At(share, MajorTickmark.TextOffset));
                if (i < MajorTickCount - 1)
                    for (int j = 1; j <= MinorTickCount; j++)
                        DrawTick(g, share + j / (float)((MajorTickCount - 1) * (MinorTickCount + 1)), MinorTickmark, 4);
            }
        }

        private void DrawTick(Graphics g, float share, ScaleTickmark tick, float length)
        {
            if (tick.ShowTick)
                using (var pen = new Pen(Color.DimGray, length / 4))
                    g.DrawLine(pen, At(share, tick.ShapeOffset), At(share, tick.ShapeOffset + length));
        }

        // The scale's values are in the units shown, so a "%" in the format is a plain sign, not a times 100.
        private string TickText(float v) => v.ToString(MajorTickmark.FormatString == "" ? "0.##" : MajorTickmark.FormatString.Replace("%", "\\%"));
    }

    public interface ILabel { }

    // A label shows FormatString with {0} the label's Text and {1} its scale's value.
    public class ScaleLabel : ILabel
    {
        public string Name { get; set; }
        public string Text { get; set; } = "";
        public string FormatString { get; set; } = "{0}";
        public PointF2D Position { get; set; }
        public SizeF Size { get; set; } = new SizeF(100, 30);
        public LabelOrientation TextOrientation { get; set; }
        public TextAppearance AppearanceText { get; } = new TextAppearance();

        internal void Draw(Graphics g, float value) =>
            AppearanceText.Draw(g, string.Format(FormatString, Text, value),
                new RectangleF(Position.X - Size.Width / 2, Position.Y - Size.Height / 2, Size.Width, Size.Height));
    }

    public interface IIndicatorState { }

    // A state holds while its scale's value lies from StartValue to StartValue + IntervalLength.
    public class ScaleIndicatorState : IIndicatorState
    {
        public string Name { get; set; }
        public StateIndicatorShapeType ShapeType { get; set; }
        public float StartValue { get; set; }
        public float IntervalLength { get; set; }

        internal bool Holds(float v) => v >= StartValue && v <= StartValue + IntervalLength;
    }
}
