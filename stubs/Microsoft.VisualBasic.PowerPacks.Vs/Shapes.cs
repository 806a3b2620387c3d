// Stand-in for the Visual Basic Power Packs shapes (assembly Microsoft.VisualBasic.PowerPacks.Vs), which
// are not to be had here. 015's consoles and order windows put separator lines (LineShape) and status
// dots (OvalShape) on a ShapeContainer. Shape coordinates are relative to the container's location, as
// there. The container is a Control that covers only the box of its visible shapes, so that it hides
// none of the form's other controls, and draws the shapes in it.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks
{
    public abstract class Shape : Component
    {
        private bool _visible = true;
        private Color _borderColor = SystemColors.ControlText;
        private Color _backColor = SystemColors.Control;

        public string Name { get; set; }
        public ShapeContainer Parent { get; internal set; }

        public bool Visible
        {
            get => _visible;
            set { _visible = value; Changed(); }
        }

        public Color BorderColor
        {
            get => _borderColor;
            set { _borderColor = value; Changed(); }
        }

        /// <summary>Kept for the designer code; as with a transparent back style, a shape's inside is not filled.</summary>
        public Color BackColor
        {
            get => _backColor;
            set { _backColor = value; Changed(); }
        }

        public int BorderWidth { get; set; } = 1;

        protected void Changed() => Parent?.Relayout();

        /// <summary>The box that the shape covers, in container coordinates.</summary>
        internal abstract Rectangle Bounds { get; }

        internal abstract void Draw(Graphics g);
    }

    public class LineShape : Shape
    {
        private int _x1, _y1, _x2, _y2;

        public LineShape() { }

        public LineShape(int x1, int y1, int x2, int y2)
        {
            _x1 = x1; _y1 = y1; _x2 = x2; _y2 = y2;
        }

        public int X1 { get => _x1; set { _x1 = value; Changed(); } }
        public int Y1 { get => _y1; set { _y1 = value; Changed(); } }
        public int X2 { get => _x2; set { _x2 = value; Changed(); } }
        public int Y2 { get => _y2; set { _y2 = value; Changed(); } }

        internal override Rectangle Bounds
        {
            get
            {
                int w = Math.Max(1, BorderWidth);
                return Rectangle.FromLTRB(Math.Min(_x1, _x2), Math.Min(_y1, _y2), Math.Max(_x1, _x2) + w, Math.Max(_y1, _y2) + w);
            }
        }

        internal override void Draw(Graphics g)
        {
            using (var pen = new Pen(BorderColor, Math.Max(1, BorderWidth)))
                g.DrawLine(pen, _x1, _y1, _x2, _y2);
        }
    }

    public class OvalShape : Shape
    {
        private readonly Rectangle _box = new Rectangle(0, 0, 75, 23);

        internal override Rectangle Bounds => new Rectangle(_box.X, _box.Y, _box.Width + 1, _box.Height + 1);

        internal override void Draw(Graphics g)
        {
            using (var pen = new Pen(BorderColor, Math.Max(1, BorderWidth)))
                g.DrawEllipse(pen, _box);
        }
    }

    public class ShapeCollection : Collection<Shape>
    {
        private readonly ShapeContainer _owner;

        internal ShapeCollection(ShapeContainer owner) { _owner = owner; }

        public void AddRange(Shape[] shapes)
        {
            foreach (Shape s in shapes) Add(s);
        }

        protected override void InsertItem(int index, Shape item)
        {
            item.Parent = _owner;
            base.InsertItem(index, item);
            _owner.Relayout();
        }

        protected override void RemoveItem(int index)
        {
            this[index].Parent = null;
            base.RemoveItem(index);
            _owner.Relayout();
        }
    }

    public class ShapeContainer : Control
    {
        private Point _origin;
        private Rectangle _covered;
        private bool _placing;

        public ShapeContainer()
        {
            Shapes = new ShapeCollection(this);
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint, true);
            BackColor = Color.Transparent;
            TabStop = false;
        }

        public ShapeCollection Shapes { get; }

        /// <summary>Location set from outside is the origin of the shapes' coordinates; the size follows the shapes.</summary>
        protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified)
        {
            if (_placing || Shapes == null)
            {
                base.SetBoundsCore(x, y, width, height, specified);
                return;
            }
            if ((specified & BoundsSpecified.X) != 0) _origin.X = x;
            if ((specified & BoundsSpecified.Y) != 0) _origin.Y = y;
            Relayout();
        }

        internal void Relayout()
        {
            Rectangle r = Rectangle.Empty;
            foreach (Shape s in Shapes)
                if (s.Visible) r = r.IsEmpty ? s.Bounds : Rectangle.Union(r, s.Bounds);
            _covered = r;
            _placing = true;
            try { SetBounds(_origin.X + r.X, _origin.Y + r.Y, r.Width, r.Height); }
            finally { _placing = false; }
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            e.Graphics.TranslateTransform(-_covered.X, -_covered.Y);
            foreach (Shape s in Shapes)
                if (s.Visible) s.Draw(e.Graphics);
        }
    }
}
