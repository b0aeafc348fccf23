// Stand-in for the esCapture signature control (ProgId esW25COM.esCapture, the control that
// 008_eSign3 declares and 007_AxeSign3 wraps); no pad or COM here. It shows the signature in its
// box; signing happens in its dialog or in the box, with the mouse as the pen.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using eSign3;

namespace Devices
{
    [ProgId("esW25COM.esCapture")]
    [Guid("84C046A7-4370-4D91-8737-87C12F4C63C5")]
    public class esCapture : Ink, IesCapture, IConnectionPointContainer
    {
        readonly ConnectionPoints events = new ConnectionPoints(typeof(_ICaptureEvents));
        Signature signature = new Signature();
        bool signed, crossed, capturing, removeWhiteSpace, enlargementLimited;
        double maxEnlargement = 1.25;
        string hashData, device = Pad.DeviceId;
        string backgroundFile, affirmationText, userInfo, hashFolder, hashWildCard, hashExclude;
        Rectangle backgroundRegion;
        Size signRect = new Size(100, 100);

        public esCapture()
        {
            Inking = false;
            Strokes = signature.Strokes;
            SignDlgCaption = "Signature";
            HashType = HASHINGTYPE.Standard;
            StrokeStarted += (s, e) =>
            {
                if (Strokes.Count == 1)
                    events.Raise<_ICaptureEvents>(sink => sink.OnFirstTouch());
            };
            StrokeEnded += (s, e) => Sign();
            MouseDown += (s, e) => events.Raise<_ICaptureEvents>(sink => sink.MouseDown());
            MouseMove += (s, e) => events.Raise<_ICaptureEvents>(sink => sink.MouseMove());
            MouseUp += (s, e) => events.Raise<_ICaptureEvents>(sink => sink.MouseUp());
            DoubleClick += (s, e) => events.Raise<_ICaptureEvents>(sink => sink.DblClick());
        }

        public new uint BackColor
        {
            get { return (uint)ColorTranslator.ToOle(base.BackColor); }
            set { base.BackColor = ColorTranslator.FromOle((int)value); }
        }

        public new uint ForeColor
        {
            get { return (uint)ColorTranslator.ToOle(base.ForeColor); }
            set { base.ForeColor = ColorTranslator.FromOle((int)value); }
        }

        public string HashData
        {
            get { return hashData; }
            set { hashData = value; }
        }

        public int IsSigned { get { return signed ? 1 : 0; } }
        public _CrossStatus Cross { get; set; }
        public string SignDlgCaption { get; set; }

        public bool ShowSignerName
        {
            get { return signature.ShowName; }
            set { signature.ShowName = value; Invalidate(); }
        }

        public int ImageThickness { get; set; }
        public string ConnectedDevice { get { return Pad.Connected ? device : ""; } }

        public string DisplayName
        {
            get { return signature.DisplayName; }
            set { signature.DisplayName = value; Invalidate(); }
        }

        public int AvailableStartY { get { return 0; } }
        public int AvailableEndY { get { return ClientSize.Height - signature.Lines().Count * Font.Height; } }
        public HASHINGTYPE HashType { get; set; }
        public int SignThickness { set { signature.Thickness = value; Invalidate(); } }
        public bool EnableAntiAliasing { set { signature.AntiAliasing = value; Invalidate(); } }
        public bool EnableWhiteSpaceRemoval { set { removeWhiteSpace = value; Invalidate(); } }
        public bool EnableMaxEnlargementFeature { set { enlargementLimited = value; Invalidate(); } }
        public double MaxEnlargementFactor { set { maxEnlargement = value; Invalidate(); } }

        public void SetSignerDetails(string name, string orgUnit, string orgName, string city, string state, string country, string eMail, string signLocation, string bReserved)
        {
            signature.Signer = new[] { name, orgUnit, orgName, city, state, country, eMail, signLocation, bReserved };
            Invalidate();
        }

        public void SetSignerDetailsEx(string name, string orgUnit, string orgName, string city, string state, string country, string eMail, string signLocation)
        {
            SetSignerDetails(name, orgUnit, orgName, city, state, country, eMail, signLocation, signature.Signer[8]);
        }

