// Stand-in for MRG.Controls.UI.LoadingCircle: a control that draws a ring of spokes and, while
// Active, turns it at RotationSpeed milliseconds a step.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace MRG.Controls.UI
{
    public class LoadingCircle : Control
    {
        /// <summary>
        /// This stub has only the MacOSX and Custom presets. The published LoadingCircle also
        /// offers Firefox and IE7 presets, and each of those sets its own radii, spoke count and
        /// thickness.
        /// </summary>
        public enum StylePresets { MacOSX, Custom }

        private readonly Timer timer = new Timer();
        private int step;
        private bool active;
        private StylePresets preset = StylePresets.Custom;

        public LoadingCircle()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint | ControlStyles.SupportsTransparentBackColor, true);
            Color = Color.DarkGray;
            InnerCircleRadius = 8; OuterCircleRadius = 10; NumberSpoke = 10; SpokeThickness = 4; RotationSpeed = 80;
            timer.Tick += (s, e) => { step = (step + 1) % Math.Max(1, NumberSpoke); Invalidate(); };
        }

        public Color Color { get; set; }
        public int InnerCircleRadius { get; set; }
        public int OuterCircleRadius { get; set; }
        public int NumberSpoke { get; set; }
        public int SpokeThickness { get; set; }
        public int RotationSpeed { get { return timer.Interval; } set { if (value > 0) timer.Interval = value; } }

        public bool Active
        {
            get { return active; }
            set { active = value; timer.Enabled = value; Invalidate(); }
        }

        /// <summary>Sets the ring's radii, spoke count and thickness to a known style.</summary>
        public StylePresets StylePreset
        {
            get { return preset; }
            set
            {
                preset = value;
                switch (value)
                {
                    case StylePresets.MacOSX: InnerCircleRadius = 5; OuterCircleRadius = 11; NumberSpoke = 12; SpokeThickness = 2; break;
                }
                Invalidate();
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (NumberSpoke <= 0) return;
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias;
            var center = new PointF(Width / 2f, Height / 2f);
            for (int i = 0; i < NumberSpoke; i++)
            {
                // The spoke at the current step is darkest; the others fade behind it.
                int age = (step - i + NumberSpoke) % NumberSpoke;
                int alpha = active ? 255 - age * 200 / NumberSpoke : 60;
                double angle = 2 * Math.PI * i / NumberSpoke;
                var p1 = new PointF(center.X + (float)(InnerCircleRadius * Math.Cos(angle)), center.Y + (float)(InnerCircleRadius * Math.Sin(angle)));
                var p2 = new PointF(center.X + (float)(OuterCircleRadius * Math.Cos(angle)), center.Y + (float)(OuterCircleRadius * Math.Sin(angle)));
                using (var pen = new Pen(Color.FromArgb(Math.Max(0, Math.Min(255, alpha)), Color), SpokeThickness) { StartCap = LineCap.Round, EndCap = LineCap.Round })
                    e.Graphics.DrawLine(pen, p1, p2);
            }
        }

        protected override void Dispose(bool disposing) { if (disposing) timer.Dispose(); base.Dispose(disposing); }
    }
}
