using System;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Devices;

namespace Support
{
    /// <summary>The mouse as the pen: strokes and taps on a control, as its mouse events.</summary>
    public static class Stylus
    {
        static void Mouse(Control control, string handler, Point p)
        {
            typeof(Control).GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(control, new object[] { new MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0) });
        }

        public static void Stroke(Control control, params Point[] points)
        {
            Mouse(control, "OnMouseDown", points[0]);
            foreach (Point p in points)
                Mouse(control, "OnMouseMove", p);
            Mouse(control, "OnMouseUp", points[points.Length - 1]);
        }

        public static void DoubleClick(Control control)
        {
            typeof(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(control, new object[] { EventArgs.Empty });
        }

        public static void Tap(Control control, int x, int y)
        {
            Stroke(control, new Point(x, y));
        }

        /// <summary>A signature-like stroke across the control's middle.</summary>
        public static void Scribble(Control control)
        {
            int w = control.ClientSize.Width, h = control.ClientSize.Height;
            Stroke(control, new Point(w / 5, h / 2), new Point(w * 2 / 5, h / 3), new Point(w * 3 / 5, h * 2 / 3), new Point(w * 4 / 5, h / 2));
        }

        /// <summary>The pad window the stand-in pads show.</summary>
        public static PadWindow Pad
        {
            get { return Application.OpenForms.OfType<PadWindow>().Single(); }
        }

        /// <summary>Taps the pad screen's button of that caption.</summary>
        public static void TapPad(string caption)
        {
            Rectangle button = Pad.Buttons[caption];
            Tap(Pad.Screen, button.X + button.Width / 2, button.Y + button.Height / 2);
        }

        /// <summary>Writes across the pad's ink region.</summary>
        public static void WriteOnPad()
        {
            Rectangle r = Pad.Screen.InkRegion;
            Stroke(Pad.Screen, new Point(r.Left + 10, r.Top + 10), new Point(r.Left + r.Width / 2, r.Bottom - 10), new Point(r.Right - 10, r.Top + 10));
        }

        /// <summary>The control of that name inside the form.</summary>
        public static Control Find(Control form, string name)
        {
            return form.Controls.Find(name, true)[0];
        }

        /// <summary>Answers a signing window: writes in its ink area, then presses the button named.</summary>
        public static void Sign(Form dialog, string button = "OK")
        {
            Scribble(Find(dialog, "Ink"));
            Desktop.Press(dialog, button);
        }
    }
}
