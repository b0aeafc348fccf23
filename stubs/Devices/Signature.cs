// The esCapture stand-in's signature: the ink, who signed and how it is shown, the hash it is
// bound to, and the sign data that carries all of it (the format 017_eSWebSign reads).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Linq;

namespace Devices
{
    public class Signature
    {
        /// <summary>Name, org. unit, org. name, city, state, country, e-mail, location, reserved.</summary>
        public string[] Signer = new string[9];
        public string DisplayName;
        public List<List<Point>> Strokes = new List<List<Point>>();
        /// <summary>The size of the surface the strokes were written on.</summary>
        public Size Surface = new Size(400, 200);
        public uint PenColor;
        public bool ShowName = true, ShowDate = true, ShowLogo = true, ShowLocation, ShowLabels;
        public bool AntiAliasing = true;
        public int Thickness = 2;
        public DateTime Signed;
        /// <summary>Whether hash data was given at signing, and the MD5 of it.</summary>
        public bool Hashed;
        public byte[] Hash = new byte[16];

        const byte Version = 1;
        const int HashedAt = 48, HashAt = 49, VersionAt = 81, PayloadAt = 82;

        /// <summary>The lines of text shown under the ink, as the appearance options say.</summary>
        public List<string> Lines()
        {
            var lines = new List<string>();
            string name = string.IsNullOrEmpty(DisplayName) ? Signer[0] : DisplayName;
            if (ShowName && !string.IsNullOrEmpty(name))
                lines.Add((ShowLabels ? "Name: " : "") + name);
            if (ShowDate && Signed != default(DateTime))
                lines.Add((ShowLabels ? "Date: " : "") + Signed.ToString("yyyy-MM-dd HH:mm"));
            if (ShowLocation && !string.IsNullOrEmpty(Signer[7]))
                lines.Add((ShowLabels ? "Location: " : "") + Signer[7]);
            return lines;
        }

        /// <summary>
        /// Draws the signature into area: the ink above its lines of text. With white space
        /// removed, the ink's own bounds fill the room (enlarged at most maxEnlargement times, where
        /// that is above 0); otherwise the whole writing surface does.
        /// </summary>
        public void Draw(Graphics g, Rectangle area, bool removeWhiteSpace, double maxEnlargement, bool crossed, int penWidth = 0)
        {
            List<string> lines = Lines();
            using (var font = new Font(FontFamily.GenericSansSerif, 7f))
            {
                int lineHeight = font.Height;
                var room = new Rectangle(area.X, area.Y, area.Width, Math.Max(1, area.Height - lines.Count * lineHeight));
                for (int i = 0; i < lines.Count; i++)
                    g.DrawString(lines[i], font, Brushes.Black, area.X + 2, room.Bottom + i * lineHeight);
                if (ShowLogo)
                    using (var logo = new Pen(Color.SteelBlue, 1.5f))
                        g.DrawLines(logo, new[] { new Point(area.Right - 14, area.Y + 7), new Point(area.Right - 10, area.Y + 11), new Point(area.Right - 3, area.Y + 2) });
                DrawInk(g, room, removeWhiteSpace, maxEnlargement, penWidth);
            }
            if (crossed)
                using (var cross = new Pen(Color.Red, 2))
                {
                    g.DrawLine(cross, area.Left, area.Top, area.Right, area.Bottom);
                    g.DrawLine(cross, area.Left, area.Bottom, area.Right, area.Top);
                }
        }

        void DrawInk(Graphics g, Rectangle room, bool removeWhiteSpace, double maxEnlargement, int penWidth)
        {
            List<Point> all = Strokes.SelectMany(s => s).ToList();
            if (all.Count == 0)
                return;
            RectangleF source = new RectangleF(0, 0, Surface.Width, Surface.Height);
            float fit = Math.Min(room.Width / source.Width, room.Height / source.Height);
            float scale = fit;
            if (removeWhiteSpace)
            {
                source = RectangleF.FromLTRB(all.Min(p => p.X) - 2, all.Min(p => p.Y) - 2, all.Max(p => p.X) + 2, all.Max(p => p.Y) + 2);
                scale = Math.Min(room.Width / source.Width, room.Height / source.Height);
                if (maxEnlargement > 0)
                    scale = Math.Min(scale, (float)(fit * maxEnlargement));
            }
            float x = room.X + (room.Width - source.Width * scale) / 2, y = room.Y + (room.Height - source.Height * scale) / 2;
            g.SmoothingMode = AntiAliasing ? SmoothingMode.AntiAlias : SmoothingMode.None;
            float width = penWidth > 0 ? penWidth : AntiAliasing ? 2 : Math.Max(1, Thickness);
            using (var pen = new Pen(ColorTranslator.FromOle((int)PenColor), width) { StartCap = LineCap.Round, EndCap = LineCap.Round, LineJoin = LineJoin.Round })
                Ink.DrawStrokes(g, Strokes, pen, p => new PointF(x + (p.X - source.X) * scale, y + (p.Y - source.Y) * scale));
        }