        public void GetSignerDetails(ref string name, ref string orgUnit, ref string orgName, ref string city, ref string state, ref string country, ref string eMail, ref string signLocation, ref string bReserved)
        {
            string[] s = signature.Signer;
            name = s[0]; orgUnit = s[1]; orgName = s[2]; city = s[3]; state = s[4]; country = s[5]; eMail = s[6]; signLocation = s[7]; bReserved = s[8];
        }

        public void GetSignerDetailsEx(ref string name, ref string orgUnit, ref string orgName, ref string city, ref string state, ref string country, ref string eMail, ref string signLocation)
        {
            string reserved = null;
            GetSignerDetails(ref name, ref orgUnit, ref orgName, ref city, ref state, ref country, ref eMail, ref signLocation, ref reserved);
        }

        public void SetSignAppearanceOptions(uint penColor, short showName, short showDate, short showLogo, short sReserved, short showLocation, short showLabels)
        {
            SetSignAppearanceOptionsEx(penColor, showName, showDate, showLogo, showLocation, showLabels);
        }

        public void SetSignAppearanceOptionsEx(uint penColor, short showName, short showDate, short showLogo, short showLocation, short showLabels)
        {
            Signature s = signature;
            s.PenColor = penColor;
            s.ShowName = showName != 0; s.ShowDate = showDate != 0; s.ShowLogo = showLogo != 0; s.ShowLocation = showLocation != 0; s.ShowLabels = showLabels != 0;
            PenColor = ColorTranslator.FromOle((int)penColor);
            Invalidate();
        }

        public void GetSignAppearances(out int date, out int location, out int logo, out int name, out int bReserved, out int labels)
        {
            GetSignAppearancesEx(out date, out location, out logo, out name, out labels);
            bReserved = 0;
        }

        public void GetSignAppearancesEx(out int date, out int location, out int logo, out int name, out int labels)
        {
            Signature s = signature;
            date = s.ShowDate ? 1 : 0; location = s.ShowLocation ? 1 : 0; logo = s.ShowLogo ? 1 : 0; name = s.ShowName ? 1 : 0; labels = s.ShowLabels ? 1 : 0;
        }

        public int SetAffirmationText(string text) { affirmationText = text; return 0; }
        public int SetUserInfo(string text) { userInfo = text; return 0; }
        public void SetSignRect(int widthPercent, int heightPercent) { signRect = new Size(widthPercent, heightPercent); }

        public void SetHashInfo(string folderName, string wildCard, string excludeExt)
        {
            hashFolder = folderName; hashWildCard = wildCard; hashExclude = excludeExt;
        }

        public void SetBkImage(string fileName, int leftX, int topY, int rightX, int bottomY)
        {
            backgroundFile = File.Exists(fileName) ? fileName : null;
            backgroundRegion = Rectangle.FromLTRB(leftX, topY, rightX, bottomY);
        }

        public int SetBkImageEx(string fileName, int startX, int startY, int endX, int endY, string folderName)
        {
            SetBkImage(string.IsNullOrEmpty(folderName) ? fileName : folderName + "\\" + fileName, startX, startY, endX, endY);
            return backgroundFile == null ? 1 : 0;
        }

        public ButtonPressed StartSign(ButtonStyle bs, int signDlgReq)
        {
            if (!Pad.Connected)
                return 0;
            ClearSign();
            if (signDlgReq == 0)
            {
                signature.Surface = ClientSize;
                Inking = capturing = true;
                return ButtonPressed.BT_PRESSED_OK;
            }
            var buttons = new List<string>();
            if (bs != ButtonStyle.BT_NONE) buttons.Add("OK");
            if (bs == ButtonStyle.BT_OK_CLEAR || bs == ButtonStyle.BT_OK_CANCEL_CLEAR) buttons.Add("Clear");
            if (bs == ButtonStyle.BT_OK_CANCEL || bs == ButtonStyle.BT_OK_CANCEL_CLEAR) buttons.Add("Cancel");
            return SignInDialog(buttons.ToArray()) == "OK" ? ButtonPressed.BT_PRESSED_OK : ButtonPressed.BT_PRESSED_CANCEL;
        }

