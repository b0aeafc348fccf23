// Stand-in for the ePad LS pad control (CLSID 10CDAC68-..., the control that 015_ePadLSActiveXLib
// declares and 001_AxePadLSActiveXLib wraps); no pad or COM here. It drives the pad window
// (320 x 234): bitmaps, widgets, the on-pad keyboard and number pad, and the ink region, and
// raises the control's events, on the UI thread, as the mouse taps and writes.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Net;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using ePadLSActiveXLib;

namespace Devices
{
    [Guid("10CDAC68-97C4-4DDD-9140-E1FAB97B31FA")]
    public class ePadLS : ConnectionPoints, _DePadLSActiveX
    {
        static readonly Size ScreenSize = new Size(320, 234);
        readonly BitmapCollection bitmaps;
        readonly WidgetSet widgets;
        readonly InkRegionSettings ink = new InkRegionSettings();
        readonly Entry keyboard, pinpad;
        PadWindow pad;
        lsBitmapClass shown;
        Entry entry;
        int sequence;

        public ePadLS() : base(typeof(_DePadLSActiveXEvents))
        {
            bitmaps = new BitmapCollection(this);
            widgets = new WidgetSet(this);
            keyboard = new Entry(this, false);
            pinpad = new Entry(this, true);
        }

        public lsBitmapCollection Bitmaps { get { return bitmaps; } set { } }
        public lsInkRegion InkRegion { get { return ink; } set { } }
        public lsKeyboard KeyboardWidget { get { return keyboard; } set { } }
        public lsPinpad PinpadWidget { get { return pinpad; } set { } }
        public lsWidgetContainer WidgetContainer { get { return widgets; } set { } }
        public lsEncryptionType CurrentEncryptionMode { get; set; }
        public lsDataRange DataRange { get; set; }
        public lsDataRate DataRateIndex { get; set; } = lsDataRate.lsRate100;
        public lsEncryptionType EncryptionType { get; set; }
        public lsDisplay PadDisplay { get; set; }
        public bool PressureEnabled { get; set; }
        public string SerialNumber { get; set; }
        public lsTouchscreenType TouchscreenType { get; set; } = lsTouchscreenType.lsTSUnknown;
        public string FWVersion { get; set; }
        public lsOpMode Mode { get; set; } = lsOpMode.lsOpReady;
        public string PICFWVersion { get; set; }
        public lsUserFonts UserFonts { get; set; }
        public IEFSF IEFSF { get; set; }

        public short GetNumDevices()
        {
            // In this stub the count comes only from the EPAD_CONNECTED variable, by way of
            // Pad.Connected, and is never more than 1, whereas the real control counts the pads
            // that are attached.
            return (short)(Pad.Connected ? 1 : 0);
        }

        public bool OpenDevice(short DeviceNumber, bool ShowInk, bool ExclusiveOpen)
        {
            if (!Pad.Connected || DeviceNumber != 0)
                return false;
            if (pad == null)
            {
                pad = PadWindow.Get(ScreenSize);
                pad.Screen.ClearInk();
                pad.Screen.MouseDown += PenDown;
                pad.Screen.MouseMove += PenMoved;
                pad.Screen.MouseUp += PenUp;
            }
            ink.Enabled = ShowInk;
            SendSettings(false);
            pad.Show();
            Redraw();
            return true;
        }

        public void CloseDevice()
        {
            if (pad == null)
                return;
            pad.Screen.MouseDown -= PenDown;
            pad.Screen.MouseMove -= PenMoved;
            pad.Screen.MouseUp -= PenUp;
            pad.Hide();
            pad = null;
        }

        public bool ResetDevice()
        {
            RestoreDefaultSettings(lsResetCode.lsdefInkRegion, false);
            return pad != null;
        }

        public void RestoreDefaultSettings(lsResetCode ResetCode, bool Persistent)
        {
            ink.Left = ink.Top = 0;
            ink.Width = (short)ScreenSize.Width;
            ink.Height = (short)ScreenSize.Height;
            SendSettings(Persistent);
        }

