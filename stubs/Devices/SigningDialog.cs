// The esCapture stand-in's signing window: the mouse is the pen, the buttons are the ones the
// program asks for.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Devices
{
    public class SigningDialog : Form
    {
        public readonly Ink Ink = new Ink { Name = "Ink" };
        Image background;

        /// <summary>
        /// buttons: the caption of each button; a button named "Clear" wipes the ink, "Cancel" ends
        /// without a signature, any other ends it. Pressed is the caption of the one that did.
        /// </summary>
        public SigningDialog(string caption, string text, Size surface, string backgroundFile, Rectangle inkRegion, params string[] buttons)
        {
            Text = caption;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterScreen;
            int top = 8;
            if (!string.IsNullOrEmpty(text))
            {
                var label = new Label { Text = text, Location = new Point(8, top), Size = new Size(surface.Width, 40) };
                Controls.Add(label);
                top += 44;
            }
            if (backgroundFile != null)
            {
                background = Image.FromFile(Pad.LocalPath(backgroundFile));
                surface = background.Size;
                Ink.InkRegion = inkRegion;
                Ink.Paint += (s, e) => e.Graphics.DrawImage(background, 0, 0, background.Width, background.Height);
            }
            Ink.Location = new Point(8, top);
            Ink.Size = surface;
            Controls.Add(Ink);
            int left = 8;
            foreach (string b in buttons)
            {
                var button = new Button { Text = b, Name = b, Location = new Point(left, Ink.Bottom + 8), Size = new Size(80, 26) };
                button.Click += (s, e) =>
                {
                    if (b == "Clear")
                    {
                        Ink.ClearInk();
                        return;
                    }
                    Pressed = b;
                    DialogResult = b == "Cancel" ? DialogResult.Cancel : DialogResult.OK;
                };
                Controls.Add(button);
                left += 88;
            }
            ClientSize = new Size(Math.Max(surface.Width, left) + 16, Ink.Bottom + 42);
        }

        public string Pressed { get; private set; }

        protected override void Dispose(bool disposing)
        {
            if (disposing && background != null)
                background.Dispose();
            base.Dispose(disposing);
        }
    }
}
