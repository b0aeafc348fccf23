/*
 * Drives the financial demo form through its three demos by clicking its radio buttons and tapping
 * captions on the pad reached through Stylus, then checks the pad's screen text, the message label
 * on the form and the survey results saved on disk. Each test shows its own form in the
 * constructor and closes it in Dispose, which also clears EPAD_CONNECTED so the no-pad test cannot
 * carry over to the others. The tests run one at a time because the assembly disables
 * parallelization, and they rely on that since they share Stylus.Pad, the environment variable and
 * the results folder.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using FinancialDemo;
using Support;
using Xunit;

namespace CSharpTests
{
    public class FinancialDemoTests : IDisposable
    {
        /// <summary>
        /// xUnit builds a new instance of the class for each test, so every test starts with a form
        /// of its own.
        /// </summary>
        readonly frmFinancialDemo form = new frmFinancialDemo();

        public FinancialDemoTests()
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
            // The control is found by name and cast, so a control of another type throws
            // InvalidCastException here.
            return (T)Stylus.Find(form, name);
        }

        string PcMessage
        {
            get { return Get<Label>("lblContactMessage").Text; }
        }

        void Start(string demo)
        {
            Get<RadioButton>(demo).PerformClick();
        }

        static void Tap(string caption)
        {
            // Each tap is followed by Desktop.Settle so that the next tap or assertion sees its
            // effect; the coordinate taps below call it themselves where they need it.
            Stylus.TapPad(caption);
            Desktop.Settle();
        }

        [Fact]
        public void LoadShowsTheMenuFromTheXmlAndOpensThePad()
        {
            // The expected captions are listed in the same order as the radio names, so each radio
            // is checked against its own caption.
            Assert.Equal(new[] { "Marketing Slicks", "One to One Marketing", "Customer Survey" },
                new[] { "radioSlicks", "radioOne2One", "radioSurvey" }.Select(r => Get<RadioButton>(r).Text));
            Assert.True(Stylus.Pad.Visible);
        }

        [Fact]
        public void TouchingThePadDuringTheSlidesAsksTheQuestionThenGoesOnToTheOffer()
        {
            Start("radioSlicks");
            Desktop.Settle();
            // Before the touch the pad shows no text; the touch at 160,100 on the pad screen
            // during the slides is what brings up the question.
            Assert.Null(Stylus.Pad.ScreenText);
            Stylus.Tap(Stylus.Pad.Screen, 160, 100);
            Desktop.Settle();
            Assert.StartsWith("Would you like to hear about an offer", Stylus.Pad.ScreenText);
            Tap("Yes, please");
            Assert.StartsWith("You have been pre-approved", Stylus.Pad.ScreenText);
            Assert.True(Get<Panel>("fraOne2One").Visible);
        }

        [Fact]
        public void TheSlidesQuestionCanGoBackToTheMenu()
        {
            Start("radioSlicks");
            Stylus.Tap(Stylus.Pad.Screen, 160, 100);
            Tap("Main menu");
            Assert.True(Get<Panel>("fraMainMenu").Visible);
            // Going back to the menu leaves no buttons on the pad, the same check that
            // StopRunningDemoReturnsToTheMenu makes.
            Assert.Empty(Stylus.Pad.Buttons);
        }

        [Fact]
        public void AcceptingTheOfferIsReported()
        {
            Start("radioOne2One");
            Tap("Accept");
            Assert.Equal("The user has accepted a new credit card offer.", PcMessage);
            Assert.Equal("Thank you! We will be in touch soon.", Stylus.Pad.ScreenText);
        }

        [Fact]
        public void DecliningTheOfferThanksTheCustomer()
        {
            Start("radioOne2One");
            Tap("No thanks");
            Assert.Equal("Thank you for your time.", Stylus.Pad.ScreenText);
        }

        [Fact]
        public void ContactLaterByPhoneTakesTheNumberOnThePad()
        {
            Start("radioOne2One");
            Tap("Contact later");
            Tap("Call my phone");
            Tap("Submit");
            foreach (string key in new[] { "5", "5", "1", "2" })
                Tap(key);
            // The back key drops the last digit, so the taps 5, 5, 1, 2 become 551, the number the
            // message reports.
            Tap("<-");
            Tap("Finish");
            Assert.Equal("The customer's Phone number is : 551.", PcMessage);
        }

        [Fact]
        public void ContactLaterByEmailTakesTheAddressOnThePad()
        {
            Start("radioOne2One");
            Tap("Contact later");
            Tap("Send me an email");
            Tap("Submit");
            foreach (string key in new[] { "a", "n", "n", "@", "b", ".", "c" })
                Tap(key);
            Tap("Finish");
            Assert.Equal("The customer email address is : ann@b.c.", PcMessage);
        }

        [Fact]
        public void ContactLaterWithoutChoosingIsAnAppointment()
        {
            Start("radioOne2One");
            Tap("Contact later");
            // Submitting without picking phone or email gives the appointment message.
            Tap("Submit");
            Assert.Equal("The customer would like to set up an appointment.", PcMessage);
        }

        [Fact]
        public void CancellingThePhoneNumberIsReported()
        {
            Start("radioOne2One");
            Tap("Contact later");
            Tap("Call my phone");
            Tap("Submit");
            Tap("5");
            // Cancelling after one digit reports that no number was entered at all, not the
            // partial 5.
            Tap("Cancel");
            Assert.Equal("Customer hasn't entered the Phone number.", PcMessage);
            Assert.Equal("Thank you for your time.", Stylus.Pad.ScreenText);
        }

        static string[] Results()
        {
            // Every surveyresults.xml anywhere below Documents\Survey Results under the startup
            // path counts as one result; a missing folder counts as none.
            string folder = Path.Combine(Application.StartupPath, "Documents", "Survey Results");
            return Directory.Exists(folder) ? Directory.GetFiles(folder, "surveyresults.xml", SearchOption.AllDirectories) : new string[0];
        }

        [Fact]
        public void TheSurveySavesTheThreeAnswers()
        {
            // Deleting the folder of every earlier result lets Single() below find just this run's
            // file; it throws if the survey saved none or more than one.
            foreach (string old in Results())
                Directory.Delete(Path.GetDirectoryName(old), true);
            Start("radioSurvey");
            Tap("Start");
            Tap("Very Satisfied");
            Tap("Submit");
            // No answer is tapped for the second question, yet the saved file must hold Highly
            // Satisfied for it, so that is the answer expected when none is chosen.
            Tap("Submit");
            Tap("Highly dissatisfied");
            Tap("Submit");
            Assert.Equal("Thank you for completing our survey!", Stylus.Pad.ScreenText);
            string saved = File.ReadAllText(Results().Single());
            Assert.Contains("Question=\"How would you rate your experience with this transaction?\" Answer=\"Very Satisfied\"", saved);
            Assert.Contains("Question=\"How would you rate the service provided by the bank?\" Answer=\"Highly Satisfied\"", saved);
            Assert.Contains("Question=\"How satisfied are you with the value provided by the bank?\" Answer=\"Highly dissatisfied\"", saved);
        }

        [Fact]
        public void CancellingTheSurveySavesNothing()
        {
            int before = Results().Length;
            Start("radioSurvey");
            Tap("Start");
            Tap("Cancel");
            Assert.Equal("Thank you. You can take the survey another time.", Stylus.Pad.ScreenText);
            // Only the number of result files is compared, so results left by other tests do not
            // matter.
            Assert.Equal(before, Results().Length);
        }

        [Fact]
        public void StopRunningDemoReturnsToTheMenu()
        {
            Start("radioOne2One");
            Get<Button>("cmdStopDemo").PerformClick();
            Assert.True(Get<Panel>("fraMainMenu").Visible);
            Assert.Empty(Stylus.Pad.Buttons);
        }

        [Fact]
        public void WithNoPadLoadSaysSoAndEnds()
        {
            // The form is created after the variable is set to "0", and this test expects the
            // no-pad message; Dispose clears the variable again.
            Environment.SetEnvironmentVariable("EPAD_CONNECTED", "0");
            using (var unplugged = new frmFinancialDemo())
            {
                // Desktop.Run gives back what was said while the form was shown; exactly one
                // message, the connection failure, is expected.
                var said = Desktop.Run(() => unplugged.Show());
                Assert.Equal(new[] { "Connection with the ePadLS device could not be opened.  Make sure that the ePadLS Device is connected and try again." }, said);
                // After settling, the form is expected to have closed itself.
                Desktop.Settle();
                Assert.False(unplugged.Visible);
            }
        }

        [Fact]
        public void CloseAndExitClosesThePad()
        {
            // Exit is expected to close the pad as well as the form; Dispose still closes the form
            // again afterwards.
            Get<Button>("cmdExitDemo").PerformClick();
            Assert.False(Stylus.Pad.Visible);
        }
    }
}