        /// <summary>Applies the ink region: where the pen inks, and whether its trail shows.</summary>
        public void SendSettings(bool Persistent)
        {
            OnScreen(() =>
            {
                pad.Screen.InkRegion = ink.Region;
                pad.Screen.Inking = ink.Enabled && ink.ShowInkTrails;
                if (!pad.Screen.Inking)
                    pad.Screen.ClearInk();
            });
        }

        /// <summary>Runs on the pad window's thread, whichever thread asks; nothing with no pad.</summary>
        void OnScreen(Action action)
        {
            PadWindow window = pad;
            if (window == null || window.IsDisposed)
                return;
            if (window.InvokeRequired)
                window.BeginInvoke(action);
            else
                action();
        }

        internal void Show(lsBitmapClass bitmap)
        {
            shown = bitmap;
            Redraw();
        }

        internal void Hide(lsBitmapClass bitmap)
        {
            if (shown == bitmap)
                shown = null;
            Redraw();
        }

        /// <summary>Draws the screen: the bitmap shown, the widgets, and the keyboard or number pad.</summary>
        internal void Redraw()
        {
            OnScreen(() =>
            {
                pad.Clear(Color.White);
                pad.Draw(g =>
                {
                    lsBitmapClass bitmap = shown ?? bitmaps.Default;
                    if (bitmap != null)
                        lock (bitmap)
                            g.DrawImage(bitmap.Image, new Rectangle(bitmap.Place, ScreenSize));
                    foreach (KeyValuePair<byte, lsWidget> w in widgets.All)
                        DrawWidget(g, w.Value);
                    entry?.Draw(g, pad);
                });
            });
        }

        void DrawWidget(Graphics g, lsWidget w)
        {
            var place = new Rectangle(w.Left, w.Top, w.Width, w.Height);
            Color back = ((lsColorClass)w.BGColor).Color, fore = ((lsColorClass)w.FontColor).Color;
            using (var font = new Font(FontFamily.GenericSansSerif, Math.Max((byte)6, w.FontSize)))
            using (var brush = new SolidBrush(fore))
            {
                switch (w.Type)
                {
                    case lsWidgetType.lswidgButton:
                        pad.DrawButton(g, w.Text ?? "", place, font, back, fore);
                        break;
                    case lsWidgetType.lswidgRadioButton:
                    case lsWidgetType.lswidgCheckBox:
                        using (var fill = new SolidBrush(back))
                            g.FillRectangle(fill, place);
                        var mark = new Rectangle(place.X + 2, place.Y + (place.Height - 12) / 2, 12, 12);
                        if (w.Type == lsWidgetType.lswidgRadioButton)
                        {
                            g.DrawEllipse(Pens.Black, mark);
                            if (w.Checked)
                                g.FillEllipse(brush, Rectangle.Inflate(mark, -3, -3));
                        }
                        else
                        {
                            g.DrawRectangle(Pens.Black, mark);
                            if (w.Checked)
                                g.FillRectangle(brush, Rectangle.Inflate(mark, -3, -3));
                        }
                        g.DrawString(w.Text ?? "", font, brush, new RectangleF(place.X + 18, place.Y, place.Width - 18, place.Height), new StringFormat { LineAlignment = StringAlignment.Center });
                        pad.Buttons[w.Text ?? ""] = place;
                        break;
                    default:
                        using (var fill = new SolidBrush(back))
                            g.FillRectangle(fill, place);
                        string html = w.Text ?? "";
                        string text = WebUtility.HtmlDecode(Regex.Replace(Regex.Replace(html, @"<\s*(br|/p|/h\d|/div)\s*/?\s*>", "\n", RegexOptions.IgnoreCase), "<[^>]*>", "")).Trim();
                        bool centred = html.IndexOf("<center", StringComparison.OrdinalIgnoreCase) >= 0;
                        g.DrawString(text, font, brush, place, new StringFormat { Alignment = centred ? StringAlignment.Center : StringAlignment.Near });
                        pad.ScreenText = pad.ScreenText == null ? text : pad.ScreenText + "\n" + text;
                        break;
                }
            }
        }

        void PenDown(object sender, MouseEventArgs e)
        {
            PenMoved(sender, e);
        }

