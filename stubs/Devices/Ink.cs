// The mouse as the pen: a surface of the stand-ins that collects strokes and draws them.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Devices
{
    public class Ink : Control
    {
        List<Point> stroke;

        public Ink()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint, true);
            BackColor = Color.White;
            Inking = true;
        }

        /// <summary>The strokes, in this control's coordinates.</summary>
        public List<List<Point>> Strokes { get; set; } = new List<List<Point>>();

        /// <summary>Whether the pen inks; where it does (empty: everywhere).</summary>
        public bool Inking { get; set; }
        public Rectangle InkRegion { get; set; }

        public Color PenColor { get; set; } = Color.Black;
        public float PenWidth { get; set; } = 2;

        public event EventHandler StrokeStarted;
        public event EventHandler StrokeEnded;
        public event MouseEventHandler PenMoved;

        bool Inks(Point p)
        {
            return Inking && (InkRegion.IsEmpty || InkRegion.Contains(p));
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (e.Button != MouseButtons.Left || !Inks(e.Location))
                return;
            stroke = new List<Point> { e.Location };
            Strokes.Add(stroke);
            StrokeStarted?.Invoke(this, EventArgs.Empty);
            PenMoved?.Invoke(this, e);
            Invalidate();
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (stroke == null || !Inks(e.Location))
                return;
            stroke.Add(e.Location);
            PenMoved?.Invoke(this, e);
            Invalidate();
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (stroke == null)
                return;
            stroke = null;
            StrokeEnded?.Invoke(this, EventArgs.Empty);
        }

        public void ClearInk()
        {
            Strokes.Clear();
            stroke = null;
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (Inking && !InkRegion.IsEmpty)
                e.Graphics.DrawRectangle(Pens.Silver, InkRegion);
            using (var pen = new Pen(PenColor, PenWidth) { StartCap = LineCap.Round, EndCap = LineCap.Round, LineJoin = LineJoin.Round })
                DrawStrokes(e.Graphics, Strokes, pen, p => p);
        }

        /// <summary>Draws strokes, each point mapped by map.</summary>
        public static void DrawStrokes(Graphics g, IEnumerable<List<Point>> strokes, Pen pen, Func<Point, PointF> map)
        {
            foreach (List<Point> s in strokes)
            {
                if (s.Count == 1)
                {
                    PointF p = map(s[0]);
                    g.FillEllipse(new SolidBrush(pen.Color), p.X - pen.Width / 2, p.Y - pen.Width / 2, pen.Width, pen.Width);
                }
                else if (s.Count > 1)
                    g.DrawLines(pen, s.ConvertAll(p => map(p)).ToArray());
            }
        }
    }
}