        /// <summary>One, two or three buttons with the captions given, separated by commas.</summary>
        public string StartSignEx(BUTTON_TYPE_EX bTypeEx, string captions)
        {
            if (!Pad.Connected)
                return "";
            ClearSign();
            int count = bTypeEx == BUTTON_TYPE_EX.BT_Three ? 3 : bTypeEx >= BUTTON_TYPE_EX.BT_Two_Left ? 2 : 1;
            string[] names = (captions ?? "").Split(',').Select(c => c.Trim()).Concat(new[] { "OK", "Clear", "Cancel" }).Take(count).ToArray();
            return SignInDialog(names) ?? "";
        }

        /// <summary>Signs in the dialog; the caption of the button that ended it (null: closed).</summary>
        string SignInDialog(string[] buttons)
        {
            Size surface = new Size(400 * signRect.Width / 100, 200 * signRect.Height / 100);
            string text = string.Join(Environment.NewLine, new[] { affirmationText, userInfo }.Where(t => !string.IsNullOrEmpty(t)));
            using (var dialog = new SigningDialog(SignDlgCaption, text, surface, backgroundFile, backgroundRegion, buttons))
            {
                dialog.Ink.PenColor = PenColor;
                dialog.ShowDialog(FindForm());
                bool ok = dialog.DialogResult == DialogResult.OK && dialog.Ink.Strokes.Count > 0;
                if (ok)
                {
                    Rectangle region = dialog.Ink.InkRegion.IsEmpty ? new Rectangle(Point.Empty, dialog.Ink.ClientSize) : dialog.Ink.InkRegion;
                    signature.Surface = region.Size;
                    foreach (List<Point> s in dialog.Ink.Strokes)
                        Strokes.Add(s.ConvertAll(p => new Point(p.X - region.X, p.Y - region.Y)));
                    Sign();
                }
                events.Raise<_ICaptureEvents>(sink => sink.SignCompleteStatus(ok ? 1 : 0));
                return dialog.Pressed;
            }
        }

        /// <summary>The ink becomes the signature, bound to the hash data as it is now.</summary>
        void Sign()
        {
            signed = true;
            signature.Signed = DateTime.Now;
            signature.Hashed = ContentHashed();
            signature.Hash = signature.Hashed ? ContentHash() : new byte[16];
            Invalidate();
        }

        bool ContentHashed()
        {
            return HashType != HASHINGTYPE.None && (!string.IsNullOrEmpty(hashData) || HashType == HASHINGTYPE.Custom && hashFolder != null);
        }

        /// <summary>MD5 of the hash data; with custom hashing, the files it names follow it.</summary>
        byte[] ContentHash()
        {
            string content = hashData ?? "";
            if (HashType == HASHINGTYPE.Custom && hashFolder != null)
                foreach (string file in Directory.GetFiles(hashFolder, string.IsNullOrEmpty(hashWildCard) ? "*" : hashWildCard).OrderBy(f => f))
                    if (string.IsNullOrEmpty(hashExclude) || !file.EndsWith(hashExclude, StringComparison.OrdinalIgnoreCase))
                        content += Convert.ToBase64String(File.ReadAllBytes(file));
            return ESutil.MD5(content);
        }

        public short VerifyContents()
        {
            if (!signed || !signature.Hashed)
                return 2;
            bool changed = !ContentHashed() || !ContentHash().SequenceEqual(signature.Hash);
            crossed = changed && Cross == _CrossStatus.SIGN_CROSS_MODIFIED;
            Invalidate();
            return (short)(changed ? 1 : 0);
        }

        public string GetSignData()
        {
            return signed ? signature.Pack() : "";
        }

        public ERROR_TYPE OpenSign(string bstrData)
        {
            if (string.IsNullOrEmpty(bstrData))
                return ERROR_TYPE.eSign_INVALID_SIGNATURE_DATA;
            Signature opened;
            try
            {
                opened = Signature.Unpack(bstrData);
            }
            catch (Exception)
            {
                return ERROR_TYPE.eSign_INVALID_SIGNATURE_DATA;
            }
            ClearSign();
            signature = opened;
            Strokes = opened.Strokes;
            PenColor = ColorTranslator.FromOle((int)opened.PenColor);
            signed = true;
            Invalidate();
            return ERROR_TYPE.eSign_NO_ERROR;
        }

