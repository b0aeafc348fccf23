// Stand-in for the pad's own screen: the one small window, "ePad (stand-in)", that shows what the
// program sends the pad (bitmaps, text screens with their buttons, widgets, ink). The mouse on it
// is the pen.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Devices
{
    public class PadWindow : Form
    {
        static PadWindow window;
        public readonly Ink Screen = new Ink { Name = "Screen", Inking = false };
        readonly Panel light = new Panel { Name = "Light", Height = 8, Dock = DockStyle.Bottom, BackColor = Color.DimGray };
        Bitmap picture;

        /// <summary>The text of the screen shown, and where each of its buttons is, by caption.</summary>
        public string ScreenText { get; set; }
        public readonly Dictionary<string, Rectangle> Buttons = new Dictionary<string, Rectangle>();

        /// <summary>The pad window, its screen of that size.</summary>
        public static PadWindow Get(Size size)
        {
            if (window == null || window.IsDisposed)
                window = new PadWindow();
            if (window.picture == null || window.picture.Size != size)
            {
                window.picture = new Bitmap(size.Width, size.Height);
                window.Screen.BackgroundImage = window.picture;
                window.Screen.Size = size;
                window.ClientSize = new Size(size.Width, size.Height + window.light.Height);
                window.Clear(Color.White);
            }
            return window;
        }

        PadWindow()
        {
            Text = "ePad (stand-in)";
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.Manual;
            Location = new Point(900, 40);
            Screen.BackgroundImageLayout = ImageLayout.None;
            Controls.Add(Screen);
            Controls.Add(light);
        }

        public bool Light
        {
            get { return light.BackColor == Color.DodgerBlue; }
            set { light.BackColor = value ? Color.DodgerBlue : Color.DimGray; }
        }

        /// <summary>Draws on what the screen shows; the screen is redrawn after.</summary>
        public void Draw(Action<Graphics> draw)
        {
            using (Graphics g = Graphics.FromImage(picture))
            {
                g.SmoothingMode = SmoothingMode.AntiAlias;
                draw(g);
            }
            Screen.Invalidate();
        }

        /// <summary>Wipes what the screen shows: no picture, text or buttons.</summary>
        public void Clear(Color color)
        {
            Buttons.Clear();
            ScreenText = null;
            Draw(g => g.Clear(color));
        }

        /// <summary>Draws a button and notes where it is.</summary>
        public void DrawButton(Graphics g, string caption, Rectangle place, Font font, Color back, Color fore)
        {
            using (var brush = new SolidBrush(back))
                g.FillRectangle(brush, place);
            g.DrawRectangle(Pens.Black, place);
            using (var brush = new SolidBrush(fore))
                g.DrawString(caption, font, brush, place, new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center });
            Buttons[caption] = place;
        }

        /// <summary>The pad is closed by its program, not by its window.</summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            if (e.CloseReason == CloseReason.UserClosing)
            {
                e.Cancel = true;
                Hide();
            }
            base.OnFormClosing(e);
        }
    }
}
