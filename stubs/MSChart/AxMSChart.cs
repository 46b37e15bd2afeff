// Stand-in for the MSChart 2.0 ActiveX control as the forms use it through its AxHost wrapper
// (AxMSChart20Lib.AxMSChart) and type library (MSChart20Lib). ActiveX does not run here, so this
// is a plain managed control: the code sets ColumnCount, then for each Column its ColumnLabel and
// Data, and the control draws them as a pie (VtChChartType2dPie) or as bars (the bar types), with
// the labels in a legend on the right. Designer lines (OcxState, DataSource, Begin/EndInit) are
// accepted and change nothing.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace MSChart20Lib
{
    public enum VtChChartType
    {
        VtChChartType3dBar = 0,
        VtChChartType2dBar = 1,
        VtChChartType2dPie = 14,
    }

    public enum VtOrientation { VtOrientationHorizontal = 0 }

    public enum VtChLocationType { VtChLocationTypeRight = 6 }

    public class TextLayout
    {
        public VtOrientation Orientation { get; set; }
        public bool WordWrap { get; set; }
    }

    public class Location
    {
        public VtChLocationType LocationType { get; set; } = VtChLocationType.VtChLocationTypeRight;
    }

    public class Legend
    {
        public TextLayout TextLayout { get; } = new TextLayout();
        public Location Location { get; } = new Location();
    }
}

namespace AxMSChart20Lib
{
    using MSChart20Lib;

    public class AxMSChart : Control, ISupportInitialize
    {
        private static readonly Color[] Palette =
        {
            Color.RoyalBlue, Color.Firebrick, Color.ForestGreen, Color.Goldenrod, Color.MediumPurple,
            Color.DarkCyan, Color.Chocolate, Color.HotPink, Color.SlateGray, Color.YellowGreen,
        };

        private double[] values = new double[0];
        private string[] labels = new string[0];
        private short column = 1;
        private VtChChartType type = VtChChartType.VtChChartType2dBar;

        public AxMSChart()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.AllPaintingInWmPaint, true);
            BackColor = Color.White;
        }

        /// <summary>The saved ActiveX state of the designer; not used.</summary>
        [Browsable(false)]
        public AxHost.State OcxState { get; set; }

        [Browsable(false)]
        public object DataSource { get; set; }

        public Legend Legend { get; } = new Legend();

        public VtChChartType chartType
        {
            get { return type; }
            set { type = value; Invalidate(); }
        }

        /// <summary>Number of data columns (slices or bars).</summary>
        public short ColumnCount
        {
            get { return (short)values.Length; }
            set
            {
                int n = Math.Max((short)0, value);
                Array.Resize(ref values, n);
                Array.Resize(ref labels, n);
                if (column > n) column = 1;
                Invalidate();
            }
        }

        /// <summary>The current column (1-based) that ColumnLabel and Data refer to.</summary>
        public short Column
        {
            get { return column; }
            set
            {
                if (value < 1 || value > values.Length) throw new ArgumentOutOfRangeException("Column");
                column = value;
            }
        }

        public string ColumnLabel
        {
            get { return values.Length == 0 ? "" : labels[column - 1] ?? ""; }
            set { if (values.Length > 0) { labels[column - 1] = value; Invalidate(); } }
        }

        /// <summary>Value of the current column, as text.</summary>
        public string Data
        {
            get { return values.Length == 0 ? "0" : values[column - 1].ToString(CultureInfo.CurrentCulture); }
            set
            {
                if (values.Length == 0) return;
                double d;
                values[column - 1] = double.TryParse(value, NumberStyles.Float, CultureInfo.CurrentCulture, out d) ? d : 0;
                Invalidate();
            }
        }

        public void BeginInit() { }
        public void EndInit() { }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (values.Length == 0) return;
            var g = e.Graphics;
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
            Rectangle area = DrawLegend(g);
            if (type == VtChChartType.VtChChartType2dPie) DrawPie(g, area); else DrawBars(g, area);
        }

        // The legend takes up to a third of the width on the right and returns the plot area.
        private Rectangle DrawLegend(Graphics g)
        {
            int width = Math.Max(60, ClientSize.Width / 3);
            var flags = TextFormatFlags.Left | TextFormatFlags.VerticalCenter | (Legend.TextLayout.WordWrap ? TextFormatFlags.WordBreak : TextFormatFlags.EndEllipsis);
            int lineHeight = Math.Max(Font.Height, 12) + 2;
            int top = Math.Max(4, (ClientSize.Height - lineHeight * values.Length) / 2);
            for (int i = 0; i < values.Length; i++)
            {
                int y = top + i * lineHeight;
                using (var b = new SolidBrush(Palette[i % Palette.Length]))
                    g.FillRectangle(b, ClientSize.Width - width, y + 2, 10, lineHeight - 4);
                TextRenderer.DrawText(g, labels[i] ?? "", Font,
                    new Rectangle(ClientSize.Width - width + 14, y, width - 16, lineHeight), ForeColor, flags);
            }
            return new Rectangle(6, 6, Math.Max(1, ClientSize.Width - width - 12), Math.Max(1, ClientSize.Height - 12));
        }

        private void DrawPie(Graphics g, Rectangle area)
        {
            double total = 0;
            foreach (var v in values) if (v > 0) total += v;
            int d = Math.Min(area.Width, area.Height);
            var r = new Rectangle(area.Left + (area.Width - d) / 2, area.Top + (area.Height - d) / 2, d, d);
            if (total <= 0)
            {
                using (var p = new Pen(Color.Gray)) g.DrawEllipse(p, r);
                return;
            }
            float start = -90;
            for (int i = 0; i < values.Length; i++)
            {
                if (values[i] <= 0) continue;
                float sweep = (float)(values[i] / total * 360.0);
                using (var b = new SolidBrush(Palette[i % Palette.Length])) g.FillPie(b, r, start, sweep);
                start += sweep;
            }
        }

        private void DrawBars(Graphics g, Rectangle area)
        {
            double max = 0;
            foreach (var v in values) max = Math.Max(max, v);
            using (var axis = new Pen(Color.Gray))
            {
                g.DrawLine(axis, area.Left, area.Bottom, area.Right, area.Bottom);
                g.DrawLine(axis, area.Left, area.Top, area.Left, area.Bottom);
            }
            if (max <= 0) return;
            float slot = (float)area.Width / values.Length;
            for (int i = 0; i < values.Length; i++)
            {
                float h = (float)(Math.Max(0, values[i]) / max * (area.Height - 4));
                using (var b = new SolidBrush(Palette[i % Palette.Length]))
                    g.FillRectangle(b, area.Left + i * slot + slot * 0.15f, area.Bottom - h, slot * 0.7f, h);
            }
        }
    }
}
