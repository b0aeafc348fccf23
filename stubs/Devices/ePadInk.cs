// Stand-in for the ePadInk pad control (CLSID 153F3497-..., the control that 005_EPADINKCTRLLib
// declares and 013_AxEPADINKCTRLLib wraps); no pad or COM here. It drives the pad window: bitmaps,
// hot spots, ink and text screens, and raises the pad's events as the mouse taps and writes.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using EPADINKCTRLLib;

namespace Devices
{
    [Guid("153F3497-03A4-4DAB-B2BB-FAB40DB66FFC")]
    public class ePadInk : ConnectionPoints, IPad
    {
        static readonly Size ScreenSize = new Size(320, 240);
        static readonly string[] FontNames = { "Arial", "Courier New", "Microsoft Sans Serif", "Tahoma", "Times New Roman", "Verdana" };
        static readonly float[] FontSizes = { 12, 16, 22 };
        const int ButtonHeight = 26, Close = -1;
        /// <summary>The buttons of each ButtonType, and the event id a tap on each reports.</summary>
        static readonly string[][] ButtonsOfType =
        {
            new[] { "OK" }, new[] { "OK", "Cancel" }, new[] { "OK", "Clear" }, new[] { "OK", "Cancel", "Clear" },
            new[] { "Yes", "No" }, new[] { "Yes", "No", "Cancel" }, new[] { "Next" }, new[] { "Prev", "Next" },
            new[] { "Prev", "Next", "Clear" }, new[] { "Accept", "Decline" }, new string[0], new[] { "Done", "OK" },
        };
        static readonly string[] EventIds = { "", "OK", "Cancel", "Clear", "Yes", "No", "Next", "Prev", "Accept", "Decline", "Done" };

        readonly List<KeyValuePair<Rectangle, int>> hotSpots = new List<KeyValuePair<Rectangle, int>>();
        PadWindow pad;
        int screenId;
        Point down;
        short penWidth = 1;
        _TextAlignment alignment;
        FontNameS fontName;
        bool closeButton;

        public ePadInk() : base(typeof(_IPadEvents))
        {
        }

        public int OpenConnection()
        {
            // No device is sought: the connection succeeds unless the EPAD_CONNECTED environment
            // variable is 0, and what opens is the shared on-screen pad window rather than
            // hardware.
            if (!Pad.Connected)
                return 0;
            if (pad == null)
            {
                pad = PadWindow.Get(ScreenSize);
                pad.Clear(System.Drawing.Color.White);
                pad.Screen.ClearInk();
                pad.Screen.MouseDown += PenDown;
                pad.Screen.MouseUp += PenUp;
                pad.Screen.PenMoved += PenMoved;
                pad.Screen.Paint += DrawHotSpots;
            }
            pad.Screen.PenWidth = penWidth;
            pad.Show();
            return 1;
        }

        public void CloseConnection()
        {
            if (pad == null)
                return;
            pad.Screen.MouseDown -= PenDown;
            pad.Screen.MouseUp -= PenUp;
            pad.Screen.PenMoved -= PenMoved;
            pad.Screen.Paint -= DrawHotSpots;
            pad.Hide();
            pad = null;
        }

        void PenDown(object sender, MouseEventArgs e)
        {
            down = e.Location;
        }

        void PenUp(object sender, MouseEventArgs e)
        {
            Tapped(e.Location);
        }

        void PenMoved(object sender, MouseEventArgs e)
        {
            // The event reaches advised sinks through ConnectionPoints.Raise, not COM, and the
            // mouse stands in for the pen, so every argument but the position and the tick count
            // is a fixed value whatever the pen does.
            Raise<_IPadEvents>(sink => sink.OnPenMove(e.X, e.Y, 512, 1, 0, 0, Environment.TickCount));
        }

        /// <summary>The program's bitmaps would show where to tap: the hot spots are outlined.</summary>
        void DrawHotSpots(object sender, PaintEventArgs e)
        {
            using (var outline = new System.Drawing.Pen(System.Drawing.Color.Silver) { DashStyle = System.Drawing.Drawing2D.DashStyle.Dot })
                foreach (KeyValuePair<Rectangle, int> spot in hotSpots)
                    e.Graphics.DrawRectangle(outline, spot.Key);
        }

        void Tapped(Point up)
        {
            foreach (KeyValuePair<Rectangle, int> spot in hotSpots.ToList())
                if (spot.Key.Contains(down) && spot.Key.Contains(up))
                {
                    if (spot.Value == Close)
                    {
                        CloseConnection();
                        return;
                    }
                    if (pad.Buttons.ContainsKey("Clear") && spot.Key == pad.Buttons["Clear"])
                        pad.Screen.ClearInk();
                    Raise<_IPadEvents>(sink => sink.OnHandleData(up.X, up.Y, screenId, spot.Value));
                    return;
                }
        }

        public State Light
        {
            set { Window().Light = value != State.S_OFF; }
        }

        public short PenWidth
        {
            get { return penWidth; }
            set { penWidth = value; Window().Screen.PenWidth = value; }
        }

        public _TextAlignment TextAlignment { set { alignment = value; } }
        public FontNameS FontName { get { return fontName; } set { fontName = value; } }
        public int ShowCloseButton { set { closeButton = value != 0; } }