        /// <summary>
        /// The sign data: Base64 of the pack, enciphered in 8-byte blocks by ESutil. Byte 81 is the
        /// version, 49..64 the MD5 of the hash data, 48 whether there was any, 0..3 the length of
        /// the rest, which from byte 82 holds what redraws the signature.
        /// </summary>
        public string Pack()
        {
            var payload = new MemoryStream();
            using (var w = new BinaryWriter(payload))
            {
                foreach (string s in Signer)
                    w.Write(s ?? "");
                w.Write(DisplayName ?? "");
                w.Write(Surface.Width);
                w.Write(Surface.Height);
                w.Write(Strokes.Count);
                foreach (List<Point> s in Strokes)
                {
                    w.Write(s.Count);
                    foreach (Point p in s)
                    {
                        w.Write((short)p.X);
                        w.Write((short)p.Y);
                    }
                }
                w.Write(PenColor);
                foreach (bool b in new[] { ShowName, ShowDate, ShowLogo, ShowLocation, ShowLabels, AntiAliasing })
                    w.Write(b);
                w.Write(Thickness);
                w.Write(Signed.Ticks);
            }
            byte[] rest = payload.ToArray();
            byte[] pack = new byte[(PayloadAt + rest.Length + 7) / 8 * 8];
            BitConverter.GetBytes(rest.Length).CopyTo(pack, 0);
            pack[HashedAt] = (byte)(Hashed ? 1 : 0);
            Hash.CopyTo(pack, HashAt);
            pack[VersionAt] = Version;
            rest.CopyTo(pack, PayloadAt);
            ESutil.Cipher(pack, true);
            return Convert.ToBase64String(pack);
        }

        /// <summary>The signature the sign data carries; throws where it carries none.</summary>
        public static Signature Unpack(string data)
        {
            byte[] pack = Convert.FromBase64String(data);
            if (pack.Length < PayloadAt || pack.Length % 8 != 0)
                throw new InvalidDataException("Not sign data");
            ESutil.Cipher(pack, false);
            int length = BitConverter.ToInt32(pack, 0);
            if (pack[VersionAt] != Version || length < 0 || PayloadAt + length > pack.Length)
                throw new InvalidDataException("Not sign data of this version");
            var sig = new Signature { Hashed = pack[HashedAt] == 1, Hash = pack.Skip(HashAt).Take(16).ToArray() };
            using (var r = new BinaryReader(new MemoryStream(pack, PayloadAt, length)))
            {
                for (int i = 0; i < sig.Signer.Length; i++)
                    sig.Signer[i] = r.ReadString();
                sig.DisplayName = r.ReadString();
                sig.Surface = new Size(r.ReadInt32(), r.ReadInt32());
                for (int n = r.ReadInt32(); n > 0; n--)
                {
                    var s = new List<Point>();
                    for (int m = r.ReadInt32(); m > 0; m--)
                        s.Add(new Point(r.ReadInt16(), r.ReadInt16()));
                    sig.Strokes.Add(s);
                }
                sig.PenColor = r.ReadUInt32();
                sig.ShowName = r.ReadBoolean();
                sig.ShowDate = r.ReadBoolean();
                sig.ShowLogo = r.ReadBoolean();
                sig.ShowLocation = r.ReadBoolean();
                sig.ShowLabels = r.ReadBoolean();
                sig.AntiAliasing = r.ReadBoolean();
                sig.Thickness = r.ReadInt32();
                sig.Signed = new DateTime(r.ReadInt64());
            }
            return sig;
        }
    }
}