        public void ClearSign()
        {
            ClearInk();
            signed = crossed = capturing = Inking = false;
            signature.Signed = default(DateTime);
            Invalidate();
        }

        Bitmap Image(int width, int height)
        {
            var bitmap = new Bitmap(Math.Max(1, width), Math.Max(1, height));
            using (Graphics g = Graphics.FromImage(bitmap))
            {
                g.Clear(Color.White);
                if (signed)
                    signature.Draw(g, new Rectangle(0, 0, width, height), removeWhiteSpace, enlargementLimited ? maxEnlargement : 0, crossed, ImageThickness);
            }
            return bitmap;
        }

        static ImageFormat Format(FILETYPE type)
        {
            return type == FILETYPE.JPEG ? ImageFormat.Jpeg : type == FILETYPE.GIF ? ImageFormat.Gif : ImageFormat.Bmp;
        }

        void Save(Stream stream, int width, int height, FILETYPE type, int imageQuality)
        {
            using (Bitmap bitmap = Image(width, height))
            {
                if (type != FILETYPE.JPEG)
                {
                    bitmap.Save(stream, Format(type));
                    return;
                }
                ImageCodecInfo jpeg = ImageCodecInfo.GetImageEncoders().First(c => c.FormatID == ImageFormat.Jpeg.Guid);
                var quality = new EncoderParameters(1);
                quality.Param[0] = new EncoderParameter(System.Drawing.Imaging.Encoder.Quality, (long)Math.Max(1, Math.Min(100, imageQuality)));
                bitmap.Save(stream, jpeg, quality);
            }
        }

        public void SaveToFile(string fileName, int nWidth, int nHeight, FILETYPE fileType, int imageQuality, int gifTransparency)
        {
            using (var file = File.Create(fileName))
                Save(file, nWidth, nHeight, fileType, imageQuality);
        }

        public Array GetImageBytes(int nWidth, int nHeight, FILETYPE fileType, int imageQuality, int gifTransparency)
        {
            var bytes = new MemoryStream();
            Save(bytes, nWidth, nHeight, fileType, imageQuality);
            return bytes.ToArray();
        }

        public string GetImageData(int nWidth, int nHeight, FILETYPE fileType, int imageQuality, int gifTransparency)
        {
            return Convert.ToBase64String((byte[])GetImageBytes(nWidth, nHeight, fileType, imageQuality, gifTransparency));
        }

        public int GenerateImageFromBase64(string imageStr, string filePath)
        {
            try
            {
                File.WriteAllBytes(filePath, Convert.FromBase64String(imageStr));
                return 0;
            }
            catch (Exception)
            {
                return 1;
            }
        }

        public void GenerateImageFromBinary(ref Array imageData, string fileName)
        {
            File.WriteAllBytes(fileName, (byte[])imageData);
        }

        public void setePadDevice(string classID)
        {
            for (int i = 0; i < Pad.Known.GetLength(0); i++)
                if (string.Equals(Pad.Known[i, 0], (classID ?? "").Trim(), StringComparison.OrdinalIgnoreCase))
                    device = Pad.Known[i, 0];
        }

        /// <summary>Each known pad as its device-class id and name.</summary>
        public Array GetDevices()
        {
            if (!Pad.Connected)
                return new string[0];
            return Enumerable.Range(0, Pad.Known.GetLength(0)).Select(i => Pad.Known[i, 0] + " " + Pad.Known[i, 1]).ToArray();
        }

        public void CloseConnection()
        {
            capturing = Inking = false;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (capturing)
            {
                base.OnPaint(e);
                return;
            }
            e.Graphics.Clear(base.BackColor);
            if (signed)
                signature.Draw(e.Graphics, ClientRectangle, removeWhiteSpace, enlargementLimited ? maxEnlargement : 0, crossed);
        }

        void IConnectionPointContainer.EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            events.EnumConnectionPoints(out ppEnum);
        }

        void IConnectionPointContainer.FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            events.FindConnectionPoint(ref riid, out ppCP);
        }
    }
}