        /// <summary>Pen in the enabled ink region sends its data.</summary>
        void PenMoved(object sender, MouseEventArgs e)
        {
            // This stub sends every sample with the fixed values 512 and 1 in two of its arguments
            // and never reads PressureEnabled, whereas a real pad's samples come from the pen on
            // its surface.
            if (e.Button == MouseButtons.Left && ink.Enabled && ink.Region.Contains(e.Location))
                Raise<_DePadLSActiveXEvents>(sink => sink.FirePadData(e.X, e.Y, 512, 1, Environment.TickCount, ++sequence));
        }

        /// <summary>A tap: a key of the keyboard or number pad, or else the widget under the pen.</summary>
        void PenUp(object sender, MouseEventArgs e)
        {
            if (entry != null)
            {
                entry.Tap(e.Location);
                return;
            }
            foreach (KeyValuePair<byte, lsWidget> w in widgets.All.Reverse())
            {
                lsWidget widget = w.Value;
                if (!new Rectangle(widget.Left, widget.Top, widget.Width, widget.Height).Contains(e.Location))
                    continue;
                short id = w.Key;
                if (widget.Type == lsWidgetType.lswidgButton)
                    Raise<_DePadLSActiveXEvents>(sink => sink.WidgetPress(id));
                else if (widget.Type == lsWidgetType.lswidgRadioButton)
                {
                    foreach (lsWidget other in widgets.All.Select(o => o.Value).Where(o => o.Type == lsWidgetType.lswidgRadioButton))
                        other.Checked = other == widget;
                    Redraw();
                    Raise<_DePadLSActiveXEvents>(sink => sink.WidgetCheck(id, true));
                }
                else if (widget.Type == lsWidgetType.lswidgCheckBox)
                {
                    widget.Checked = !widget.Checked;
                    Redraw();
                    Raise<_DePadLSActiveXEvents>(sink => sink.WidgetCheck(id, widget.Checked));
                }
                return;
            }
        }

        /// <summary>The pad's bitmaps, at positions from 1: each Add takes the lowest free one.</summary>
        class BitmapCollection : lsBitmapCollection
        {
            readonly ePadLS owner;
            readonly SortedDictionary<byte, lsBitmapClass> all = new SortedDictionary<byte, lsBitmapClass>();
            public lsBitmapClass Default;

            public BitmapCollection(ePadLS owner)
            {
                this.owner = owner;
            }

            public lsBitmap this[byte position] { get { return all[position]; } }

            public byte Add(lsBitmap bitmap)
            {
                byte position = 1;
                while (all.ContainsKey(position))
                    position++;
                var pictured = (lsBitmapClass)bitmap;
                pictured.Pad = owner;
                all[position] = pictured;
                return position;
            }

            public void Delete(byte bitmapID)
            {
                lsBitmapClass bitmap;
                if (all.TryGetValue(bitmapID, out bitmap))
                {
                    all.Remove(bitmapID);
                    owner.Hide(bitmap);
                }
            }

            /// <summary>The picture the pad shows while no bitmap is shown.</summary>
            public void LoadDefault(string ImagePath)
            {
                Default = new lsBitmapClass { ImagePath = ImagePath };
                owner.Redraw();
            }
        }

        /// <summary>The widgets on the pad; Add gives ids 1, 2, 3..., from 1 again after Destroy.</summary>
        class WidgetSet : lsWidgetContainer, lsWidgetCollection
        {
            readonly ePadLS owner;
            readonly SortedDictionary<byte, lsWidget> all = new SortedDictionary<byte, lsWidget>();
            byte last;

            public WidgetSet(ePadLS owner)
            {
                this.owner = owner;
            }

            public IEnumerable<KeyValuePair<byte, lsWidget>> All { get { return all.ToList(); } }
            public lsWidgetCollection Widgets { get { return this; } }

            public void Create()
            {
                owner.Redraw();
            }

            public void Destroy()
            {
                all.Clear();
                last = 0;
                owner.Redraw();
            }

            public byte Add(lsWidget widget)
            {
                all[++last] = widget;
                owner.Redraw();
                return last;
            }

            public void Delete(byte widgetID)
            {
                all.Remove(widgetID);
                owner.Redraw();
            }
        }