        /// <summary>The pad window, opened or not.</summary>
        PadWindow Window()
        {
            return pad ?? PadWindow.Get(ScreenSize);
        }

        public void SetBitmap(string bstrPath, int Layer, int ScreenID)
        {
            using (var file = File.OpenRead(Pad.LocalPath(bstrPath)))
            using (Image image = Image.FromStream(file))
                Window().Draw(g => g.DrawImage(image, 0, 0, image.Width, image.Height));
            screenId = ScreenID;
        }

        public void SetInkRgn(int LeftX, int TopY, int RightX, int BottomY)
        {
            Rectangle region = Rectangle.FromLTRB(LeftX, TopY, RightX, BottomY);
            Window().Screen.InkRegion = region;
            Window().Screen.Inking = region.Width > 0 && region.Height > 0;
        }

        public void Clear(int Layer, int Color)
        {
            if (Layer == 0)
                Window().Screen.ClearInk();
            else
                Window().Clear(Color == 0 ? System.Drawing.Color.White : ColorTranslator.FromOle(Color));
        }

        public void SetEventRect(int LeftX, int TopY, int RightX, int BottomY, int EventID)
        {
            hotSpots.Add(new KeyValuePair<Rectangle, int>(Rectangle.FromLTRB(LeftX, TopY, RightX, BottomY), EventID));
            Window().Screen.Invalidate();
        }

        public void ClearEventRects()
        {
            hotSpots.Clear();
            Window().Screen.Invalidate();
        }

        /// <summary>Writes a BMP of the ink (of the ink region, or the whole screen) at that size.</summary>
        public void GetImage(string bstrPath, int Width, int Height)
        {
            Ink ink = Window().Screen;
            Rectangle source = ink.Inking ? ink.InkRegion : new Rectangle(Point.Empty, ScreenSize);
            using (var bitmap = new Bitmap(Math.Max(1, Width), Math.Max(1, Height)))
            {
                using (Graphics g = Graphics.FromImage(bitmap))
                using (var pen = new System.Drawing.Pen(System.Drawing.Color.Black, penWidth))
                {
                    g.Clear(System.Drawing.Color.White);
                    float sx = (float)Width / source.Width, sy = (float)Height / source.Height;
                    Ink.DrawStrokes(g, ink.Strokes, pen, p => new PointF((p.X - source.X) * sx, (p.Y - source.Y) * sy));
                }
                using (var file = File.Create(bstrPath))
                    bitmap.Save(file, ImageFormat.Bmp);
            }
        }

        /// <summary>
        /// A screen of wrapped text in the size, font and alignment set, the buttons of the type
        /// along its foot, and for ST_INPUT an ink area between the two.
        /// </summary>
        public int CreateScreen(ScreenType stype, ButtonType btype, string disptext, FontSize fsize, int ScreenID)
        {
            PadWindow window = Window();
            window.Clear(System.Drawing.Color.White);
            window.Screen.ClearInk();
            hotSpots.Clear();
            screenId = ScreenID;
            window.ScreenText = disptext;
            string[] buttons = ButtonsOfType[(int)btype];
            int foot = buttons.Length > 0 ? ScreenSize.Height - ButtonHeight - 4 : ScreenSize.Height;
            using (var font = new Font(FontNames[(int)fontName], FontSizes[(int)fsize], GraphicsUnit.Pixel))
            using (var buttonFont = new Font(FontNames[(int)fontName], 12, GraphicsUnit.Pixel))
                window.Draw(g =>
                {
                    var text = new Rectangle(4, 4, ScreenSize.Width - 8, foot - 8);
                    if (stype == ScreenType.ST_INPUT)
                    {
                        int high = (int)Math.Ceiling(g.MeasureString(disptext ?? "", font, text.Width).Height);
                        text.Height = Math.Min(text.Height / 2, high);
                        var area = Rectangle.FromLTRB(4, text.Bottom + 4, ScreenSize.Width - 4, foot - 4);
                        g.DrawRectangle(Pens.Gray, area);
                        SetInkRgn(area.Left, area.Top, area.Right, area.Bottom);
                    }
                    else
                        SetInkRgn(0, 0, 0, 0);
                    var format = new StringFormat { LineAlignment = alignment == _TextAlignment.VERTICAL_CENTER ? StringAlignment.Center : StringAlignment.Near };
                    g.DrawString(disptext ?? "", font, Brushes.Black, text, format);
                    int width = 70, gap = (ScreenSize.Width - buttons.Length * width) / (buttons.Length + 1);
                    for (int i = 0; i < buttons.Length; i++)
                    {
                        var place = new Rectangle(gap + i * (width + gap), foot, width, ButtonHeight);
                        window.DrawButton(g, buttons[i], place, buttonFont, System.Drawing.Color.White, System.Drawing.Color.Black);
                        SetEventRect(place.Left, place.Top, place.Right, place.Bottom, Array.IndexOf(EventIds, buttons[i]));
                    }
                    if (closeButton)
                    {
                        var place = new Rectangle(ScreenSize.Width - 18, 2, 16, 16);
                        window.DrawButton(g, "X", place, buttonFont, System.Drawing.Color.White, System.Drawing.Color.Black);
                        hotSpots.Insert(0, new KeyValuePair<Rectangle, int>(place, Close));
                    }
                });
            return 1;
        }
    }
}
