/*
 * Drives the hotel check-in form from start to finish through a simulated pad, and checks the
 * form's radio buttons, picture boxes, output bitmaps and signature capture. Each test shows a
 * fresh form, then taps and strokes on the pad window's screen at fixed coordinates. Tap and
 * WriteAndNext send mouse events through Stylus to the open PadWindow, and AnswerAllWithYes chains
 * them. xUnit creates a new instance for each test, so the constructor and Dispose bracket every
 * test. Dispose also clears EPAD_CONNECTED, so an unplugged setting does not carry into later
 * tests.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using AxeSign3;
using Devices;
using ePadInk_HotelApp_CSharp;
using Support;
using Xunit;

namespace CSharpTests
{
    public class HotelAppTests : IDisposable
    {
        /// <summary>
        /// Fixed pad-screen points tapped for each answer; the tests rely on each point landing on
        /// the matching pad button.
        /// </summary>
        static readonly Point Yes = new Point(107, 169), No = new Point(204, 169), Traditional = new Point(150, 68),
            Continental = new Point(150, 154), Next = new Point(266, 221);
        readonly frmMain form = new frmMain();

        public HotelAppTests()
        {
            form.Show();
        }

        public void Dispose()
        {
            form.Close();
            form.Dispose();
            Environment.SetEnvironmentVariable("EPAD_CONNECTED", null);
        }

        T Get<T>(string name) where T : Control
        {
            return (T)Stylus.Find(form, name);
        }

        /// <summary>
        /// Looked up again on every access through Stylus.Pad, which calls Single on the open
        /// PadWindow forms, so it throws when none or more than one is open.
        /// </summary>
        static PadWindow Pad
        {
            get { return Stylus.Pad; }
        }

        static void Tap(Point p)
        {
            Stylus.Tap(Pad.Screen, p.X, p.Y);
        }

        static void WriteAndNext()
        {
            // The stroke goes down at (40,60), moves through (120,150) and lifts at (200,70),
            // which puts ink in the answer before Next submits it.
            Stylus.Stroke(Pad.Screen, new Point(40, 60), new Point(120, 150), new Point(200, 70));
            Tap(Next);
        }

        string Output(string file)
        {
            return Path.Combine(Application.StartupPath, file);
        }

        /// <summary>Yes, Traditional, Yes, then the three written answers; the last Next opens the signing window.</summary>
        void AnswerAllWithYes()
        {
            Tap(Yes);
            Tap(Traditional);
            Tap(Yes);
            WriteAndNext();
            WriteAndNext();
            // The third Next opens a modal signing window, so it runs inside Desktop.Run. Run's
            // timer hands that window to Stylus.Sign, which scribbles in its Ink control and
            // presses OK; without this, the call would block on the dialog.
            Desktop.Run(WriteAndNext, dialog => Stylus.Sign(dialog));
        }

        [Fact]
        public void YesAnswersRunTheWholeQuestionnaireToASignature()
        {
            Assert.True(Pad.Visible);
            Assert.False(Get<Button>("btnReset").Enabled);
            AnswerAllWithYes();
            Assert.True(Get<RadioButton>("rdoQues1Yes").Checked);
            Assert.True(Get<RadioButton>("rdoQues1Trad").Checked);
            Assert.True(Get<RadioButton>("rdoQues2Yes").Checked);
            foreach (string box in new[] { "pbPaper", "pbNationality", "pbCarReg" })
                Assert.NotNull(Get<PictureBox>(box).Image);
            // More than 20 dark pixels (brightness below 0.5) shows that the stroke reached the
            // stored picture, so a blank image fails here.
            Assert.True(Pixels.Count((Bitmap)Get<PictureBox>("pbPaper").Image) > 20, "no ink in the picture");
            Assert.True(File.Exists(Output("paper.bmp")));
            Assert.False(Pad.Visible);
            Assert.Equal(1, Get<AxesCapture>("esCapture1").IsSigned);
            Assert.True(Get<Button>("btnReset").Enabled);
        }

        [Fact]
        public void NoAnswersSkipTheBreakfastTypeAndThePaper()
        {
            Tap(No);
            Assert.True(Get<RadioButton>("rdoQues1No").Checked);
            Tap(Continental);
            // Tapping Continental after answering No must leave the breakfast type unselected.
            Assert.False(Get<RadioButton>("rdoQues1Cont").Checked);
            Tap(No);
            Assert.True(Get<RadioButton>("rdoQues2No").Checked);
            WriteAndNext();
            Assert.Null(Get<PictureBox>("pbPaper").Image);
            Assert.NotNull(Get<PictureBox>("pbNationality").Image);
        }

        [Fact]
        public void ContinentalIsTheOtherBreakfast()
        {
            Tap(Yes);
            Tap(Continental);
            Assert.True(Get<RadioButton>("rdoQues1Cont").Checked);
            Assert.False(Get<RadioButton>("rdoQues1Trad").Checked);
        }

        int InkOfSignature()
        {
            // The signature is saved to a temp file as a 176x88 BMP and its dark pixels are
            // counted; the using block disposes the Bitmap.
            string file = Path.GetTempFileName();
            Get<AxesCapture>("esCapture1").SaveToFile(file, 176, 88, eSign3.FILETYPE.BMP);
            using (var image = new Bitmap(file))
                return Pixels.Count(image);
        }

        [Fact]
        public void ThicknessIsAppliedOnlyWithoutAntiAliasing()
        {
            var thickness = Get<NumericUpDown>("txtThickness");
            Assert.False(thickness.Enabled);
            Get<RadioButton>("rdoThickness").Checked = true;
            Assert.True(thickness.Enabled);
            thickness.Value = 9;
            AnswerAllWithYes();
            int thick = InkOfSignature();
            Get<Button>("btnReset").PerformClick();
            Get<RadioButton>("rdoAlias").Checked = true;
            Assert.False(thickness.Enabled);
            AnswerAllWithYes();
            // The thickness-9 signature must have more than twice the dark pixels of the
            // anti-aliased one: for example, 900 against 400 passes, and 700 against 400 fails.
            Assert.True(thick > 2 * InkOfSignature(), "thickness 9 draws no thicker than anti-aliasing");
        }

        [Fact]
        public void RestartAfterTheFlowClearsEverythingAndAsksQ1Again()
        {
            AnswerAllWithYes();
            Get<Button>("btnReset").PerformClick();
            Assert.False(Get<RadioButton>("rdoQues1Yes").Checked);
            Assert.Null(Get<PictureBox>("pbPaper").Image);
            // Reset also deletes the answer bitmaps written in the startup folder.
            Assert.False(File.Exists(Output("paper.bmp")));
            Assert.False(File.Exists(Output("Q4.bmp")));
            Assert.Equal(0, Get<AxesCapture>("esCapture1").IsSigned);
            Assert.True(Pad.Visible);
            Assert.False(Get<Button>("btnReset").Enabled);
            Tap(Yes);
            Assert.True(Get<RadioButton>("rdoQues1Yes").Checked);
        }

        [Fact]
        public void ClosingDeletesTheAnswersAndTurnsThePadOff()
        {
            Tap(Yes);
            Tap(Traditional);
            Tap(Yes);
            WriteAndNext();
            Assert.True(File.Exists(Output("paper.bmp")));
            form.Close();
            Assert.False(File.Exists(Output("paper.bmp")));
            Assert.False(Pad.Light);
            Assert.False(Pad.Visible);
        }

        [Fact]
        public void WithNoPadRestartStaysEnabledToRetry()
        {
            // The fixture form is closed first, so any PadWindow present belongs to the unplugged
            // form; Dispose clears the "0" set below.
            form.Close();
            Environment.SetEnvironmentVariable("EPAD_CONNECTED", "0");
            using (var unplugged = new frmMain())
            {
                unplugged.Show();
                var restart = (Button)Stylus.Find(unplugged, "btnReset");
                Assert.True(restart.Enabled);
                restart.PerformClick();
                Assert.True(restart.Enabled);
                // OpenForms is checked directly because Pad would throw when no PadWindow is open.
                Assert.DoesNotContain(Application.OpenForms.OfType<PadWindow>(), p => p.Visible);
            }
        }
    }
}
