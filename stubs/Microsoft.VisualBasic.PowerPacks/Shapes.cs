// Stand-in for the Visual Basic Power Packs shapes (Microsoft.VisualBasic.PowerPacks.Shape, LineShape,
// RectangleShape, BackStyle, FillStyle), written from how Lab100's answer graph and classroom lasso use
// them: a shape lives in a ShapeContainer, which draws it, and a rectangle raises Click when clicked.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace Microsoft.VisualBasic.PowerPacks
{
    public enum BackStyle
    {
        Transparent = 0,
        Opaque = 1
    }

    /// <summary>Solid fills with FillColor; any other value leaves the inside unfilled.</summary>
    public enum FillStyle
    {
        Solid = 0,
        Transparent = 1
    }

    public abstract class Shape : Component
    {
        private ShapeContainer parent;
        private bool visible = true;
        private Color borderColor = SystemColors.WindowText;
        private DashStyle borderStyle = DashStyle.Solid;

        public event EventHandler Click;

        public string Name { get; set; }

        /// <summary>The container that draws this shape; setting it moves the shape there.</summary>
        public ShapeContainer Parent
        {
            get => parent;
            set
            {
                if (ReferenceEquals(parent, value)) return;
                parent?.Shapes.Remove(this);
                parent = value;
                value?.Shapes.Add(this);
            }
        }

        public bool Visible { get => visible; set { visible = value; Invalidate(); } }

        public Color BorderColor { get => borderColor; set { borderColor = value; Invalidate(); } }

        public DashStyle BorderStyle { get => borderStyle; set { borderStyle = value; Invalidate(); } }

        /// <summary>Draws this shape above the others of its container.</summary>
        public void BringToFront()
        {
            parent?.Shapes.MoveToEnd(this);
            Invalidate();
        }

        protected void Invalidate() => parent?.Invalidate();

        protected Pen BorderPen() => new Pen(borderColor) { DashStyle = borderStyle };

        internal abstract void Draw(Graphics g);

        internal virtual bool HitTest(Point p) => false;

        internal void OnClick(EventArgs e) => Click?.Invoke(this, e);

        protected override void Dispose(bool disposing)
        {
            if (disposing) Parent = null;
            base.Dispose(disposing);
        }
    }

    public class LineShape : Shape
    {
        private int x1, y1, x2, y2;

        public int X1 { get => x1; set { x1 = value; Invalidate(); } }
        public int Y1 { get => y1; set { y1 = value; Invalidate(); } }
        public int X2 { get => x2; set { x2 = value; Invalidate(); } }
        public int Y2 { get => y2; set { y2 = value; Invalidate(); } }

        internal override void Draw(Graphics g)
        {
            using (Pen pen = BorderPen()) g.DrawLine(pen, x1, y1, x2, y2);
        }
    }

    public class RectangleShape : Shape
    {
        private Rectangle bounds = new Rectangle(0, 0, 75, 23);
        private Color backColor = SystemColors.Control;
        private BackStyle backStyle = BackStyle.Transparent;
        private Color fillColor = Color.Black;
        private FillStyle fillStyle = FillStyle.Transparent;

        public int Left { get => bounds.X; set { bounds.X = value; Invalidate(); } }
        public int Top { get => bounds.Y; set { bounds.Y = value; Invalidate(); } }
        public int Width { get => bounds.Width; set { bounds.Width = value; Invalidate(); } }
        public int Height { get => bounds.Height; set { bounds.Height = value; Invalidate(); } }
        public Point Location { get => bounds.Location; set { bounds.Location = value; Invalidate(); } }
        public Size Size { get => bounds.Size; set { bounds.Size = value; Invalidate(); } }

        public Color BackColor { get => backColor; set { backColor = value; Invalidate(); } }
        public BackStyle BackStyle { get => backStyle; set { backStyle = value; Invalidate(); } }
        public Color FillColor { get => fillColor; set { fillColor = value; Invalidate(); } }
        public FillStyle FillStyle { get => fillStyle; set { fillStyle = value; Invalidate(); } }

        /// <summary>Redraws the shape (painting is never held back here).</summary>
        public void ResumePaint(bool performPaint)
        {
            if (performPaint) Invalidate();
        }

        internal override void Draw(Graphics g)
        {
            if (bounds.Width <= 0 || bounds.Height <= 0) return;
            if (backStyle == BackStyle.Opaque)
                using (Brush b = new SolidBrush(backColor)) g.FillRectangle(b, bounds);
            if (fillStyle == FillStyle.Solid)
                using (Brush b = new SolidBrush(fillColor)) g.FillRectangle(b, bounds);
            using (Pen pen = BorderPen()) g.DrawRectangle(pen, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1);
        }

        internal override bool HitTest(Point p) => Visible && bounds.Contains(p);
    }
}
