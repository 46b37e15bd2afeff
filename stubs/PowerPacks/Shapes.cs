// Stand-in for the Visual Basic PowerPacks shapes (Microsoft.VisualBasic.PowerPacks): a
// ShapeContainer control that draws the LineShape and RectangleShape objects added to its
// Shapes and raises a shape's Click when the shape is clicked. Only what the forms' designers use.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks
{
    public enum BackStyle { Transparent = 0, Opaque = 1 }
    public enum FillStyle { Transparent = 0, Solid = 1 }
    public enum FillGradientStyle { None = 0, Horizontal = 1, Vertical = 2, Central = 3 }

    /// <summary>A shape drawn by the ShapeContainer it is added to.</summary>
    public abstract class Shape : Component
    {
        private bool visible = true;
        private Color borderColor = SystemColors.WindowText;
        private int borderWidth = 1;

        public event EventHandler Click;

        public string Name { get; set; }
        public ShapeContainer Parent { get; internal set; }

        public bool Visible { get { return visible; } set { visible = value; Redraw(); } }
        public Color BorderColor { get { return borderColor; } set { borderColor = value; Redraw(); } }
        public int BorderWidth { get { return borderWidth; } set { borderWidth = value; Redraw(); } }

        protected void Redraw() { if (Parent != null) Parent.Invalidate(); }

        internal abstract void Draw(Graphics g);
        internal abstract bool HitTest(Point p);
        internal void OnClick(EventArgs e) { if (Click != null) Click(this, e); }
    }

    public class LineShape : Shape
    {
        private int x1, y1, x2, y2;
        public int X1 { get { return x1; } set { x1 = value; Redraw(); } }
        public int Y1 { get { return y1; } set { y1 = value; Redraw(); } }
        public int X2 { get { return x2; } set { x2 = value; Redraw(); } }
        public int Y2 { get { return y2; } set { y2 = value; Redraw(); } }

        internal override void Draw(Graphics g)
        {
            using (var pen = new Pen(BorderColor, BorderWidth)) g.DrawLine(pen, x1, y1, x2, y2);
        }

        internal override bool HitTest(Point p)
        {
            using (var path = new GraphicsPath())
            using (var pen = new Pen(Color.Black, Math.Max(BorderWidth, 5)))
            {
                path.AddLine(x1, y1, x2, y2);
                return path.IsOutlineVisible(p, pen);
            }
        }
    }

    /// <summary>A rectangle, optionally with rounded corners, filled by BackColor or FillColor.</summary>
    public class RectangleShape : Shape
    {
        private Point location;
        private Size size = new Size(75, 23);
        private Color backColor = SystemColors.Control, fillColor = Color.Black, fillGradientColor = Color.LightGray;
        private BackStyle backStyle;
        private FillStyle fillStyle;
        private FillGradientStyle fillGradientStyle;
        private int cornerRadius;

        public Point Location { get { return location; } set { location = value; Redraw(); } }
        public Size Size { get { return size; } set { size = value; Redraw(); } }
        public Color BackColor { get { return backColor; } set { backColor = value; Redraw(); } }
        public BackStyle BackStyle { get { return backStyle; } set { backStyle = value; Redraw(); } }
        public Color FillColor { get { return fillColor; } set { fillColor = value; Redraw(); } }
        public Color FillGradientColor { get { return fillGradientColor; } set { fillGradientColor = value; Redraw(); } }
        public FillStyle FillStyle { get { return fillStyle; } set { fillStyle = value; Redraw(); } }
        public FillGradientStyle FillGradientStyle { get { return fillGradientStyle; } set { fillGradientStyle = value; Redraw(); } }
        public int CornerRadius { get { return cornerRadius; } set { cornerRadius = value; Redraw(); } }

        private GraphicsPath Outline()
        {
            var r = new Rectangle(location, size);
            var path = new GraphicsPath();
            int d = Math.Min(2 * cornerRadius, Math.Min(r.Width, r.Height));
            if (d <= 0) { path.AddRectangle(r); return path; }
            path.AddArc(r.Left, r.Top, d, d, 180, 90);
            path.AddArc(r.Right - d, r.Top, d, d, 270, 90);
            path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90);
            path.AddArc(r.Left, r.Bottom - d, d, d, 90, 90);
            path.CloseFigure();
            return path;
        }

        internal override void Draw(Graphics g)
        {
            g.SmoothingMode = SmoothingMode.AntiAlias;
            using (var path = Outline())
            {
                if (backStyle == BackStyle.Opaque)
                    using (var b = new SolidBrush(backColor)) g.FillPath(b, path);
                if (fillStyle == FillStyle.Solid)
                {
                    var r = new Rectangle(location, new Size(Math.Max(1, size.Width), Math.Max(1, size.Height)));
                    Brush b = fillGradientStyle == FillGradientStyle.None
                        ? (Brush)new SolidBrush(fillColor)
                        : new LinearGradientBrush(r, fillColor, fillGradientColor,
                            fillGradientStyle == FillGradientStyle.Vertical ? LinearGradientMode.Vertical : LinearGradientMode.Horizontal);
                    using (b) g.FillPath(b, path);
                }
                using (var pen = new Pen(BorderColor, BorderWidth)) g.DrawPath(pen, path);
            }
        }

        internal override bool HitTest(Point p)
        {
            using (var path = Outline()) return path.IsVisible(p);
        }
    }

    public class ShapeCollection
    {
        private readonly ShapeContainer owner;
        private readonly List<Shape> items = new List<Shape>();
        internal ShapeCollection(ShapeContainer owner) { this.owner = owner; }

        public int Count { get { return items.Count; } }
        public Shape this[int index] { get { return items[index]; } }
        internal IList<Shape> Items { get { return items; } }

        public void Add(Shape shape)
        {
            items.Add(shape);
            shape.Parent = owner;
            owner.Invalidate();
        }

        public void AddRange(Shape[] shapes)
        {
            foreach (var s in shapes) Add(s);
        }
    }

    /// <summary>The control that holds and draws the shapes of a form or container.</summary>
    public class ShapeContainer : UserControl
    {
        private readonly ShapeCollection shapes;

        public ShapeContainer()
        {
            shapes = new ShapeCollection(this);
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            BackColor = Color.Transparent;
        }

        public ShapeCollection Shapes { get { return shapes; } }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            foreach (var s in shapes.Items)
                if (s.Visible) s.Draw(e.Graphics);
        }

        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            for (int i = shapes.Items.Count - 1; i >= 0; i--)
            {
                var s = shapes.Items[i];
                if (s.Visible && s.HitTest(e.Location)) { s.OnClick(EventArgs.Empty); return; }
            }
        }
    }
}
