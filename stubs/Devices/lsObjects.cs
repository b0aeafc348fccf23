// Stand-ins for the ePad LS control's own objects that programs create with new (lsColorClass,
// lsWidgetClass, lsBitmapClass: COM classes of the control, which cannot be created here), under
// their full names. A bitmap acts on the pad whose collection it was added to.
using System;
using System.Drawing;
using System.IO;
using Devices;

namespace ePadLSActiveXLib
{
    public class lsColorClass : lsColor
    {
        public byte Red { get; set; }
        public byte Green { get; set; }
        public byte Blue { get; set; }

        /// <summary>0x00BBGGRR.</summary>
        public int RGB
        {
            get { return Red | Green << 8 | Blue << 16; }
            set { Red = (byte)value; Green = (byte)(value >> 8); Blue = (byte)(value >> 16); }
        }

        internal Color Color
        {
            get { return Color.FromArgb(Red, Green, Blue); }
        }
    }

    public class lsWidgetClass : lsWidget
    {
        public lsColor BGColor { get; set; } = new lsColorClass { RGB = 0xFFFFFF };
        public lsColor FontColor { get; set; } = new lsColorClass();
        public string Text { get; set; }
        public short Height { get; set; }
        public short Width { get; set; }
        public short Left { get; set; }
        public short Top { get; set; }
        public byte FontSize { get; set; } = 10;
        public lsWidgetType Type { get; set; } = lsWidgetType.lswidgButton;
        public bool Checked { get; set; }
    }

    public class lsBitmapClass : lsBitmap
    {
        Bitmap image;
        internal ePadLS Pad;
        internal Point Place;

        public string ImagePath { get; set; }

        /// <summary>The picture, read from ImagePath (a Windows path or not) at its first use.</summary>
        internal Bitmap Image
        {
            get
            {
                if (image == null)
                    using (var file = File.OpenRead(Devices.Pad.LocalPath(ImagePath)))
                    using (var read = new Bitmap(file))
                        image = new Bitmap(read);
                return image;
            }
        }

        public void Show()
        {
            Pad?.Show(this);
        }

        public void Hide()
        {
            Pad?.Hide(this);
        }

        public void DrawLine(lsColor LineColor, byte Width, short xStart, short yStart, short xEnd, short yEnd)
        {
            lock (this)
                using (Graphics g = Graphics.FromImage(Image))
                using (var pen = new Pen(((lsColorClass)LineColor).Color, Width))
                    g.DrawLine(pen, xStart, yStart, xEnd, yEnd);
            Pad?.Redraw();
        }

        public void Move(short Top, short Left)
        {
            Place = new Point(Left, Top);
            Pad?.Redraw();
        }
    }
}