        class InkRegionSettings : lsInkRegion
        {
            public bool Enabled { get; set; }
            public bool ShowInkTrails { get; set; }
            public short Left { get; set; }
            public short Top { get; set; }
            public short Width { get; set; } = (short)ScreenSize.Width;
            public short Height { get; set; } = (short)ScreenSize.Height;

            public Rectangle Region
            {
                get { return new Rectangle(Left, Top, Width, Height); }
            }

            public void Clear()
            {
                Left = Top = Width = Height = 0;
            }
        }

        /// <summary>
        /// The keyboard or number pad drawn on the pad: the caption, what is typed (at most
        /// MaxLength), the keys, the accept button and Cancel; either ends it with its output.
        /// </summary>
        class Entry : lsKeyboard, lsPinpad
        {
            static readonly string[] KeyboardKeys = { "1234567890", "qwertyuiop", "asdfghjkl@", "zxcvbnm._-" };
            static readonly string[] PinpadKeys = { "123", "456", "789", "0" };
            const string Back = "<-";
            readonly ePadLS owner;
            readonly bool numbers;
            readonly Dictionary<string, Rectangle> keys = new Dictionary<string, Rectangle>();
            string typed = "";

            public Entry(ePadLS owner, bool numbers)
            {
                this.owner = owner;
                this.numbers = numbers;
            }

            public string Caption { get; set; }
            public string AcceptButtonCaption { get; set; } = "OK";
            public short MaxLength { get; set; } = 255;

            public lsResult Show(bool Asynchronous)
            {
                if (owner.pad == null)
                    return lsResult.lsresINVALID_HANDLE;
                typed = "";
                owner.entry = this;
                owner.Redraw();
                return lsResult.lsresOK;
            }

            public void Draw(Graphics g, PadWindow pad)
            {
                keys.Clear();
                using (var font = new Font(FontFamily.GenericSansSerif, 9))
                {
                    g.DrawString(Caption ?? "", font, Brushes.Black, 4, 2);
                    g.DrawRectangle(Pens.Black, 4, 20, ScreenSize.Width - 8, 20);
                    g.DrawString(typed, font, Brushes.Black, 6, 23);
                    string[] rows = numbers ? PinpadKeys : KeyboardKeys;
                    int size = numbers ? 40 : 30;
                    for (int r = 0; r < rows.Length; r++)
                        for (int c = 0; c < rows[r].Length; c++)
                            keys[rows[r][c].ToString()] = new Rectangle(4 + c * (size + 1), 46 + r * 32, size, 30);
                    int x = numbers ? 4 + 40 + 1 : 4;
                    keys[Back] = new Rectangle(numbers ? x : 4, numbers ? 46 + 3 * 32 : 46 + 4 * 32, 60, 30);
                    keys[AcceptButtonCaption ?? "OK"] = new Rectangle(ScreenSize.Width - 134, ScreenSize.Height - 34, 64, 30);
                    keys["Cancel"] = new Rectangle(ScreenSize.Width - 68, ScreenSize.Height - 34, 64, 30);
                    foreach (KeyValuePair<string, Rectangle> key in keys)
                        pad.DrawButton(g, key.Key, key.Value, font, Color.WhiteSmoke, Color.Black);
                }
            }

            public void Tap(Point p)
            {
                string key = keys.Where(k => k.Value.Contains(p)).Select(k => k.Key).FirstOrDefault();
                if (key == null)
                    return;
                if (key == (AcceptButtonCaption ?? "OK") || key == "Cancel")
                {
                    owner.entry = null;
                    owner.Redraw();
                    string output = typed;
                    bool accepted = key != "Cancel";
                    if (numbers)
                        owner.Raise<_DePadLSActiveXEvents>(sink => sink.PinpadOutput(output, accepted));
                    else
                        owner.Raise<_DePadLSActiveXEvents>(sink => sink.KeyboardOutput(output, accepted));
                    return;
                }
                if (key == Back)
                    typed = typed.Length > 0 ? typed.Substring(0, typed.Length - 1) : "";
                else if (typed.Length < MaxLength)
                    typed += key;
                owner.Redraw();
            }
        }
    }
}
