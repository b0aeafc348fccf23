/*
 * Runs three demos on an ePadLS signature pad from one form: a slideshow of JPEG slides, a
 * credit-offer flow and a three-question survey. frmFinancialDemo_Load reads FinancialDemo.xml,
 * labels the menu options from it and opens the pad. Each screen builder then looks up a Screen
 * element by Name, reads widget colours, text and geometry by attribute position, and adds the
 * widgets to the pad, storing the IDs the pad returns. Pad events come back to handlers that
 * branch on DemoDisplay and that demo's current-screen enum, compare the pressed ID with the
 * stored ones and build the next screen. blnWidgetsLoaded, blnImagesLoaded and IsConOpened record
 * what is on the pad and whether it is open, so teardown runs only when needed and each Start
 * method can reopen the device. The slideshow runs on a background thread that shares CurImage and
 * blnImagesLoaded with the UI thread, and a finished survey is written to an XML file under
 * Documents\Survey Results.
 */
using System;
using System.IO;
using System.Xml;
using System.Drawing;
using System.Text;
using System.Collections;
using System.Threading;
using System.Windows.Forms;
//ignore EXE build warnings
#pragma warning disable 0109
#pragma warning disable 0219

namespace FinancialDemo
{
    public partial class frmFinancialDemo : System.Windows.Forms.Form
    {
        /// <summary>
        /// Settings document loaded once in frmFinancialDemo_Load. Every Create…Screen method
        /// queries it by XPath for a Screen element with a given Name, so it must stay loaded for
        /// the life of the form.
        /// </summary>
        XmlDocument xmlFinanceDoc = new XmlDocument();
        /// <summary>
        /// Names of the slide files found in the Slick Images folder. Its Count bounds the loops in
        /// ThreadSlicks, HideStaticImages and UnloadStaticImages. It is only cleared and refilled
        /// when LoadStaticImages actually reloads the slides.
        /// </summary>
        ArrayList colImageFiles = new ArrayList();
        XmlDocument xmlDoc = new XmlDocument();

        #region "Variables defined for ALL demos"

        /// <summary>
        /// Scratch fields shared by every screen builder. Each builder overwrites the ones it uses
        /// from the XML just before creating its widgets, so no value here carries meaning from one
        /// screen to the next. Font sizes are bytes and geometry is short, so the XML values must
        /// fit 0 to 255 and -32768 to 32767 or the Convert calls throw.
        /// </summary>
        string TxtWidgetBGColor, TxtWidgetForeColor, TxtWidgetText;
        byte TxtWidgetFontSize;
        short TxtWidgetWidth, TxtWidgetHeight, TxtWidgetLeft, TxtWidgetTop;

        string FirstButBGColor, FirstButForeColor, FirstButText;
        byte FirstButFontSize;
        short FirstButWidth, FirstButHeight, FirstButLeft, FirstButTop;

        string SecondButBGColor, SecondButForeColor, SecondButText;
        byte SecondButFontSize;
        short SecondButWidth, SecondButHeight, SecondButLeft, SecondButTop;

        string ThirdButBGColor, ThirdButForeColor, ThirdButText;
        byte ThirdButFontSize;
        short ThirdButWidth, ThirdButHeight, ThirdButLeft, ThirdButTop;

        string FirstRadioBGColor, FirstRadioForeColor, FirstRadioText;
        byte FirstRadioFontSize;
        short FirstRadioWidth, FirstRadioHeight, FirstRadioLeft, FirstRadioTop;
        /// <summary>
        /// Read only for the first radio of a screen, from a ninth attribute; the other radios
        /// receive no Checked value from the XML.
        /// </summary>
        bool FirstRadioChecked;

        string SecondRadioBGColor, SecondRadioForeColor, SecondRadioText;
        byte SecondRadioFontSize;
        short SecondRadioWidth, SecondRadioHeight, SecondRadioLeft, SecondRadioTop;

        string ThirdRadioBGColor, ThirdRadioForeColor, ThirdRadioText;
        byte ThirdRadioFontSize;
        short ThirdRadioWidth, ThirdRadioHeight, ThirdRadioLeft, ThirdRadioTop;

        string FourthRadioBGColor, FourthRadioForeColor, FourthRadioText;
        byte FourthRadioFontSize;
        short FourthRadioWidth, FourthRadioHeight, FourthRadioLeft, FourthRadioTop;

        string FifthRadioBGColor, FifthRadioForeColor, FifthRadioText;
        byte FifthRadioFontSize;
        short FifthRadioWidth, FifthRadioHeight, FifthRadioLeft, FifthRadioTop;

        /// <summary>
        /// True while the connection made by Open_ePadLSDevice is open. StartSlicksDemo,
        /// StartOne2OneDemo and StartSurveyDemo reopen the device when it is false, and
        /// Close_ePadLSDevice clears it.
        /// </summary>
        private bool IsConOpened;
        /// <summary>
        /// blnImagesLoaded is set by the slide thread once the bitmaps are in the pad's collection
        /// and cleared by UnloadStaticImages. blnWidgetsLoaded is set after a screen's widgets are
        /// added and cleared after WidgetContainer.Destroy. Both guard teardown so Destroy, Hide
        /// and Delete run only when there is something on the pad.
        /// </summary>
        private bool blnImagesLoaded, blnWidgetsLoaded;

        /// <summary>
        /// Which demo the pad events belong to; WidgetPress and WidgetCheck branch on it before
        /// anything else.
        /// </summary>
        public enum DemoType
        {
            None,
            Slicks,
            One2One,
            Survey
        }
        /// <summary>
        /// Static, so one value is shared by every instance of the form. Each Start method sets it
        /// before building its first screen; ShowMainMenu and cmdStopDemo_Click do not reset it, so
        /// it keeps naming the last demo while the menu is shown.
        /// </summary>
        public static DemoType DemoDisplay;

        /// <summary>
        /// ID of the most recent HTML text widget added by any screen builder; each builder
        /// overwrites it.
        /// </summary>
        private byte bTextWidgetID;

        #endregion

        #region "Variables for Marketing Slicks Demo"

        /// <summary>
        /// Worker thread running ThreadSlicks. A new one is created each time the slideshow starts,
        /// and stopSlicks aborts whichever one this field holds.
        /// </summary>
        private Thread Slide_Thread;
        /// <summary>
        /// Ink region of the open pad, assigned only when Open_ePadLSDevice succeeds. The slideshow
        /// enables it; the first One2One and survey screens, HideStaticImages, UnloadStaticImages
        /// and Close_ePadLSDevice disable it again.
        /// </summary>
        private ePadLSActiveXLib.lsInkRegion inkRegion;
        /// <summary>
        /// The pad's bitmap collection, taken from ePadLS1.Bitmaps when slides are loaded; each
        /// slide is added to it once per load.
        /// </summary>
        private ePadLSActiveXLib.lsBitmapCollection objSlicksBitmaps;

        /// <summary>
        /// Button IDs on the screen that follows the slideshow: the first leads into the One2One
        /// demo, the second back to the main menu.
        /// </summary>
        private byte bSlicksQuestionFirstButID, bSlicksQuestionSecondButID;
        /// <summary>
        /// 1-based number of the next slide to show. The UI thread sets it to 1 in
        /// frmFinancialDemo_Load and before each thread start, and the slide thread then advances
        /// it once per second.
        /// </summary>
        private int CurImage;

        /// <summary>
        /// Splash while slides cycle, Question once a pad tap has replaced them with the two-button
        /// screen. stopSlicks only rebuilds the screen when it finds Splash.
        /// </summary>
        enum CurScreenTypeSlicks
        {
            None,
            Splash,
            Question
        }
        CurScreenTypeSlicks CurScreenSlicks;

        /// <summary>
        /// Name of the slide file currently being loaded; it is only used inside the
        /// LoadStaticImages loop.
        /// </summary>
        private string strImageFileName;
        /// <summary>
        /// Positions returned by the bitmap collection's Add, one per slide in load order. The
        /// show, hide and delete loops address bitmaps by 1 to Count rather than through this
        /// array.
        /// </summary>
        private byte[] idArray;
        private byte bTransactSigConfirmFirstButID;

        #endregion

        #region "Variables for One2One Marketing Demo"

        /// <summary>
        /// Widget IDs of the three buttons on the first One2One screen, in the order they are
        /// added: accept, contact later, no thanks.
        /// </summary>
        public byte bOne2OneFirstScreenAcceptID, bOne2OneFirstScreenContactLaterID, bOne2OneFirstScreenNoThanksID;
        /// <summary>
        /// IDs on the contact-me screen: three radios for appointment, phone and email, then the
        /// submit and no-thanks buttons. WidgetCheck identifies the radios by fixed numbers instead
        /// of these fields.
        /// </summary>
        public byte bOne2OneContactMeAppRadioID, bOne2OneContactMePhoneRadioID, bOne2OneContactMeEmailRadioID, bOne2OneContactMeSubmitID, bOne2OneContactMeNoThanksID;
        /// <summary>
        /// Buttons on the One2One thanks screen: the first continues into the survey demo, the
        /// second returns to the main menu.
        /// </summary>
        private byte bOne2OneThanksFirstButID, bOne2OneThanksSecondButID;

        /// <summary>
        /// One2One screen currently on the pad. Each builder sets None while it rebuilds and sets
        /// the real value only after all widgets and IDs are stored, so the state names a screen
        /// only once its IDs are in place.
        /// </summary>
        enum CurScreenTypeOne2One
        {
            None,
            displayMessage,
            ContactMe,
            thanksMessage
        }
        CurScreenTypeOne2One CurScreenOne2One;

        /// <summary>
        /// Contact method chosen on the contact-me screen. It is reset to FutureAppointment when
        /// that screen is built, changed by WidgetCheck when a radio is tapped, and read by
        /// WidgetPress when Submit is pressed.
        /// </summary>
        public enum ContactType
        {
            FutureAppointment,
            Phone,
            Email
        }
        ContactType ContactCustomer;

        #endregion

        #region "Variables for Survey Demo"

        /// <summary>
        /// First survey screen: the first button starts question 1, the second cancels straight to
        /// the thanks screen.
        /// </summary>
        private byte bSurveyFirstScreenFirstButID, bSurveyFirstScreenSecondButID;
        /// <summary>
        /// IDs of the five answer radios. Every question screen overwrites them, and WidgetCheck
        /// matches radios by fixed numbers instead of by these fields.
        /// </summary>
        private byte bSurveyQuestionOpt1RadioID, bSurveyQuestionOpt2RadioID, bSurveyQuestionOpt3RadioID, bSurveyQuestionOpt4RadioID, bSurveyQuestionOpt5RadioID;
        /// <summary>
        /// Submit and cancel button IDs for each question. WidgetPress checks every stored cancel
        /// ID on the start and question screens, so a cancel from any of them ends the survey.
        /// </summary>
        private byte bSurveyQuestion1SubmitButID, bSurveyQuestion1CancelButID;
        private byte bSurveyQuestion2SubmitButID, bSurveyQuestion2CancelButID;
        private byte bSurveyQuestion3SubmitButID, bSurveyQuestion3CancelButID;

        /// <summary>
        /// Question wording and answer texts set in StartSurveyDemo. These strings, not the radio
        /// labels that come from the XML, are what WidgetCheck records and CreateXMLfile writes.
        /// </summary>
        private string firstSurveyQuestion, secondSurveyQuestion, thirdSurveyQuestion;
        private string firstAnswer, secondAnswer, thirdAnswer, fourthAnswer, fifthAnswer;
        /// <summary>
        /// Answer recorded for each question. Each question screen presets its field to
        /// firstAnswer, so a question submitted without tapping a radio records the first answer
        /// text.
        /// </summary>
        private string userAnsweredFQ, userAnsweredSQ, userAnsweredTQ;

        /// <summary>
        /// Survey thanks buttons: the first closes and reopens the pad and restarts the slideshow,
        /// the second returns to the main menu.
        /// </summary>
        private byte bSurveyThanksFirstButID, bSurveyThanksSecondButID;

        /// <summary>
        /// None is fixed at 7 while the other members take 0 to 4. A new form therefore starts with
        /// CurScreenSurvey at 0, which is displayMessage rather than None; WidgetPress only reads
        /// it while DemoDisplay is Survey.
        /// </summary>
        enum CurScreenTypeSurvey
        {
            displayMessage,
            firstQuestion,
            secondQuestion,
            thirdQuestion,
            thanksMessage,
            None = 7
        }
        CurScreenTypeSurvey CurScreenSurvey;

        #endregion

        /// <summary>
        /// InitializeComponent creates the controls and wires every event handler, including the
        /// pad events; the form is then centred on screen.
        /// </summary>
        public frmFinancialDemo()
        {
            InitializeComponent();
            this.StartPosition = FormStartPosition.CenterScreen;
        }

        #region "Application events"

        /// <summary>
        /// Runs once as the form loads. A missing or unreadable settings file ends the application,
        /// because every screen builder depends on xmlFinanceDoc; otherwise the menu labels are set
        /// and the pad is opened.
        /// </summary>
        void frmFinancialDemo_Load(object sender, System.EventArgs e)
        {
            // The existence check gives a separate message for a missing file; every other problem
            // with loading or reading it goes to the catch below.
            if (!File.Exists(Application.StartupPath + @"\FinancialDemo.xml"))
            {
                MessageBox.Show("The XML file named FinancialDemo.xml containing the settings for the demo could not be found. Make sure that the file exists and then run the demo.", "ePadLS Financial Demo", MessageBoxButtons.OK, MessageBoxIcon.Error);
                Application.Exit();
                return;
            }

            bool blnSuccess;
            try
            {
                // With no resolver the document does not fetch external resources such as DTDs or
                // external entities while it loads.
                xmlFinanceDoc.XmlResolver = null;
                xmlFinanceDoc.Load(Application.StartupPath + @"\FinancialDemo.xml");
                blnSuccess = true;

                //Read the labels of Applications
                XmlNode xmlNode = xmlFinanceDoc.DocumentElement;
                // Menu labels come from the first attribute of the document element's first three
                // children, by position: child 0 labels the slideshow option, child 1 One2One and
                // child 2 the survey. Comments also count as child nodes, so one placed before
                // these elements shifts the mapping. A missing child or attribute throws and lands
                // in the catch.
                radioSlicks.Text = xmlNode.ChildNodes.Item(0).Attributes.Item(0).InnerText;

                radioOne2One.Text = xmlNode.ChildNodes.Item(1).Attributes.Item(0).InnerText;

                radioSurvey.Text = xmlNode.ChildNodes.Item(2).Attributes.Item(0).InnerText;
            }
            catch
            {
                // Any exception from loading or reading the labels is handled the same way, by the
                // message and exit below.
                blnSuccess = false;
            }

            if (!blnSuccess)
            {
                MessageBox.Show("Could not load the XML file named FinancialDemo.xml containing the settings for the demo due to an error. Make sure that the file exists, it is a valid XML file and then run the demo.", "ePadLS Financial Demo", MessageBoxButtons.OK, MessageBoxIcon.Error);
                Application.Exit();
                return;
            }

            // The device is opened here, before any demo is chosen. If it fails, Open_ePadLSDevice
            // shows its own message and requests the exit.
            Open_ePadLSDevice();
            // Slides are numbered from 1, matching the positions ThreadSlicks shows.
            CurImage = 1;
        }

        /// <summary>
        /// Any pen data the pad reports is sent to stopSlicks. Outside the slideshow's Splash
        /// screen that only aborts the slide thread, if one exists, and leaves the current screen
        /// as it is.
        /// </summary>
        private void ePadLS1_FirePadData(object sender, AxePadLSActiveXLib._DePadLSActiveXEvents_FirePadDataEvent e)
        {
            stopSlicks();
        }

        /// <summary>
        /// Single dispatcher for every pad button press. It picks a branch by DemoDisplay and that
        /// demo's current screen, compares e.widgetID with the IDs stored when the screen was
        /// built, and moves on to the next screen or back to the menu.
        /// </summary>
        void ePadLS1_WidgetPress(object sender, AxePadLSActiveXLib._DePadLSActiveXEvents_WidgetPressEvent e)
        {
            if (DemoDisplay == DemoType.Slicks)//Marketing Slicks demo
            {
                if (CurScreenSlicks == CurScreenTypeSlicks.Question)
                {
                    // The first button hands over to the One2One demo. StartOne2OneDemo changes
                    // DemoDisplay, so later presses go to the One2One branch instead of this one.
                    if (e.widgetID == bSlicksQuestionFirstButID)
                    {
                        bTransactSigConfirmFirstButID = 0;
                        StartOne2OneDemo();
                    }
                    else if (e.widgetID == bSlicksQuestionSecondButID)
                    {
                        // The second button returns to the menu; ShowMainMenu destroys the
                        // question widgets. The slide thread was already aborted by stopSlicks
                        // when this screen was built.
                        bSlicksQuestionSecondButID = 0;
                        tmrStopSlicks.Enabled = false;
                        ShowMainMenu();
                    }
                }
            }
            else if (DemoDisplay == DemoType.One2One)
            {
                if (CurScreenOne2One == CurScreenTypeOne2One.displayMessage)
                {
                    // These three tests are separate ifs rather than else-ifs. As long as the
                    // three stored IDs differ, a press matches at most one of them, and the later
                    // tests still compare against this screen's IDs after the earlier one has
                    // built a new screen.
                    if (e.widgetID == bOne2OneFirstScreenNoThanksID) { CreateOne2OneThanksScreen(0); }
                    if (e.widgetID == bOne2OneFirstScreenAcceptID)
                    {
                        // The form's label is updated before the thanks screen is built so the
                        // desktop shows the outcome; message 1 selects the accepted text on the
                        // pad.
                        lblContactMessage.Text = "The user has accepted a new credit card offer.";
                        CreateOne2OneThanksScreen(1);
                    }
                    if (e.widgetID == bOne2OneFirstScreenContactLaterID) { CreateOne2OneContactMeScreen(); }
                }
                else if (CurScreenOne2One == CurScreenTypeOne2One.ContactMe)
                {
                    // Submit acts on the radio last reported by WidgetCheck, or on
                    // FutureAppointment if none was tapped. Phone and email open the pad's pinpad
                    // or keyboard; their results arrive later in PinpadOutput or KeyboardOutput,
                    // which build the thanks screen, so those two cases do not build it here.
                    if (e.widgetID == bOne2OneContactMeSubmitID)
                    {
                        switch (ContactCustomer)
                        {
                            case ContactType.FutureAppointment:
                                lblContactMessage.Text = "The customer would like to set up an appointment.";
                                CreateOne2OneThanksScreen(1);
                                break;
                            case ContactType.Phone:
                                LoadPinBoard();
                                break;
                            case ContactType.Email:
                                LoadKeyBoard();
                                break;
                        }
                    }
                    // No thanks on the contact-me screen gives the declined thanks text (0)
                    // without touching the form's label.
                    if (e.widgetID == bOne2OneContactMeNoThanksID) { CreateOne2OneThanksScreen(0); }
                }
                else if (CurScreenOne2One == CurScreenTypeOne2One.thanksMessage)
                {
                    if (e.widgetID == bOne2OneThanksFirstButID)
                    {
                        // The thanks widgets are removed here because CreateSurveyFirstScreen adds
                        // its widgets without destroying old ones.
                        if (blnWidgetsLoaded)
                        {
                            ePadLS1.WidgetContainer.Destroy();
                            blnWidgetsLoaded = false;
                        }
                        bOne2OneThanksFirstButID = 0;
                        // The menu option is unchecked and the One2One state reset to None before
                        // StartSurveyDemo switches DemoDisplay to Survey.
                        radioOne2One.Checked = false;
                        CurScreenOne2One = CurScreenTypeOne2One.None;
                        StartSurveyDemo();
                    }
                    else if (e.widgetID == bOne2OneThanksSecondButID)
                    {
                        bOne2OneThanksSecondButID = 0;
                        // ShowMainMenu destroys the thanks widgets and restores the desktop menu;
                        // DemoDisplay stays One2One until another demo starts.
                        ShowMainMenu();
                    }
                }
            }
            else if (DemoDisplay == DemoType.Survey)
            {
                // On the start screen and all three question screens, any stored cancel ID ends
                // the survey with the cancel text (0). The cancel IDs are then zeroed, and the
                // return matters: without it the switch below would test the same press against
                // the new thanks screen's button IDs.
                if (CurScreenSurvey == CurScreenTypeSurvey.displayMessage || CurScreenSurvey == CurScreenTypeSurvey.firstQuestion || CurScreenSurvey == CurScreenTypeSurvey.secondQuestion || CurScreenSurvey == CurScreenTypeSurvey.thirdQuestion)
                {
                    if (e.widgetID == bSurveyFirstScreenSecondButID || e.widgetID == bSurveyQuestion1CancelButID || e.widgetID == bSurveyQuestion2CancelButID || e.widgetID == bSurveyQuestion3CancelButID)
                    {
                        bSurveyFirstScreenSecondButID = 0;
                        bSurveyQuestion1CancelButID = 0;
                        bSurveyQuestion2CancelButID = 0;
                        bSurveyQuestion3CancelButID = 0;
                        CreateSurveyThanksScreen(0);
                        return;
                    }
                }

                // Otherwise the press is matched against the forward button of the current screen
                // only: the start button opens question 1, each Submit opens the next question,
                // and Submit on question 3 saves the answers and shows the completed text (1).
                switch (CurScreenSurvey)
                {
                    case CurScreenTypeSurvey.displayMessage:
                        if (e.widgetID == bSurveyFirstScreenFirstButID)
                        {
                            CreateSurveyQuestionScreen(1);
                        }
                        break;

                    case CurScreenTypeSurvey.firstQuestion:
                        if (e.widgetID == bSurveyQuestion1SubmitButID)
                        {
                            CreateSurveyQuestionScreen(2);
                        }
                        break;

                    case CurScreenTypeSurvey.secondQuestion:
                        if (e.widgetID == bSurveyQuestion2SubmitButID)
                        {
                            CreateSurveyQuestionScreen(3);
                        }
                        break;

                    case CurScreenTypeSurvey.thirdQuestion:
                        if (e.widgetID == bSurveyQuestion3SubmitButID)
                        {
                            // The results file is written before the thanks screen is built.
                            // CreateXMLfile reports a write failure in its own message box, and
                            // the thanks screen still follows.
                            CreateXMLfile();
                            CreateSurveyThanksScreen(1);
                        }
                        break;

                    case CurScreenTypeSurvey.thanksMessage:
                        if (e.widgetID == bSurveyThanksFirstButID)
                        {
                            // Restarting the slideshow: closing the device destroys the widgets
                            // and, when images are loaded, deletes the slide bitmaps and clears
                            // blnImagesLoaded. StartSlicksDemo then reopens the pad and
                            // LoadStaticImages reads the slides from disk again. Activate brings
                            // the form forward first.
                            CurScreenSurvey = CurScreenTypeSurvey.None;
                            bSurveyThanksFirstButID = 0;
                            Close_ePadLSDevice();
                            Activate();
                            StartSlicksDemo();
                        }
                        else if (e.widgetID == bSurveyThanksSecondButID)
                        {
                            CurScreenSurvey = CurScreenTypeSurvey.None;
                            bSurveyThanksSecondButID = 0;
                            // The menu is shown with the pad left open; CurScreenSurvey is already
                            // None so later presses do not match this screen.
                            ShowMainMenu();
                        }
                        break;
                }
            }
        }

        /// <summary>
        /// Records which radio was tapped on the contact-me screen or a survey question. Radios are
        /// identified by the fixed numbers 2 to 6, not by the stored radio IDs; these match only if
        /// the pad numbers widgets from 1 in the order they are added after Destroy, with the text
        /// widget taking 1. Taps on other screens and other numbers are ignored.
        /// </summary>
        void ePadLS1_WidgetCheck(object sender, AxePadLSActiveXLib._DePadLSActiveXEvents_WidgetCheckEvent e)
        {
            if (DemoDisplay == DemoType.One2One)
            {
                if (CurScreenOne2One == CurScreenTypeOne2One.ContactMe)
                {
                    switch (e.widgetID)
                    {
                        // 2, 3 and 4 are the first, second and third radio, which the contact-me
                        // builder adds right after the text widget.
                        case 2:
                            ContactCustomer = ContactType.FutureAppointment;
                            break;
                        case 3:
                            ContactCustomer = ContactType.Phone;
                            break;
                        case 4:
                            ContactCustomer = ContactType.Email;
                            break;
                    }
                }
            }

            else if (DemoDisplay == DemoType.Survey)
            {
                switch (CurScreenSurvey)
                {
                    // Numbers 2 to 6 map in order to the five answer texts set in StartSurveyDemo;
                    // each question has its own switch writing its own answer field.
                    case CurScreenTypeSurvey.firstQuestion:
                        switch (e.widgetID)
                        {
                            case 2:
                                userAnsweredFQ = firstAnswer;
                                break;
                            case 3:
                                userAnsweredFQ = secondAnswer;
                                break;
                            case 4:
                                userAnsweredFQ = thirdAnswer;
                                break;
                            case 5:
                                userAnsweredFQ = fourthAnswer;
                                break;
                            case 6:
                                userAnsweredFQ = fifthAnswer;
                                break;
                        }
                        break;

                    case CurScreenTypeSurvey.secondQuestion:
                        switch (e.widgetID)
                        {
                            case 2:
                                userAnsweredSQ = firstAnswer;
                                break;
                            case 3:
                                userAnsweredSQ = secondAnswer;
                                break;
                            case 4:
                                userAnsweredSQ = thirdAnswer;
                                break;
                            case 5:
                                userAnsweredSQ = fourthAnswer;
                                break;
                            case 6:
                                userAnsweredSQ = fifthAnswer;
                                break;
                        }
                        break;

                    case CurScreenTypeSurvey.thirdQuestion:
                        switch (e.widgetID)
                        {
                            case 2:
                                userAnsweredTQ = firstAnswer;
                                break;
                            case 3:
                                userAnsweredTQ = secondAnswer;
                                break;
                            case 4:
                                userAnsweredTQ = thirdAnswer;
                                break;
                            case 5:
                                userAnsweredTQ = fourthAnswer;
                                break;
                            case 6:
                                userAnsweredTQ = fifthAnswer;
                                break;
                        }
                        break;
                }
            }
        }

        /// <summary>
        /// Called when the pinpad opened by LoadPinBoard finishes. An accepted, non-empty entry is
        /// shown on the form and gives thanks text 1; a cancelled or empty entry gives text 0.
        /// Either way the thanks screen follows and the form's label is made visible.
        /// </summary>
        void ePadLS1_PinpadOutput(object sender, AxePadLSActiveXLib._DePadLSActiveXEvents_PinpadOutputEvent e)
        {
            if (e.outputAccepted == true)
            {
                if (e.output == "")
                {
                    lblContactMessage.Text = "Customer hasn't entered the Phone number.";
                    CreateOne2OneThanksScreen(0);
                }
                else
                {
                    // Example: an accepted entry of 5551234 sets the label to "The customer's
                    // Phone number is : 5551234." before the thanks screen is built.
                    lblContactMessage.Text = "The customer's Phone number is : " + e.output + ".";
                    CreateOne2OneThanksScreen(1);
                }
            }
            else
            {
                lblContactMessage.Text = "Customer hasn't entered the Phone number.";
                CreateOne2OneThanksScreen(0);
            }
            lblContactMessage.Visible = true;
        }

        /// <summary>
        /// Same flow as the pinpad handler, for the email keyboard opened by LoadKeyBoard: accepted
        /// non-empty text is shown and gives thanks text 1, anything else gives text 0.
        /// </summary>
        void ePadLS1_KeyboardOutput(object sender, AxePadLSActiveXLib._DePadLSActiveXEvents_KeyboardOutputEvent e)
        {
            if (e.outputAccepted == true)
            {
                if (e.output == "")
                {
                    lblContactMessage.Text = "Customer hasn't entered the email address.";
                    CreateOne2OneThanksScreen(0);
                }
                else
                {
                    lblContactMessage.Text = "The customer email address is : " + e.output + ".";
                    CreateOne2OneThanksScreen(1);
                }
            }
            else
            {
                lblContactMessage.Text = "Customer hasn't entered the email address.";
                CreateOne2OneThanksScreen(0);
            }
            lblContactMessage.Visible = true;
        }

        #endregion

        #region "Main Menu events and functions"

        /// <summary>
        /// Returns both the pad and the form to the menu state: destroys any widgets on the pad,
        /// hides the three demo panels, unchecks the menu options and shows the menu panel. It does
        /// not close the device, stop the slide thread or change DemoDisplay.
        /// </summary>
        void ShowMainMenu()
        {
            if (blnWidgetsLoaded)
            {
                ePadLS1.WidgetContainer.Destroy(); blnWidgetsLoaded = false;
            }
            fraSlicks.Visible = false;
            fraOne2One.Visible = false;
            fraSurvey.Visible = false;

            // Unchecking every option means no demo appears selected when the menu returns, and
            // the next click on any option leaves it checked and starts that demo.
            radioSlicks.Checked = false;
            radioOne2One.Checked = false;
            radioSurvey.Checked = false;
            fraMainMenu.Visible = true;
            this.Activate();
        }

        /// <summary>
        /// The Checked guard means only a click that leaves the slideshow option selected starts
        /// the demo.
        /// </summary>
        void radioSlicks_Click(object sender, System.EventArgs e)
        {
            if (radioSlicks.Checked == true) { StartSlicksDemo(); }
        }

        /// <summary>
        /// Opens the pad if needed, shows the tap prompt panel and starts the slideshow. The screen
        /// state becomes Splash after LoadStaticImages has started the slide thread, and stopSlicks
        /// only replaces the slides with the question screen while it is Splash.
        /// </summary>
        void StartSlicksDemo()
        {
            if (IsConOpened == false)
            {
                Open_ePadLSDevice();
            }
            DemoDisplay = DemoType.Slicks;
            fraMainMenu.Visible = false;
            fraOne2One.Visible = false;
            fraSurvey.Visible = false;
            fraSlicks.Visible = true;

            // Loads the slides on first use and starts the cycling thread; on later calls the
            // loaded bitmaps are reused.
            LoadStaticImages();
            CurScreenSlicks = CurScreenTypeSlicks.Splash;
        }

        void radioOne2One_Click(object sender, System.EventArgs e)
        {
            // As with the slideshow option, only a click that leaves this option checked starts
            // the demo.
            if (radioOne2One.Checked == true) { StartOne2OneDemo(); }
        }

        /// <summary>
        /// Reached from the menu or from the first button after the slideshow. The form's label is
        /// cleared here and then filled again from the XML by CreateOne2OneFirstScreen.
        /// </summary>
        void StartOne2OneDemo()
        {
            if (IsConOpened == false)
            {
                Open_ePadLSDevice();
            }

            lblContactMessage.Text = "";
            fraMainMenu.Visible = false;
            fraSlicks.Visible = false;
            fraSurvey.Visible = false;
            fraOne2One.Visible = true;

            // DemoDisplay is switched before the first screen is built, so every press on that
            // screen is routed to the One2One branch.
            DemoDisplay = DemoType.One2One;
            CreateOne2OneFirstScreen();
        }

        void radioSurvey_Click(object sender, System.EventArgs e)
        {
            // As with the other options, only a click that leaves the survey option checked starts
            // the demo.
            if (radioSurvey.Checked == true) { StartSurveyDemo(); }
        }

        /// <summary>
        /// Opens the pad if needed, shows the survey panel and starts the survey. The fixed
        /// question and answer texts are set before the first screen, because WidgetCheck copies
        /// answers from these fields and CreateXMLfile writes the questions.
        /// </summary>
        void StartSurveyDemo()
        {
            if (IsConOpened == false)
            {
                Open_ePadLSDevice();
            }

            fraMainMenu.Visible = false;
            fraOne2One.Visible = false;
            fraSlicks.Visible = false;
            fraSurvey.Visible = true;

            firstSurveyQuestion = "How would you rate your experience with this transaction?";
            secondSurveyQuestion = "How would you rate the service provided by the bank?";
            thirdSurveyQuestion = "How satisfied are you with the value provided by the bank?";

            firstAnswer = "Highly Satisfied";
            secondAnswer = "Very Satisfied";
            thirdAnswer = "No Comment";
            fourthAnswer = "Dissatisfied";
            fifthAnswer = "Highly dissatisfied";

            // DemoDisplay is set before the first screen so presses on it reach the survey branch
            // of WidgetPress.
            DemoDisplay = DemoType.Survey;
            CreateSurveyFirstScreen();
        }

        #endregion

        #region "Marketing Slicks Demo functions/events"

        /// <summary>
        /// Loads the slides into the pad's bitmap collection on the first call only, then starts
        /// the cycling thread. The load is skipped while blnImagesLoaded is true; ThreadSlicks sets
        /// that flag and UnloadStaticImages clears it, so after Close_ePadLSDevice the slides are
        /// read from disk again.
        /// </summary>
        public void LoadStaticImages()
        {
            if (blnImagesLoaded == false)
            {
                //BitMapCollection adds each bitmap give its order

                colImageFiles.Clear();
                // Only *.jpg files directly inside Slick Images under the startup folder are used.
                // They are added, and later shown, in the order GetFiles returns them, which is
                // not guaranteed to be alphabetical.
                DirectoryInfo myFolder = new DirectoryInfo(Application.StartupPath + @"\Slick Images\");
                FileInfo[] myImages = myFolder.GetFiles("*.jpg");
                int J = 0;
                objSlicksBitmaps = ePadLS1.Bitmaps;
                // The array gets one slot per file from a second GetFiles call on the same folder,
                // so it has the same length as myImages while the folder is unchanged.
                idArray = new byte[myFolder.GetFiles("*.jpg").Length];

                //Load each image as a single page
                foreach (FileInfo nextFile in myImages)
                {
                    strImageFileName = nextFile.Name;
                    // The name list grows by one per file; its Count is the slide count every
                    // later loop uses.
                    colImageFiles.Add(nextFile.Name);

                    //Create the bitmap
                    ePadLSActiveXLib.lsBitmap myImage = new ePadLSActiveXLib.lsBitmapClass();
                    // myFolder converts to the path it was created with, which ends in a
                    // backslash, so appending the file name gives the full path to the image.
                    myImage.ImagePath = myFolder + strImageFileName;

                    //Add this bitmap to the collection and get back it's position
                    idArray[J] = objSlicksBitmaps.Add(myImage);
                    J += 1;
                }
            }

            // Starts the slideshow thread by a direct call, from the first slide.
            CurImage = 1;
            tmrCycleSlicks_Timer();

            // The ink region is enabled without ink trails and pushed to the pad with SendSettings
            // while the slides cycle; HideStaticImages and UnloadStaticImages disable it again.
            inkRegion.Enabled = true;
            inkRegion.ShowInkTrails = false;
            ePadLS1.SendSettings(false);

            // tmrCycleSlicks is switched on here and off in stopSlicks; the slide timing itself
            // comes from the one-second sleep in ThreadSlicks.
            tmrCycleSlicks.Enabled = true;
        }

        /// <summary>
        /// Runs on the background thread started by tmrCycleSlicks_Timer and does not end by
        /// itself. Once per second, x and CurImage advance together. When CurImage passes the image
        /// count, both wrap: CurImage goes to 1 and x to 0, and the loop increment then brings x
        /// back to 1. With three images and CurImage at 1, the pad shows bitmaps 1, 2, 3, 1, 2 and
        /// so on, one per second, until the thread is aborted. LoadStaticImages sets CurImage to 1
        /// before it starts the thread. With no images the loop body never runs and the thread
        /// ends at once.
        /// </summary>
        public void ThreadSlicks()
        {
            // Set on the worker thread, so the flag turns true only once the thread has started
            // running; it is what makes the next LoadStaticImages skip reloading.
            blnImagesLoaded = true;
            int x = 0;

            for (x = 1; x <= colImageFiles.Count; x++)
            {
                if (x == CurImage)
                {
                    // Convert.ToByte limits positions to 0 to 255; a position above 255 throws
                    // OverflowException on the worker thread.
                    ePadLS1.Bitmaps[Convert.ToByte(x)].Show();
                }
                Thread.Sleep(1000);

                CurImage = CurImage + 1;
                if (CurImage > colImageFiles.Count)
                {
                    CurImage = 1;
                    x = 0;
                }
            }
        }

        /// <summary>
        /// Disables the ink region, then deletes positions 1 to Count from the pad's bitmap
        /// collection. colImageFiles keeps its names until the next load clears it. Clearing
        /// blnImagesLoaded makes the next LoadStaticImages read the slides from disk again.
        /// Close_ePadLSDevice calls it only while images are loaded.
        /// </summary>
        public void UnloadStaticImages()
        {
            inkRegion.Enabled = false;
            ePadLS1.SendSettings(false);

            //Delete each image from the collection
            int x = 0;
            for (x = 1; x <= colImageFiles.Count; x++)
            {
                ePadLS1.Bitmaps.Delete(Convert.ToByte(x));
            }

            blnImagesLoaded = false;
        }

        /// <summary>
        /// Disables the ink region and hides positions 1 to Count, leaving the bitmaps in the pad's
        /// collection and blnImagesLoaded true, so a later LoadStaticImages restarts the show
        /// without reloading files.
        /// </summary>
        public void HideStaticImages()
        {
            inkRegion.Enabled = false;
            ePadLS1.SendSettings(false);

            //Hide each image from the collection
            int x = 0;
            for (x = 1; x <= colImageFiles.Count; x++)
            {
                ePadLS1.Bitmaps[Convert.ToByte(x)].Hide();
            }
        }

        /// <summary>
        /// Called directly by LoadStaticImages. Each call creates and starts a new ThreadSlicks
        /// worker and stores it in Slide_Thread, replacing any earlier reference, so stopSlicks can
        /// only abort the latest one.
        /// </summary>
        public void tmrCycleSlicks_Timer()
        {
            Slide_Thread = new Thread(new ThreadStart(ThreadSlicks));
            Slide_Thread.Start();
        }
        /// <summary>
        /// Only switches the tmrStopSlicks timer off; WidgetPress does the same when the second
        /// question button is pressed.
        /// </summary>
        public void tmrStopSlicks_Timer()
        {
            tmrStopSlicks.Enabled = false;
        }

        /// <summary>
        /// Aborts the slide thread if one has been started; the null-conditional skips that before
        /// the first slideshow. Only on the Splash screen does it also switch off the timer, hide
        /// the slides and build the question screen. Example: the first pen tap during the
        /// slideshow moves Splash to Question and builds the widgets; a second tap finds Question
        /// and only repeats the abort.
        /// </summary>
        public void stopSlicks()
        {
            Slide_Thread?.Abort();
            if (CurScreenSlicks == CurScreenTypeSlicks.Splash)
            {
                tmrCycleSlicks.Enabled = false;
                HideStaticImages();
                // The state is switched to Question before the widgets are built, so any later
                // call finds Question and leaves the new screen alone.
                CurScreenSlicks = CurScreenTypeSlicks.Question;
                CreateSlicksQuestionScreen();
            }
        }

        /// <summary>
        /// Builds the screen after the slideshow from the Screen named SlicksQuestion: child 0 is
        /// an HTML text widget and children 1 and 2 are buttons. Attributes are read by position,
        /// so each child must list background colour, text colour, text, font size, width, height,
        /// left and top in that order. It adds widgets without destroying any; stopSlicks calls it
        /// right after hiding the slides.
        /// </summary>
        public void CreateSlicksQuestionScreen()
        {
            // SelectSingleNode returns null when no Screen has this Name, and the first attribute
            // read then throws NullReferenceException.
            XmlNode xmlNode = xmlFinanceDoc.SelectSingleNode("//Screen[@Name='SlicksQuestion']");

            TxtWidgetBGColor = xmlNode.ChildNodes.Item(0).Attributes.Item(0).InnerText;
            TxtWidgetForeColor = xmlNode.ChildNodes.Item(0).Attributes.Item(1).InnerText;
            TxtWidgetText = xmlNode.ChildNodes.Item(0).Attributes.Item(2).InnerText;
            // The configured text is wrapped in HTML with three line breaks above an h2 heading,
            // so it appears centred and lower down on the pad.
            TxtWidgetText = "<html><body><center> <h2><br><br><br>" + TxtWidgetText + "</h2></center></body></html>";
            // Convert.ToByte and Convert.ToInt16 throw on non-numeric text or on values outside 0
            // to 255 and -32768 to 32767. Nothing here catches that, so the exception reaches the
            // handler that called stopSlicks.
            TxtWidgetFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(0).Attributes.Item(3).InnerText);
            TxtWidgetWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(4).InnerText);
            TxtWidgetHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(5).InnerText);
            TxtWidgetLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(6).InnerText);
            TxtWidgetTop = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(7).InnerText);

            FirstButBGColor = xmlNode.ChildNodes.Item(1).Attributes.Item(0).InnerText;
            FirstButForeColor = xmlNode.ChildNodes.Item(1).Attributes.Item(1).InnerText;
            FirstButText = xmlNode.ChildNodes.Item(1).Attributes.Item(2).InnerText;
            FirstButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(1).Attributes.Item(3).InnerText);
            FirstButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(4).InnerText);
            FirstButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(5).InnerText);
            FirstButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(6).InnerText);
            FirstButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(7).InnerText);

            SecondButBGColor = xmlNode.ChildNodes.Item(2).Attributes.Item(0).InnerText;
            SecondButForeColor = xmlNode.ChildNodes.Item(2).Attributes.Item(1).InnerText;
            SecondButText = xmlNode.ChildNodes.Item(2).Attributes.Item(2).InnerText;
            SecondButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(2).Attributes.Item(3).InnerText);
            SecondButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(4).InnerText);
            SecondButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(5).InnerText);
            SecondButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(6).InnerText);
            SecondButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(7).InnerText);

            ePadLSActiveXLib.IlsColor TextBGColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor TextForeColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButFontColor = new ePadLSActiveXLib.lsColorClass();

            // ColorTranslator.FromHtml accepts #RRGGBB or a colour name, and its R, G and B bytes
            // are copied into the pad colour object. For example #336699 gives Red 51, Green 102
            // and Blue 153.
            TextBGColor.Red = ColorTranslator.FromHtml(TxtWidgetBGColor).R;
            TextBGColor.Green = ColorTranslator.FromHtml(TxtWidgetBGColor).G;
            TextBGColor.Blue = ColorTranslator.FromHtml(TxtWidgetBGColor).B;

            TextForeColor.Red = ColorTranslator.FromHtml(TxtWidgetForeColor).R;
            TextForeColor.Green = ColorTranslator.FromHtml(TxtWidgetForeColor).G;
            TextForeColor.Blue = ColorTranslator.FromHtml(TxtWidgetForeColor).B;

            FirstButBackColor.Red = ColorTranslator.FromHtml(this.FirstButBGColor).R;
            FirstButBackColor.Green = ColorTranslator.FromHtml(this.FirstButBGColor).G;
            FirstButBackColor.Blue = ColorTranslator.FromHtml(this.FirstButBGColor).B;

            FirstButFontColor.Red = ColorTranslator.FromHtml(this.FirstButForeColor).R;
            FirstButFontColor.Green = ColorTranslator.FromHtml(this.FirstButForeColor).G;
            FirstButFontColor.Blue = ColorTranslator.FromHtml(this.FirstButForeColor).B;

            SecondButBackColor.Red = ColorTranslator.FromHtml(this.SecondButBGColor).R;
            SecondButBackColor.Green = ColorTranslator.FromHtml(this.SecondButBGColor).G;
            SecondButBackColor.Blue = ColorTranslator.FromHtml(this.SecondButBGColor).B;

            SecondButFontColor.Red = ColorTranslator.FromHtml(this.SecondButForeColor).R;
            SecondButFontColor.Green = ColorTranslator.FromHtml(this.SecondButForeColor).G;
            SecondButFontColor.Blue = ColorTranslator.FromHtml(this.SecondButForeColor).B;

            ePadLSActiveXLib.lsWidget TextWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget FirstButWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget SecondButWidget = new ePadLSActiveXLib.lsWidgetClass();

            // Only the RGB value of each pad colour object is copied into the widget's own
            // background and font colour.
            TextWidget.BGColor.RGB = TextBGColor.RGB;
            TextWidget.Text = TxtWidgetText;
            TextWidget.FontColor.RGB = TextForeColor.RGB;
            TextWidget.Height = TxtWidgetHeight;
            TextWidget.Width = TxtWidgetWidth;
            TextWidget.Left = TxtWidgetLeft;
            TextWidget.Top = TxtWidgetTop;
            TextWidget.FontSize = TxtWidgetFontSize;
            // The HTML type makes the pad render the wrapped markup; the two buttons below use the
            // button type.
            TextWidget.Type = ePadLSActiveXLib.lsWidgetType.lsWidgetTypeHTML;

            FirstButWidget.BGColor.RGB = FirstButBackColor.RGB;
            FirstButWidget.FontSize = FirstButFontSize;
            FirstButWidget.FontColor.RGB = FirstButFontColor.RGB;
            FirstButWidget.Left = FirstButLeft;
            FirstButWidget.Top = FirstButTop;
            FirstButWidget.Height = FirstButHeight;
            FirstButWidget.Width = FirstButWidth;
            FirstButWidget.Text = FirstButText;
            FirstButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            SecondButWidget.BGColor.RGB = SecondButBackColor.RGB;
            SecondButWidget.FontSize = SecondButFontSize;
            SecondButWidget.FontColor.RGB = SecondButFontColor.RGB;
            SecondButWidget.Left = SecondButLeft;
            SecondButWidget.Top = SecondButTop;
            SecondButWidget.Height = SecondButHeight;
            SecondButWidget.Width = SecondButWidth;
            SecondButWidget.Text = SecondButText;
            SecondButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            // Widgets are added in the order text, first button, second button; the returned IDs
            // are what WidgetPress compares presses against on this screen.
            bTextWidgetID = ePadLS1.WidgetContainer.Widgets.Add(TextWidget);
            bSlicksQuestionFirstButID = ePadLS1.WidgetContainer.Widgets.Add(FirstButWidget);
            bSlicksQuestionSecondButID = ePadLS1.WidgetContainer.Widgets.Add(SecondButWidget);

            // Marks widgets as present so ShowMainMenu, cmdStopDemo_Click and the next builder
            // destroy them.
            blnWidgetsLoaded = true;
        }

        #endregion

        #region "One2One Marketing Demo functions/events"

        /// <summary>
        /// Builds the offer screen from the Screen named One2OneStartScreen: one HTML text widget
        /// and three buttons for accept, contact later and no thanks. It first turns off the ink
        /// region the slideshow may have left on and destroys any widgets, so it can follow either
        /// the menu or the screen after the slideshow.
        /// </summary>
        public void CreateOne2OneFirstScreen()
        {
            inkRegion.Enabled = false;
            inkRegion.ShowInkTrails = false;
            ePadLS1.SendSettings(false);
            if (blnWidgetsLoaded)
            {
                ePadLS1.WidgetContainer.Destroy(); blnWidgetsLoaded = false;
            }
            // The state stays None while the screen is rebuilt and becomes displayMessage only at
            // the end, once the new IDs are stored.
            CurScreenOne2One = CurScreenTypeOne2One.None;

            XmlNode xmlNode = xmlFinanceDoc.SelectSingleNode("//Screen[@Name='One2OneStartScreen']");
            TxtWidgetBGColor = xmlNode.ChildNodes.Item(0).Attributes.Item(0).InnerText;
            TxtWidgetForeColor = xmlNode.ChildNodes.Item(0).Attributes.Item(1).InnerText;
            // This text child is laid out differently from the other text widgets: font size is at
            // position 2, geometry at 3 to 6, the form's label text at 7 and the pad text at 8.
            TxtWidgetFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(0).Attributes.Item(2).InnerText);
            TxtWidgetWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(3).InnerText);
            TxtWidgetHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(4).InnerText);
            TxtWidgetLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(5).InnerText);
            TxtWidgetTop = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(6).InnerText);
            // The form's label gets its own text from the same element, replacing the empty string
            // set by StartOne2OneDemo.
            lblContactMessage.Text = xmlNode.ChildNodes.Item(0).Attributes.Item(7).InnerText;
            // The pad text is wrapped in centred HTML with an h2 heading and a brown font tag.
            TxtWidgetText = "<Html><center><h2> <font color=Brown>" + xmlNode.ChildNodes.Item(0).Attributes.Item(8).InnerText + "</center></Html>";

            // Children 1, 2 and 3 are the three buttons, each with the same eight attributes in
            // the same order as the text widget's first eight.
            FirstButBGColor = xmlNode.ChildNodes.Item(1).Attributes.Item(0).InnerText;
            FirstButForeColor = xmlNode.ChildNodes.Item(1).Attributes.Item(1).InnerText;
            FirstButText = xmlNode.ChildNodes.Item(1).Attributes.Item(2).InnerText;
            FirstButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(1).Attributes.Item(3).InnerText);
            FirstButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(4).InnerText);
            FirstButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(5).InnerText);
            FirstButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(6).InnerText);
            FirstButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(7).InnerText);

            SecondButBGColor = xmlNode.ChildNodes.Item(2).Attributes.Item(0).InnerText;
            SecondButForeColor = xmlNode.ChildNodes.Item(2).Attributes.Item(1).InnerText;
            SecondButText = xmlNode.ChildNodes.Item(2).Attributes.Item(2).InnerText;
            SecondButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(2).Attributes.Item(3).InnerText);
            SecondButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(4).InnerText);
            SecondButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(5).InnerText);
            SecondButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(6).InnerText);
            SecondButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(7).InnerText);

            ThirdButBGColor = xmlNode.ChildNodes.Item(3).Attributes.Item(0).InnerText;
            ThirdButForeColor = xmlNode.ChildNodes.Item(3).Attributes.Item(1).InnerText;
            ThirdButText = xmlNode.ChildNodes.Item(3).Attributes.Item(2).InnerText;
            ThirdButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(3).Attributes.Item(3).InnerText);
            ThirdButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(3).Attributes.Item(4).InnerText);
            ThirdButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(3).Attributes.Item(5).InnerText);
            ThirdButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(3).Attributes.Item(6).InnerText);
            ThirdButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(3).Attributes.Item(7).InnerText);

            ePadLSActiveXLib.IlsColor TextBGColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor TextForeColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor ThirdButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor ThirdButFontColor = new ePadLSActiveXLib.lsColorClass();

            // Each colour string is parsed into red, green and blue; for example the colour name
            // White gives 255, 255, 255.
            TextBGColor.Red = ColorTranslator.FromHtml(TxtWidgetBGColor).R;
            TextBGColor.Green = ColorTranslator.FromHtml(TxtWidgetBGColor).G;
            TextBGColor.Blue = ColorTranslator.FromHtml(TxtWidgetBGColor).B;

            TextForeColor.Red = ColorTranslator.FromHtml(TxtWidgetForeColor).R;
            TextForeColor.Green = ColorTranslator.FromHtml(TxtWidgetForeColor).G;
            TextForeColor.Blue = ColorTranslator.FromHtml(TxtWidgetForeColor).B;

            FirstButBackColor.Red = ColorTranslator.FromHtml(this.FirstButBGColor).R;
            FirstButBackColor.Green = ColorTranslator.FromHtml(this.FirstButBGColor).G;
            FirstButBackColor.Blue = ColorTranslator.FromHtml(this.FirstButBGColor).B;

            FirstButFontColor.Red = ColorTranslator.FromHtml(this.FirstButForeColor).R;
            FirstButFontColor.Green = ColorTranslator.FromHtml(this.FirstButForeColor).G;
            FirstButFontColor.Blue = ColorTranslator.FromHtml(this.FirstButForeColor).B;

            SecondButBackColor.Red = ColorTranslator.FromHtml(this.SecondButBGColor).R;
            SecondButBackColor.Green = ColorTranslator.FromHtml(this.SecondButBGColor).G;
            SecondButBackColor.Blue = ColorTranslator.FromHtml(this.SecondButBGColor).B;

            SecondButFontColor.Red = ColorTranslator.FromHtml(this.SecondButForeColor).R;
            SecondButFontColor.Green = ColorTranslator.FromHtml(this.SecondButForeColor).G;
            SecondButFontColor.Blue = ColorTranslator.FromHtml(this.SecondButForeColor).B;

            ThirdButBackColor.Red = ColorTranslator.FromHtml(this.ThirdButBGColor).R;
            ThirdButBackColor.Green = ColorTranslator.FromHtml(this.ThirdButBGColor).G;
            ThirdButBackColor.Blue = ColorTranslator.FromHtml(this.ThirdButBGColor).B;

            ThirdButFontColor.Red = ColorTranslator.FromHtml(this.ThirdButForeColor).R;
            ThirdButFontColor.Green = ColorTranslator.FromHtml(this.ThirdButForeColor).G;
            ThirdButFontColor.Blue = ColorTranslator.FromHtml(this.ThirdButForeColor).B;

            ePadLSActiveXLib.lsWidget TextWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget FirstButWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget SecondButWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget ThirdButWidget = new ePadLSActiveXLib.lsWidgetClass();

            TextWidget.BGColor.RGB = TextBGColor.RGB;
            TextWidget.Text = this.TxtWidgetText;
            TextWidget.FontSize = this.TxtWidgetFontSize;
            TextWidget.FontColor.RGB = TextForeColor.RGB;
            TextWidget.Height = this.TxtWidgetHeight;
            TextWidget.Width = this.TxtWidgetWidth;
            TextWidget.Left = this.TxtWidgetLeft;
            TextWidget.Top = this.TxtWidgetTop;
            // The text widget uses the HTML type so the wrapper markup is rendered; the three
            // buttons below use the button type.
            TextWidget.Type = ePadLSActiveXLib.lsWidgetType.lsWidgetTypeHTML;

            FirstButWidget.BGColor.RGB = FirstButBackColor.RGB;
            FirstButWidget.FontSize = this.FirstButFontSize;
            FirstButWidget.FontColor.RGB = FirstButFontColor.RGB;
            FirstButWidget.Left = this.FirstButLeft;
            FirstButWidget.Top = this.FirstButTop;
            FirstButWidget.Height = this.FirstButHeight;
            FirstButWidget.Width = this.FirstButWidth;
            FirstButWidget.Text = this.FirstButText;
            FirstButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            SecondButWidget.BGColor.RGB = SecondButBackColor.RGB;
            SecondButWidget.FontSize = this.SecondButFontSize;
            SecondButWidget.FontColor.RGB = SecondButFontColor.RGB;
            SecondButWidget.Left = this.SecondButLeft;
            SecondButWidget.Top = this.SecondButTop;
            SecondButWidget.Height = this.SecondButHeight;
            SecondButWidget.Width = this.SecondButWidth;
            SecondButWidget.Text = this.SecondButText;
            SecondButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            ThirdButWidget.BGColor.RGB = ThirdButBackColor.RGB;
            ThirdButWidget.FontSize = this.ThirdButFontSize;
            ThirdButWidget.FontColor.RGB = ThirdButFontColor.RGB;
            ThirdButWidget.Left = this.ThirdButLeft;
            ThirdButWidget.Top = this.ThirdButTop;
            ThirdButWidget.Height = this.ThirdButHeight;
            ThirdButWidget.Width = this.ThirdButWidth;
            ThirdButWidget.Text = this.ThirdButText;
            ThirdButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            // The order of Add matches the order WidgetPress expects for this screen: accept,
            // contact later, no thanks.
            bTextWidgetID = ePadLS1.WidgetContainer.Widgets.Add(TextWidget);
            bOne2OneFirstScreenAcceptID = ePadLS1.WidgetContainer.Widgets.Add(FirstButWidget);
            bOne2OneFirstScreenContactLaterID = ePadLS1.WidgetContainer.Widgets.Add(SecondButWidget);
            bOne2OneFirstScreenNoThanksID = ePadLS1.WidgetContainer.Widgets.Add(ThirdButWidget);

            blnWidgetsLoaded = true;
            // displayMessage routes the next press to the three offer buttons in WidgetPress.
            CurScreenOne2One = CurScreenTypeOne2One.displayMessage;
        }

        /// <summary>
        /// Replaces the offer screen with a choice of contact method from the Screen named
        /// One2OneContactMe: text at child 0, three radios at children 1 to 3, and the submit and
        /// no-thanks buttons at 4 and 5. Only the first radio carries a ninth attribute for its
        /// initial Checked state.
        /// </summary>
        public void CreateOne2OneContactMeScreen()
        {
            if (blnWidgetsLoaded)
            {
                ePadLS1.WidgetContainer.Destroy(); blnWidgetsLoaded = false;
            }
            // None while rebuilding; ContactMe is set only after the radios and buttons have their
            // IDs.
            CurScreenOne2One = CurScreenTypeOne2One.None;

            XmlNode xmlNode = xmlFinanceDoc.SelectSingleNode("//Screen[@Name='One2OneContactMe']");
            TxtWidgetBGColor = xmlNode.ChildNodes.Item(0).Attributes.Item(0).InnerText;
            TxtWidgetForeColor = xmlNode.ChildNodes.Item(0).Attributes.Item(1).InnerText;
            // Unlike the start screen, this text child has its text at position 2 and geometry at
            // 4 to 7.
            TxtWidgetText = xmlNode.ChildNodes.Item(0).Attributes.Item(2).InnerText;
            TxtWidgetFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(0).Attributes.Item(3).InnerText);
            TxtWidgetWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(4).InnerText);
            TxtWidgetHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(5).InnerText);
            TxtWidgetLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(6).InnerText);
            TxtWidgetTop = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(7).InnerText);

            FirstRadioBGColor = xmlNode.ChildNodes.Item(1).Attributes.Item(0).InnerText;
            FirstRadioForeColor = xmlNode.ChildNodes.Item(1).Attributes.Item(1).InnerText;
            FirstRadioText = xmlNode.ChildNodes.Item(1).Attributes.Item(2).InnerText;
            FirstRadioFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(1).Attributes.Item(3).InnerText);
            FirstRadioWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(4).InnerText);
            FirstRadioHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(5).InnerText);
            FirstRadioLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(6).InnerText);
            FirstRadioTop = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(7).InnerText);
            // Convert.ToBoolean accepts True or False in any letter case and throws
            // FormatException on any other text.
            FirstRadioChecked = Convert.ToBoolean(xmlNode.ChildNodes.Item(1).Attributes.Item(8).InnerText);

            SecondRadioBGColor = xmlNode.ChildNodes.Item(2).Attributes.Item(0).InnerText;
            SecondRadioForeColor = xmlNode.ChildNodes.Item(2).Attributes.Item(1).InnerText;
            SecondRadioText = xmlNode.ChildNodes.Item(2).Attributes.Item(2).InnerText;
            SecondRadioFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(2).Attributes.Item(3).InnerText);
            SecondRadioWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(4).InnerText);
            SecondRadioHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(5).InnerText);
            SecondRadioLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(6).InnerText);
            SecondRadioTop = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(7).InnerText);

            ThirdRadioBGColor = xmlNode.ChildNodes.Item(3).Attributes.Item(0).InnerText;
            ThirdRadioForeColor = xmlNode.ChildNodes.Item(3).Attributes.Item(1).InnerText;
            ThirdRadioText = xmlNode.ChildNodes.Item(3).Attributes.Item(2).InnerText;
            ThirdRadioFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(3).Attributes.Item(3).InnerText);
            ThirdRadioWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(3).Attributes.Item(4).InnerText);
            ThirdRadioHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(3).Attributes.Item(5).InnerText);
            ThirdRadioLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(3).Attributes.Item(6).InnerText);
            ThirdRadioTop = Convert.ToInt16(xmlNode.ChildNodes.Item(3).Attributes.Item(7).InnerText);

            FirstButBGColor = xmlNode.ChildNodes.Item(4).Attributes.Item(0).InnerText;
            FirstButForeColor = xmlNode.ChildNodes.Item(4).Attributes.Item(1).InnerText;
            FirstButText = xmlNode.ChildNodes.Item(4).Attributes.Item(2).InnerText;
            FirstButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(4).Attributes.Item(3).InnerText);
            FirstButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(4).Attributes.Item(4).InnerText);
            FirstButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(4).Attributes.Item(5).InnerText);
            FirstButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(4).Attributes.Item(6).InnerText);
            FirstButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(4).Attributes.Item(7).InnerText);

            SecondButBGColor = xmlNode.ChildNodes.Item(5).Attributes.Item(0).InnerText;
            SecondButForeColor = xmlNode.ChildNodes.Item(5).Attributes.Item(1).InnerText;
            SecondButText = xmlNode.ChildNodes.Item(5).Attributes.Item(2).InnerText;
            SecondButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(5).Attributes.Item(3).InnerText);
            SecondButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(5).Attributes.Item(4).InnerText);
            SecondButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(5).Attributes.Item(5).InnerText);
            SecondButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(5).Attributes.Item(6).InnerText);
            SecondButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(5).Attributes.Item(7).InnerText);

            ePadLSActiveXLib.IlsColor TextBGColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor TextForeColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstRadioBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstRadioFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondRadioBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondRadioFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor ThirdRadioBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor ThirdRadioFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButFontColor = new ePadLSActiveXLib.lsColorClass();

            TextBGColor.Red = ColorTranslator.FromHtml(TxtWidgetBGColor).R;
            TextBGColor.Green = ColorTranslator.FromHtml(TxtWidgetBGColor).G;
            TextBGColor.Blue = ColorTranslator.FromHtml(TxtWidgetBGColor).B;

            TextForeColor.Red = ColorTranslator.FromHtml(TxtWidgetForeColor).R;
            TextForeColor.Green = ColorTranslator.FromHtml(TxtWidgetForeColor).G;
            TextForeColor.Blue = ColorTranslator.FromHtml(TxtWidgetForeColor).B;

            FirstRadioBackColor.Red = ColorTranslator.FromHtml(this.FirstRadioBGColor).R;
            FirstRadioBackColor.Green = ColorTranslator.FromHtml(this.FirstRadioBGColor).G;
            FirstRadioBackColor.Blue = ColorTranslator.FromHtml(this.FirstRadioBGColor).B;

            FirstRadioFontColor.Red = ColorTranslator.FromHtml(this.FirstRadioForeColor).R;
            FirstRadioFontColor.Green = ColorTranslator.FromHtml(this.FirstRadioForeColor).G;
            FirstRadioFontColor.Blue = ColorTranslator.FromHtml(this.FirstRadioForeColor).B;

            SecondRadioBackColor.Red = ColorTranslator.FromHtml(this.SecondRadioBGColor).R;
            SecondRadioBackColor.Green = ColorTranslator.FromHtml(this.SecondRadioBGColor).G;
            SecondRadioBackColor.Blue = ColorTranslator.FromHtml(this.SecondRadioBGColor).B;

            SecondRadioFontColor.Red = ColorTranslator.FromHtml(this.SecondRadioForeColor).R;
            SecondRadioFontColor.Green = ColorTranslator.FromHtml(this.SecondRadioForeColor).G;
            SecondRadioFontColor.Blue = ColorTranslator.FromHtml(this.SecondRadioForeColor).B;

            ThirdRadioBackColor.Red = ColorTranslator.FromHtml(this.ThirdRadioBGColor).R;
            ThirdRadioBackColor.Green = ColorTranslator.FromHtml(this.ThirdRadioBGColor).G;
            ThirdRadioBackColor.Blue = ColorTranslator.FromHtml(this.ThirdRadioBGColor).B;

            ThirdRadioFontColor.Red = ColorTranslator.FromHtml(this.ThirdRadioForeColor).R;
            ThirdRadioFontColor.Green = ColorTranslator.FromHtml(this.ThirdRadioForeColor).G;
            ThirdRadioFontColor.Blue = ColorTranslator.FromHtml(this.ThirdRadioForeColor).B;

            FirstButBackColor.Red = ColorTranslator.FromHtml(this.FirstButBGColor).R;
            FirstButBackColor.Green = ColorTranslator.FromHtml(this.FirstButBGColor).G;
            FirstButBackColor.Blue = ColorTranslator.FromHtml(this.FirstButBGColor).B;

            FirstButFontColor.Red = ColorTranslator.FromHtml(this.FirstButForeColor).R;
            FirstButFontColor.Green = ColorTranslator.FromHtml(this.FirstButForeColor).G;
            FirstButFontColor.Blue = ColorTranslator.FromHtml(this.FirstButForeColor).B;

            SecondButBackColor.Red = ColorTranslator.FromHtml(this.SecondButBGColor).R;
            SecondButBackColor.Green = ColorTranslator.FromHtml(this.SecondButBGColor).G;
            SecondButBackColor.Blue = ColorTranslator.FromHtml(this.SecondButBGColor).B;

            SecondButFontColor.Red = ColorTranslator.FromHtml(this.SecondButForeColor).R;
            SecondButFontColor.Green = ColorTranslator.FromHtml(this.SecondButForeColor).G;
            SecondButFontColor.Blue = ColorTranslator.FromHtml(this.SecondButForeColor).B;

            ePadLSActiveXLib.lsWidget TextWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget FirstRadioWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget SecondRadioWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget ThirdRadioWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget FirstButWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget SecondButWidget = new ePadLSActiveXLib.lsWidgetClass();

            TextWidget.BGColor.RGB = TextBGColor.RGB;
            // The text is wrapped in centred HTML with one line break before an h3 heading.
            TextWidget.Text = "<Html><center><h3><br>" + TxtWidgetText + "</h3></Html></center>";
            TextWidget.FontSize = TxtWidgetFontSize;
            TextWidget.FontColor.RGB = TextForeColor.RGB;
            TextWidget.Height = TxtWidgetHeight;
            TextWidget.Width = TxtWidgetWidth;
            TextWidget.Left = TxtWidgetLeft;
            TextWidget.Top = TxtWidgetTop;
            TextWidget.Type = ePadLSActiveXLib.lsWidgetType.lsWidgetTypeHTML;

            FirstRadioWidget.BGColor.RGB = FirstRadioBackColor.RGB;
            // Only the first radio gets an initial Checked value; the other two keep the widget's
            // default.
            FirstRadioWidget.Checked = FirstRadioChecked;
            FirstRadioWidget.FontColor.RGB = FirstRadioFontColor.RGB;
            FirstRadioWidget.FontSize = FirstRadioFontSize;
            FirstRadioWidget.Left = FirstRadioLeft;
            FirstRadioWidget.Top = FirstRadioTop;
            FirstRadioWidget.Height = FirstRadioHeight;
            FirstRadioWidget.Width = FirstRadioWidth;
            FirstRadioWidget.Text = FirstRadioText;
            // Radio type widgets report taps through WidgetCheck rather than WidgetPress, which is
            // where ContactCustomer is updated.
            FirstRadioWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgRadioButton;

            SecondRadioWidget.BGColor.RGB = SecondRadioBackColor.RGB;
            SecondRadioWidget.FontColor.RGB = SecondRadioFontColor.RGB;
            SecondRadioWidget.FontSize = SecondRadioFontSize;
            SecondRadioWidget.Left = SecondRadioLeft;
            SecondRadioWidget.Top = SecondRadioTop;
            SecondRadioWidget.Height = SecondRadioHeight;
            SecondRadioWidget.Width = SecondRadioWidth;
            SecondRadioWidget.Text = SecondRadioText;
            SecondRadioWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgRadioButton;

            ThirdRadioWidget.BGColor.RGB = ThirdRadioBackColor.RGB;
            ThirdRadioWidget.FontColor.RGB = ThirdRadioFontColor.RGB;
            ThirdRadioWidget.FontSize = ThirdRadioFontSize;
            ThirdRadioWidget.Left = ThirdRadioLeft;
            ThirdRadioWidget.Top = ThirdRadioTop;
            ThirdRadioWidget.Height = ThirdRadioHeight;
            ThirdRadioWidget.Width = ThirdRadioWidth;
            ThirdRadioWidget.Text = ThirdRadioText;
            ThirdRadioWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgRadioButton;

            FirstButWidget.BGColor.RGB = FirstButBackColor.RGB;
            FirstButWidget.FontSize = FirstButFontSize;
            FirstButWidget.FontColor.RGB = FirstButFontColor.RGB;
            FirstButWidget.Left = FirstButLeft;
            FirstButWidget.Top = FirstButTop;
            FirstButWidget.Height = FirstButHeight;
            FirstButWidget.Width = FirstButWidth;
            FirstButWidget.Text = FirstButText;
            FirstButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            SecondButWidget.BGColor.RGB = SecondButBackColor.RGB;
            SecondButWidget.FontSize = SecondButFontSize;
            SecondButWidget.FontColor.RGB = SecondButFontColor.RGB;
            SecondButWidget.Left = SecondButLeft;
            SecondButWidget.Top = SecondButTop;
            SecondButWidget.Height = SecondButHeight;
            SecondButWidget.Width = SecondButWidth;
            SecondButWidget.Text = SecondButText;
            SecondButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            bTextWidgetID = ePadLS1.WidgetContainer.Widgets.Add(TextWidget);
            // The radios are added straight after the text widget; WidgetCheck relies on them
            // being numbered 2, 3 and 4.
            bOne2OneContactMeAppRadioID = ePadLS1.WidgetContainer.Widgets.Add(FirstRadioWidget);
            bOne2OneContactMePhoneRadioID = ePadLS1.WidgetContainer.Widgets.Add(SecondRadioWidget);
            bOne2OneContactMeEmailRadioID = ePadLS1.WidgetContainer.Widgets.Add(ThirdRadioWidget);
            bOne2OneContactMeSubmitID = ePadLS1.WidgetContainer.Widgets.Add(FirstButWidget);
            bOne2OneContactMeNoThanksID = ePadLS1.WidgetContainer.Widgets.Add(SecondButWidget);

            blnWidgetsLoaded = true;

            // The default matches the first radio, so Submit without tapping a radio asks for an
            // appointment.
            ContactCustomer = ContactType.FutureAppointment;
            CurScreenOne2One = CurScreenTypeOne2One.ContactMe;
        }

        /// <summary>
        /// Ends the One2One flow on a screen from One2OneThanks with a message and two buttons,
        /// continue to survey and back to menu. ThanksMessageID 0 uses text attribute 7 and 1 uses
        /// attribute 8; any other value leaves TxtWidgetText as the last builder set it. Callers
        /// pass 0 for declined or missing input and 1 for an accepted offer, appointment, phone
        /// number or email.
        /// </summary>
        public void CreateOne2OneThanksScreen(long ThanksMessageID)
        {
            if (blnWidgetsLoaded)
            {
                ePadLS1.WidgetContainer.Destroy(); blnWidgetsLoaded = false;
            }
            CurScreenOne2One = CurScreenTypeOne2One.None;

            XmlNode xmlNode = xmlFinanceDoc.SelectSingleNode("//Screen[@Name='One2OneThanks']");
            TxtWidgetBGColor = xmlNode.ChildNodes.Item(0).Attributes.Item(0).InnerText;
            TxtWidgetForeColor = xmlNode.ChildNodes.Item(0).Attributes.Item(1).InnerText;
            // Like the start screen, this text child has no text at position 2: font size is at 2
            // and geometry at 3 to 6, with the two messages at 7 and 8.
            TxtWidgetFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(0).Attributes.Item(2).InnerText);
            TxtWidgetWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(3).InnerText);
            TxtWidgetHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(4).InnerText);
            TxtWidgetLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(5).InnerText);
            TxtWidgetTop = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(6).InnerText);
            if (ThanksMessageID == 0)
            {
                TxtWidgetText = "<Html><center><h3><br><br>" + xmlNode.ChildNodes.Item(0).Attributes.Item(7).InnerText + "</h3></Html></center>";
            }
            else if (ThanksMessageID == 1)
            {
                TxtWidgetText = "<Html><center><h3><br><br>" + xmlNode.ChildNodes.Item(0).Attributes.Item(8).InnerText + "</h3></Html></center>";
            }

            FirstButBGColor = xmlNode.ChildNodes.Item(1).Attributes.Item(0).InnerText;
            FirstButForeColor = xmlNode.ChildNodes.Item(1).Attributes.Item(1).InnerText;
            FirstButText = xmlNode.ChildNodes.Item(1).Attributes.Item(2).InnerText;
            FirstButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(1).Attributes.Item(3).InnerText);
            FirstButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(4).InnerText);
            FirstButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(5).InnerText);
            FirstButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(6).InnerText);
            FirstButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(7).InnerText);

            SecondButBGColor = xmlNode.ChildNodes.Item(2).Attributes.Item(0).InnerText;
            SecondButForeColor = xmlNode.ChildNodes.Item(2).Attributes.Item(1).InnerText;
            SecondButText = xmlNode.ChildNodes.Item(2).Attributes.Item(2).InnerText;
            SecondButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(2).Attributes.Item(3).InnerText);
            SecondButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(4).InnerText);
            SecondButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(5).InnerText);
            SecondButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(6).InnerText);
            SecondButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(7).InnerText);

            ePadLSActiveXLib.IlsColor TextBGColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor TextForeColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButFontColor = new ePadLSActiveXLib.lsColorClass();

            // The button colours are parsed once into locals here instead of once per channel; the
            // resulting red, green and blue values are the same.
            var firstButBackground = ColorTranslator.FromHtml(FirstButBGColor);
            var firstButForeground = ColorTranslator.FromHtml(FirstButForeColor);
            var secondButBackground = ColorTranslator.FromHtml(SecondButBGColor);
            var secondButForeground = ColorTranslator.FromHtml(SecondButForeColor);

            TextBGColor.Red = ColorTranslator.FromHtml(TxtWidgetBGColor).R;
            TextBGColor.Green = ColorTranslator.FromHtml(TxtWidgetBGColor).G;
            TextBGColor.Blue = ColorTranslator.FromHtml(TxtWidgetBGColor).B;

            TextForeColor.Red = ColorTranslator.FromHtml(TxtWidgetForeColor).R;
            TextForeColor.Green = ColorTranslator.FromHtml(TxtWidgetForeColor).G;
            TextForeColor.Blue = ColorTranslator.FromHtml(TxtWidgetForeColor).B;

            FirstButBackColor.Red = firstButBackground.R;
            FirstButBackColor.Green = firstButBackground.G;
            FirstButBackColor.Blue = firstButBackground.B;

            FirstButFontColor.Red = firstButForeground.R;
            FirstButFontColor.Green = firstButForeground.G;
            FirstButFontColor.Blue = firstButForeground.B;

            SecondButBackColor.Red = secondButBackground.R;
            SecondButBackColor.Green = secondButBackground.G;
            SecondButBackColor.Blue = secondButBackground.B;

            SecondButFontColor.Red = secondButForeground.R;
            SecondButFontColor.Green = secondButForeground.G;
            SecondButFontColor.Blue = secondButForeground.B;

            ePadLSActiveXLib.lsWidget TextWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget FirstButWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget SecondButWidget = new ePadLSActiveXLib.lsWidgetClass();

            TextWidget.BGColor.RGB = TextBGColor.RGB;
            TextWidget.Text = TxtWidgetText;
            TextWidget.FontSize = TxtWidgetFontSize;
            TextWidget.FontColor.RGB = TextForeColor.RGB;
            TextWidget.Height = TxtWidgetHeight;
            TextWidget.Width = TxtWidgetWidth;
            TextWidget.Left = TxtWidgetLeft;
            TextWidget.Top = TxtWidgetTop;
            TextWidget.Type = ePadLSActiveXLib.lsWidgetType.lsWidgetTypeHTML;

            FirstButWidget.BGColor.RGB = FirstButBackColor.RGB;
            FirstButWidget.FontSize = FirstButFontSize;
            FirstButWidget.FontColor.RGB = FirstButFontColor.RGB;
            FirstButWidget.Left = FirstButLeft;
            FirstButWidget.Top = FirstButTop;
            FirstButWidget.Height = FirstButHeight;
            FirstButWidget.Width = FirstButWidth;
            FirstButWidget.Text = FirstButText;
            FirstButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            SecondButWidget.BGColor.RGB = SecondButBackColor.RGB;
            SecondButWidget.FontSize = SecondButFontSize;
            SecondButWidget.FontColor.RGB = SecondButFontColor.RGB;
            SecondButWidget.Left = SecondButLeft;
            SecondButWidget.Top = SecondButTop;
            SecondButWidget.Height = SecondButHeight;
            SecondButWidget.Width = SecondButWidth;
            SecondButWidget.Text = SecondButText;
            SecondButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            // These IDs are what the thanksMessage branch of WidgetPress compares against.
            bTextWidgetID = ePadLS1.WidgetContainer.Widgets.Add(TextWidget);
            bOne2OneThanksFirstButID = ePadLS1.WidgetContainer.Widgets.Add(FirstButWidget);
            bOne2OneThanksSecondButID = ePadLS1.WidgetContainer.Widgets.Add(SecondButWidget);

            blnWidgetsLoaded = true;
            // thanksMessage is set last, after the two button IDs are stored.
            CurScreenOne2One = CurScreenTypeOne2One.thanksMessage;
        }

        /// <summary>
        /// Clears the widgets and opens the pad's on-screen keyboard for an email address of up to
        /// 100 characters. The typed text, or a cancel, comes back in ePadLS1_KeyboardOutput, which
        /// builds the thanks screen. CurScreenOne2One stays ContactMe meanwhile.
        /// </summary>
        public void LoadKeyBoard()
        {
            if (blnWidgetsLoaded)
            {
                ePadLS1.WidgetContainer.Destroy(); blnWidgetsLoaded = false;
            }

            ePadLSActiveXLib.lsKeyboard ScreenKeyboard = null;
            ScreenKeyboard = ePadLS1.KeyboardWidget;
            ScreenKeyboard.AcceptButtonCaption = "Finish";
            ScreenKeyboard.Caption = "Please enter your email address";
            ScreenKeyboard.MaxLength = 100;
            // The caption, accept button text and length limit are set before Show so the keyboard
            // opens with them.
            ScreenKeyboard.Show(true);
        }

        /// <summary>
        /// Same as LoadKeyBoard but with the pinpad, for a phone number of up to 12 characters; the
        /// result comes back in ePadLS1_PinpadOutput.
        /// </summary>
        public void LoadPinBoard()
        {
            if (blnWidgetsLoaded)
            {
                ePadLS1.WidgetContainer.Destroy(); blnWidgetsLoaded = false;
            }

            ePadLSActiveXLib.lsPinpad objPin = null;
            objPin = ePadLS1.PinpadWidget;
            objPin.AcceptButtonCaption = "Finish";
            objPin.Caption = "Please enter your phone number";
            objPin.MaxLength = 12;
            objPin.Show(true);
        }

        #endregion

        #region "Survey Demo functions/events"

        /// <summary>
        /// Shows the survey invitation from the Screen named SurveyStartScreen: HTML text and two
        /// buttons, start and cancel. It turns off the ink region but does not destroy existing
        /// widgets, so callers clear the pad first; the One2One thanks handler does this before
        /// StartSurveyDemo.
        /// </summary>
        public void CreateSurveyFirstScreen()
        {
            inkRegion.Enabled = false;
            inkRegion.ShowInkTrails = false;
            ePadLS1.SendSettings(false);
            // None until the two buttons have IDs; displayMessage is set at the end.
            CurScreenSurvey = CurScreenTypeSurvey.None;

            XmlNode xmlNode = xmlFinanceDoc.SelectSingleNode("//Screen[@Name='SurveyStartScreen']");
            TxtWidgetBGColor = xmlNode.ChildNodes.Item(0).Attributes.Item(0).InnerText;
            TxtWidgetForeColor = xmlNode.ChildNodes.Item(0).Attributes.Item(1).InnerText;
            TxtWidgetText = xmlNode.ChildNodes.Item(0).Attributes.Item(2).InnerText;
            TxtWidgetFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(0).Attributes.Item(3).InnerText);
            TxtWidgetWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(4).InnerText);
            TxtWidgetHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(5).InnerText);
            TxtWidgetLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(6).InnerText);
            TxtWidgetTop = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(7).InnerText);

            FirstButBGColor = xmlNode.ChildNodes.Item(1).Attributes.Item(0).InnerText;
            FirstButForeColor = xmlNode.ChildNodes.Item(1).Attributes.Item(1).InnerText;
            FirstButText = xmlNode.ChildNodes.Item(1).Attributes.Item(2).InnerText;
            FirstButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(1).Attributes.Item(3).InnerText);
            FirstButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(4).InnerText);
            FirstButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(5).InnerText);
            FirstButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(6).InnerText);
            FirstButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(7).InnerText);

            SecondButBGColor = xmlNode.ChildNodes.Item(2).Attributes.Item(0).InnerText;
            SecondButForeColor = xmlNode.ChildNodes.Item(2).Attributes.Item(1).InnerText;
            SecondButText = xmlNode.ChildNodes.Item(2).Attributes.Item(2).InnerText;
            SecondButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(2).Attributes.Item(3).InnerText);
            SecondButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(4).InnerText);
            SecondButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(5).InnerText);
            SecondButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(6).InnerText);
            SecondButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(7).InnerText);

            ePadLSActiveXLib.IlsColor TextBGColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor TextForeColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButFontColor = new ePadLSActiveXLib.lsColorClass();

            TextBGColor.Red = ColorTranslator.FromHtml(TxtWidgetBGColor).R;
            TextBGColor.Green = ColorTranslator.FromHtml(TxtWidgetBGColor).G;
            TextBGColor.Blue = ColorTranslator.FromHtml(TxtWidgetBGColor).B;

            TextForeColor.Red = ColorTranslator.FromHtml(TxtWidgetForeColor).R;
            TextForeColor.Green = ColorTranslator.FromHtml(TxtWidgetForeColor).G;
            TextForeColor.Blue = ColorTranslator.FromHtml(TxtWidgetForeColor).B;

            FirstButBackColor.Red = ColorTranslator.FromHtml(this.FirstButBGColor).R;
            FirstButBackColor.Green = ColorTranslator.FromHtml(this.FirstButBGColor).G;
            FirstButBackColor.Blue = ColorTranslator.FromHtml(this.FirstButBGColor).B;

            FirstButFontColor.Red = ColorTranslator.FromHtml(this.FirstButForeColor).R;
            FirstButFontColor.Green = ColorTranslator.FromHtml(this.FirstButForeColor).G;
            FirstButFontColor.Blue = ColorTranslator.FromHtml(this.FirstButForeColor).B;

            SecondButBackColor.Red = ColorTranslator.FromHtml(this.SecondButBGColor).R;
            SecondButBackColor.Green = ColorTranslator.FromHtml(this.SecondButBGColor).G;
            SecondButBackColor.Blue = ColorTranslator.FromHtml(this.SecondButBGColor).B;

            SecondButFontColor.Red = ColorTranslator.FromHtml(this.SecondButForeColor).R;
            SecondButFontColor.Green = ColorTranslator.FromHtml(this.SecondButForeColor).G;
            SecondButFontColor.Blue = ColorTranslator.FromHtml(this.SecondButForeColor).B;

            ePadLSActiveXLib.lsWidget TextWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget FirstButWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget SecondButWidget = new ePadLSActiveXLib.lsWidgetClass();

            TextWidget.BGColor.RGB = TextBGColor.RGB;
            // The same three-line-break h2 wrapper as the screen after the slideshow, added here
            // when the widget text is set rather than when the field is read.
            TextWidget.Text = "<html><body><center> <h2><br><br><br>" + TxtWidgetText + "</h2></center></body></html>";
            TextWidget.FontColor.RGB = TextForeColor.RGB;
            TextWidget.Height = TxtWidgetHeight;
            TextWidget.Width = TxtWidgetWidth;
            TextWidget.Left = TxtWidgetLeft;
            TextWidget.Top = TxtWidgetTop;
            TextWidget.FontSize = TxtWidgetFontSize;
            TextWidget.Type = ePadLSActiveXLib.lsWidgetType.lsWidgetTypeHTML;

            FirstButWidget.BGColor.RGB = FirstButBackColor.RGB;
            FirstButWidget.FontSize = FirstButFontSize;
            FirstButWidget.FontColor.RGB = FirstButFontColor.RGB;
            FirstButWidget.Left = FirstButLeft;
            FirstButWidget.Top = FirstButTop;
            FirstButWidget.Height = FirstButHeight;
            FirstButWidget.Width = FirstButWidth;
            FirstButWidget.Text = FirstButText;
            FirstButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            SecondButWidget.BGColor.RGB = SecondButBackColor.RGB;
            SecondButWidget.FontSize = SecondButFontSize;
            SecondButWidget.FontColor.RGB = SecondButFontColor.RGB;
            SecondButWidget.Left = SecondButLeft;
            SecondButWidget.Top = SecondButTop;
            SecondButWidget.Height = SecondButHeight;
            SecondButWidget.Width = SecondButWidth;
            SecondButWidget.Text = SecondButText;
            SecondButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            // Text first, then start and cancel; WidgetPress checks the second of these as a
            // cancel on every survey screen.
            bTextWidgetID = ePadLS1.WidgetContainer.Widgets.Add(TextWidget);
            bSurveyFirstScreenFirstButID = ePadLS1.WidgetContainer.Widgets.Add(FirstButWidget);
            bSurveyFirstScreenSecondButID = ePadLS1.WidgetContainer.Widgets.Add(SecondButWidget);

            blnWidgetsLoaded = true;
            // displayMessage lets WidgetPress accept both the start button and the cancel button.
            CurScreenSurvey = CurScreenTypeSurvey.displayMessage;
        }

        /// <summary>
        /// Builds question 1, 2 or 3 from SurveyQuestion1, SurveyQuestion2 or SurveyQuestion3: text
        /// at child 0, five answer radios at children 1 to 5, and submit and cancel buttons at 6
        /// and 7. Any other QuestionNo leaves xmlNode null and the first attribute read throws. The
        /// question text goes to the pad as given, without an HTML wrapper.
        /// </summary>
        public void CreateSurveyQuestionScreen(long QuestionNo)
        {
            if (blnWidgetsLoaded)
            {
                ePadLS1.WidgetContainer.Destroy(); blnWidgetsLoaded = false;
            }
            // None during the rebuild; the matching branch at the end sets firstQuestion,
            // secondQuestion or thirdQuestion.
            CurScreenSurvey = CurScreenTypeSurvey.None;

            XmlNode xmlNode = null;
            if (QuestionNo == 1)
            {
                xmlNode = xmlFinanceDoc.SelectSingleNode("//Screen[@Name='SurveyQuestion1']");
            }
            else if (QuestionNo == 2)
            {
                xmlNode = xmlFinanceDoc.SelectSingleNode("//Screen[@Name='SurveyQuestion2']");
            }
            else if (QuestionNo == 3)
            {
                xmlNode = xmlFinanceDoc.SelectSingleNode("//Screen[@Name='SurveyQuestion3']");
            }

            TxtWidgetBGColor = xmlNode.ChildNodes.Item(0).Attributes.Item(0).InnerText;
            TxtWidgetForeColor = xmlNode.ChildNodes.Item(0).Attributes.Item(1).InnerText;
            TxtWidgetText = xmlNode.ChildNodes.Item(0).Attributes.Item(2).InnerText;
            TxtWidgetFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(0).Attributes.Item(3).InnerText);
            TxtWidgetWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(4).InnerText);
            TxtWidgetHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(5).InnerText);
            TxtWidgetLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(6).InnerText);
            TxtWidgetTop = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(7).InnerText);

            FirstRadioBGColor = xmlNode.ChildNodes.Item(1).Attributes.Item(0).InnerText;
            FirstRadioForeColor = xmlNode.ChildNodes.Item(1).Attributes.Item(1).InnerText;
            FirstRadioText = xmlNode.ChildNodes.Item(1).Attributes.Item(2).InnerText;
            FirstRadioFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(1).Attributes.Item(3).InnerText);
            FirstRadioWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(4).InnerText);
            FirstRadioHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(5).InnerText);
            FirstRadioLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(6).InnerText);
            FirstRadioTop = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(7).InnerText);
            // As on the contact-me screen, only the first radio has an initial Checked attribute.
            FirstRadioChecked = Convert.ToBoolean(xmlNode.ChildNodes.Item(1).Attributes.Item(8).InnerText);

            SecondRadioBGColor = xmlNode.ChildNodes.Item(2).Attributes.Item(0).InnerText;
            SecondRadioForeColor = xmlNode.ChildNodes.Item(2).Attributes.Item(1).InnerText;
            SecondRadioText = xmlNode.ChildNodes.Item(2).Attributes.Item(2).InnerText;
            SecondRadioFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(2).Attributes.Item(3).InnerText);
            SecondRadioWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(4).InnerText);
            SecondRadioHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(5).InnerText);
            SecondRadioLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(6).InnerText);
            SecondRadioTop = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(7).InnerText);

            ThirdRadioBGColor = xmlNode.ChildNodes.Item(3).Attributes.Item(0).InnerText;
            ThirdRadioForeColor = xmlNode.ChildNodes.Item(3).Attributes.Item(1).InnerText;
            ThirdRadioText = xmlNode.ChildNodes.Item(3).Attributes.Item(2).InnerText;
            ThirdRadioFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(3).Attributes.Item(3).InnerText);
            ThirdRadioWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(3).Attributes.Item(4).InnerText);
            ThirdRadioHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(3).Attributes.Item(5).InnerText);
            ThirdRadioLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(3).Attributes.Item(6).InnerText);
            ThirdRadioTop = Convert.ToInt16(xmlNode.ChildNodes.Item(3).Attributes.Item(7).InnerText);

            FourthRadioBGColor = xmlNode.ChildNodes.Item(4).Attributes.Item(0).InnerText;
            FourthRadioForeColor = xmlNode.ChildNodes.Item(4).Attributes.Item(1).InnerText;
            FourthRadioText = xmlNode.ChildNodes.Item(4).Attributes.Item(2).InnerText;
            FourthRadioFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(4).Attributes.Item(3).InnerText);
            FourthRadioWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(4).Attributes.Item(4).InnerText);
            FourthRadioHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(4).Attributes.Item(5).InnerText);
            FourthRadioLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(4).Attributes.Item(6).InnerText);
            FourthRadioTop = Convert.ToInt16(xmlNode.ChildNodes.Item(4).Attributes.Item(7).InnerText);

            FifthRadioBGColor = xmlNode.ChildNodes.Item(5).Attributes.Item(0).InnerText;
            FifthRadioForeColor = xmlNode.ChildNodes.Item(5).Attributes.Item(1).InnerText;
            FifthRadioText = xmlNode.ChildNodes.Item(5).Attributes.Item(2).InnerText;
            FifthRadioFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(5).Attributes.Item(3).InnerText);
            FifthRadioWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(5).Attributes.Item(4).InnerText);
            FifthRadioHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(5).Attributes.Item(5).InnerText);
            FifthRadioLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(5).Attributes.Item(6).InnerText);
            FifthRadioTop = Convert.ToInt16(xmlNode.ChildNodes.Item(5).Attributes.Item(7).InnerText);

            FirstButBGColor = xmlNode.ChildNodes.Item(6).Attributes.Item(0).InnerText;
            FirstButForeColor = xmlNode.ChildNodes.Item(6).Attributes.Item(1).InnerText;
            FirstButText = xmlNode.ChildNodes.Item(6).Attributes.Item(2).InnerText;
            FirstButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(6).Attributes.Item(3).InnerText);
            FirstButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(6).Attributes.Item(4).InnerText);
            FirstButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(6).Attributes.Item(5).InnerText);
            FirstButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(6).Attributes.Item(6).InnerText);
            FirstButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(6).Attributes.Item(7).InnerText);

            SecondButBGColor = xmlNode.ChildNodes.Item(7).Attributes.Item(0).InnerText;
            SecondButForeColor = xmlNode.ChildNodes.Item(7).Attributes.Item(1).InnerText;
            SecondButText = xmlNode.ChildNodes.Item(7).Attributes.Item(2).InnerText;
            SecondButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(7).Attributes.Item(3).InnerText);
            SecondButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(7).Attributes.Item(4).InnerText);
            SecondButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(7).Attributes.Item(5).InnerText);
            SecondButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(7).Attributes.Item(6).InnerText);
            SecondButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(7).Attributes.Item(7).InnerText);

            ePadLSActiveXLib.IlsColor TextBGColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor TextForeColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstRadioBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstRadioFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondRadioBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondRadioFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor ThirdRadioBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor ThirdRadioFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FourthRadioBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FourthRadioFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FifthRadioBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FifthRadioFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButFontColor = new ePadLSActiveXLib.lsColorClass();

            // Each line converts one #RRGGBB or named colour into the red, green and blue of one
            // pad colour object.
            TextBGColor.Red = ColorTranslator.FromHtml(TxtWidgetBGColor).R; TextBGColor.Green = ColorTranslator.FromHtml(TxtWidgetBGColor).G; TextBGColor.Blue = ColorTranslator.FromHtml(TxtWidgetBGColor).B;
            TextForeColor.Red = ColorTranslator.FromHtml(TxtWidgetForeColor).R; TextForeColor.Green = ColorTranslator.FromHtml(TxtWidgetForeColor).G; TextForeColor.Blue = ColorTranslator.FromHtml(TxtWidgetForeColor).B;
            FirstRadioBackColor.Red = ColorTranslator.FromHtml(this.FirstRadioBGColor).R; FirstRadioBackColor.Green = ColorTranslator.FromHtml(this.FirstRadioBGColor).G; FirstRadioBackColor.Blue = ColorTranslator.FromHtml(this.FirstRadioBGColor).B;
            FirstRadioFontColor.Red = ColorTranslator.FromHtml(this.FirstRadioForeColor).R; FirstRadioFontColor.Green = ColorTranslator.FromHtml(this.FirstRadioForeColor).G; FirstRadioFontColor.Blue = ColorTranslator.FromHtml(this.FirstRadioForeColor).B;
            SecondRadioBackColor.Red = ColorTranslator.FromHtml(this.SecondRadioBGColor).R; SecondRadioBackColor.Green = ColorTranslator.FromHtml(this.SecondRadioBGColor).G; SecondRadioBackColor.Blue = ColorTranslator.FromHtml(this.SecondRadioBGColor).B;
            SecondRadioFontColor.Red = ColorTranslator.FromHtml(this.SecondRadioForeColor).R; SecondRadioFontColor.Green = ColorTranslator.FromHtml(this.SecondRadioForeColor).G; SecondRadioFontColor.Blue = ColorTranslator.FromHtml(this.SecondRadioForeColor).B;
            ThirdRadioBackColor.Red = ColorTranslator.FromHtml(this.ThirdRadioBGColor).R; ThirdRadioBackColor.Green = ColorTranslator.FromHtml(this.ThirdRadioBGColor).G; ThirdRadioBackColor.Blue = ColorTranslator.FromHtml(this.ThirdRadioBGColor).B;
            ThirdRadioFontColor.Red = ColorTranslator.FromHtml(this.ThirdRadioForeColor).R; ThirdRadioFontColor.Green = ColorTranslator.FromHtml(this.ThirdRadioForeColor).G; ThirdRadioFontColor.Blue = ColorTranslator.FromHtml(this.ThirdRadioForeColor).B;
            FourthRadioBackColor.Red = ColorTranslator.FromHtml(this.FourthRadioBGColor).R; FourthRadioBackColor.Green = ColorTranslator.FromHtml(this.FourthRadioBGColor).G; FourthRadioBackColor.Blue = ColorTranslator.FromHtml(this.FourthRadioBGColor).B;
            FourthRadioFontColor.Red = ColorTranslator.FromHtml(this.FourthRadioForeColor).R; FourthRadioFontColor.Green = ColorTranslator.FromHtml(this.FourthRadioForeColor).G; FourthRadioFontColor.Blue = ColorTranslator.FromHtml(this.FourthRadioForeColor).B;
            FifthRadioBackColor.Red = ColorTranslator.FromHtml(this.FifthRadioBGColor).R; FifthRadioBackColor.Green = ColorTranslator.FromHtml(this.FifthRadioBGColor).G; FifthRadioBackColor.Blue = ColorTranslator.FromHtml(this.FifthRadioBGColor).B;
            FifthRadioFontColor.Red = ColorTranslator.FromHtml(this.FifthRadioForeColor).R; FifthRadioFontColor.Green = ColorTranslator.FromHtml(this.FifthRadioForeColor).G; FifthRadioFontColor.Blue = ColorTranslator.FromHtml(this.FifthRadioForeColor).B;
            FirstButBackColor.Red = ColorTranslator.FromHtml(this.FirstButBGColor).R; FirstButBackColor.Green = ColorTranslator.FromHtml(this.FirstButBGColor).G; FirstButBackColor.Blue = ColorTranslator.FromHtml(this.FirstButBGColor).B;
            FirstButFontColor.Red = ColorTranslator.FromHtml(this.FirstButForeColor).R; FirstButFontColor.Green = ColorTranslator.FromHtml(this.FirstButForeColor).G; FirstButFontColor.Blue = ColorTranslator.FromHtml(this.FirstButForeColor).B;
            SecondButBackColor.Red = ColorTranslator.FromHtml(this.SecondButBGColor).R; SecondButBackColor.Green = ColorTranslator.FromHtml(this.SecondButBGColor).G; SecondButBackColor.Blue = ColorTranslator.FromHtml(this.SecondButBGColor).B;
            SecondButFontColor.Red = ColorTranslator.FromHtml(this.SecondButForeColor).R; SecondButFontColor.Green = ColorTranslator.FromHtml(this.SecondButForeColor).G; SecondButFontColor.Blue = ColorTranslator.FromHtml(this.SecondButForeColor).B;

            ePadLSActiveXLib.lsWidget TextWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget FirstRadioWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget SecondRadioWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget ThirdRadioWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget FourthRadioWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget FifthRadioWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget FirstButWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget SecondButWidget = new ePadLSActiveXLib.lsWidgetClass();

            TextWidget.BGColor.RGB = TextBGColor.RGB;
            TextWidget.Text = TxtWidgetText;
            TextWidget.FontSize = TxtWidgetFontSize;
            TextWidget.FontColor.RGB = TextForeColor.RGB;
            TextWidget.Height = TxtWidgetHeight;
            TextWidget.Width = TxtWidgetWidth;
            TextWidget.Left = TxtWidgetLeft;
            TextWidget.Top = TxtWidgetTop;
            TextWidget.Type = ePadLSActiveXLib.lsWidgetType.lsWidgetTypeHTML;

            FirstRadioWidget.BGColor.RGB = FirstRadioBackColor.RGB;
            FirstRadioWidget.FontColor.RGB = FirstRadioFontColor.RGB;
            FirstRadioWidget.Checked = FirstRadioChecked;
            FirstRadioWidget.FontSize = FirstRadioFontSize;
            FirstRadioWidget.Left = FirstRadioLeft;
            FirstRadioWidget.Top = FirstRadioTop;
            FirstRadioWidget.Height = FirstRadioHeight;
            FirstRadioWidget.Width = FirstRadioWidth;
            FirstRadioWidget.Text = FirstRadioText;
            FirstRadioWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgRadioButton;

            SecondRadioWidget.BGColor.RGB = SecondRadioBackColor.RGB;
            SecondRadioWidget.FontColor.RGB = SecondRadioFontColor.RGB;
            SecondRadioWidget.FontSize = SecondRadioFontSize;
            SecondRadioWidget.Left = SecondRadioLeft;
            SecondRadioWidget.Top = SecondRadioTop;
            SecondRadioWidget.Height = SecondRadioHeight;
            SecondRadioWidget.Width = SecondRadioWidth;
            SecondRadioWidget.Text = SecondRadioText;
            SecondRadioWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgRadioButton;

            ThirdRadioWidget.BGColor.RGB = ThirdRadioBackColor.RGB;
            ThirdRadioWidget.FontColor.RGB = ThirdRadioFontColor.RGB;
            ThirdRadioWidget.FontSize = ThirdRadioFontSize;
            ThirdRadioWidget.Left = ThirdRadioLeft;
            ThirdRadioWidget.Top = ThirdRadioTop;
            ThirdRadioWidget.Height = ThirdRadioHeight;
            ThirdRadioWidget.Width = ThirdRadioWidth;
            ThirdRadioWidget.Text = ThirdRadioText;
            ThirdRadioWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgRadioButton;

            FourthRadioWidget.BGColor.RGB = FourthRadioBackColor.RGB;
            FourthRadioWidget.FontColor.RGB = FourthRadioFontColor.RGB;
            FourthRadioWidget.FontSize = FourthRadioFontSize;
            FourthRadioWidget.Left = FourthRadioLeft;
            FourthRadioWidget.Top = FourthRadioTop;
            FourthRadioWidget.Height = FourthRadioHeight;
            FourthRadioWidget.Width = FourthRadioWidth;
            FourthRadioWidget.Text = FourthRadioText;
            FourthRadioWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgRadioButton;

            FifthRadioWidget.BGColor.RGB = FifthRadioBackColor.RGB;
            FifthRadioWidget.FontColor.RGB = FifthRadioFontColor.RGB;
            FifthRadioWidget.FontSize = FifthRadioFontSize;
            FifthRadioWidget.Left = FifthRadioLeft;
            FifthRadioWidget.Top = FifthRadioTop;
            FifthRadioWidget.Height = FifthRadioHeight;
            FifthRadioWidget.Width = FifthRadioWidth;
            FifthRadioWidget.Text = FifthRadioText;
            FifthRadioWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgRadioButton;

            FirstButWidget.BGColor.RGB = FirstButBackColor.RGB;
            FirstButWidget.FontSize = FirstButFontSize;
            FirstButWidget.FontColor.RGB = FirstButFontColor.RGB;
            FirstButWidget.Left = FirstButLeft;
            FirstButWidget.Top = FirstButTop;
            FirstButWidget.Height = FirstButHeight;
            FirstButWidget.Width = FirstButWidth;
            FirstButWidget.Text = FirstButText;
            FirstButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            SecondButWidget.BGColor.RGB = SecondButBackColor.RGB;
            SecondButWidget.FontSize = SecondButFontSize;
            SecondButWidget.FontColor.RGB = SecondButFontColor.RGB;
            SecondButWidget.Left = SecondButLeft;
            SecondButWidget.Top = SecondButTop;
            SecondButWidget.Height = SecondButHeight;
            SecondButWidget.Width = SecondButWidth;
            SecondButWidget.Text = SecondButText;
            SecondButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            // The three branches add the same eight widgets in the same order and differ only in
            // which submit and cancel fields receive the IDs, which answer field is preset and
            // which screen state is set. If numbering starts at 1 with the text widget, the radios
            // take 2 to 6, the numbers WidgetCheck matches.
            if (QuestionNo == 1)
            {
                bTextWidgetID = ePadLS1.WidgetContainer.Widgets.Add(TextWidget);
                bSurveyQuestionOpt1RadioID = ePadLS1.WidgetContainer.Widgets.Add(FirstRadioWidget);
                bSurveyQuestionOpt2RadioID = ePadLS1.WidgetContainer.Widgets.Add(SecondRadioWidget);
                bSurveyQuestionOpt3RadioID = ePadLS1.WidgetContainer.Widgets.Add(ThirdRadioWidget);
                bSurveyQuestionOpt4RadioID = ePadLS1.WidgetContainer.Widgets.Add(FourthRadioWidget);
                bSurveyQuestionOpt5RadioID = ePadLS1.WidgetContainer.Widgets.Add(FifthRadioWidget);
                bSurveyQuestion1SubmitButID = ePadLS1.WidgetContainer.Widgets.Add(FirstButWidget);
                bSurveyQuestion1CancelButID = ePadLS1.WidgetContainer.Widgets.Add(SecondButWidget);

                // Preset answer: submitting question 1 without tapping a radio records
                // firstAnswer.
                userAnsweredFQ = firstAnswer;
                CurScreenSurvey = CurScreenTypeSurvey.firstQuestion;
            }

            else if (QuestionNo == 2)
            {
                bTextWidgetID = ePadLS1.WidgetContainer.Widgets.Add(TextWidget);
                bSurveyQuestionOpt1RadioID = ePadLS1.WidgetContainer.Widgets.Add(FirstRadioWidget);
                bSurveyQuestionOpt2RadioID = ePadLS1.WidgetContainer.Widgets.Add(SecondRadioWidget);
                bSurveyQuestionOpt3RadioID = ePadLS1.WidgetContainer.Widgets.Add(ThirdRadioWidget);
                bSurveyQuestionOpt4RadioID = ePadLS1.WidgetContainer.Widgets.Add(FourthRadioWidget);
                bSurveyQuestionOpt5RadioID = ePadLS1.WidgetContainer.Widgets.Add(FifthRadioWidget);
                bSurveyQuestion2SubmitButID = ePadLS1.WidgetContainer.Widgets.Add(FirstButWidget);
                bSurveyQuestion2CancelButID = ePadLS1.WidgetContainer.Widgets.Add(SecondButWidget);

                // Preset answer for question 2, recorded if no radio is tapped before Submit.
                userAnsweredSQ = firstAnswer;
                CurScreenSurvey = CurScreenTypeSurvey.secondQuestion;
            }

            else if (QuestionNo == 3)
            {
                bTextWidgetID = ePadLS1.WidgetContainer.Widgets.Add(TextWidget);
                bSurveyQuestionOpt1RadioID = ePadLS1.WidgetContainer.Widgets.Add(FirstRadioWidget);
                bSurveyQuestionOpt2RadioID = ePadLS1.WidgetContainer.Widgets.Add(SecondRadioWidget);
                bSurveyQuestionOpt3RadioID = ePadLS1.WidgetContainer.Widgets.Add(ThirdRadioWidget);
                bSurveyQuestionOpt4RadioID = ePadLS1.WidgetContainer.Widgets.Add(FourthRadioWidget);
                bSurveyQuestionOpt5RadioID = ePadLS1.WidgetContainer.Widgets.Add(FifthRadioWidget);
                bSurveyQuestion3SubmitButID = ePadLS1.WidgetContainer.Widgets.Add(FirstButWidget);
                bSurveyQuestion3CancelButID = ePadLS1.WidgetContainer.Widgets.Add(SecondButWidget);

                // Preset answer for question 3, recorded if no radio is tapped before Submit.
                userAnsweredTQ = firstAnswer;
                CurScreenSurvey = CurScreenTypeSurvey.thirdQuestion;
            }
            // Set after whichever branch ran, so teardown in the next builder or in ShowMainMenu
            // destroys these widgets.
            blnWidgetsLoaded = true;
        }

        /// <summary>
        /// Final survey screen from SurveyThanks: a message and two buttons, restart the slideshow
        /// or return to the menu. ThanksTextID 0, used for a cancel, takes attribute 7 and 1, used
        /// after question 3, takes attribute 8; other values keep the previous TxtWidgetText.
        /// </summary>
        public void CreateSurveyThanksScreen(long ThanksTextID)
        {
            if (blnWidgetsLoaded)
            {
                ePadLS1.WidgetContainer.Destroy(); blnWidgetsLoaded = false;
            }
            CurScreenSurvey = CurScreenTypeSurvey.None;

            XmlNode xmlNode = null;
            xmlNode = xmlFinanceDoc.SelectSingleNode("//Screen[@Name='SurveyThanks']");
            TxtWidgetBGColor = xmlNode.ChildNodes.Item(0).Attributes.Item(0).InnerText;
            TxtWidgetForeColor = xmlNode.ChildNodes.Item(0).Attributes.Item(1).InnerText;
            // The text child uses the thanks layout: font size at position 2, geometry at 3 to 6
            // and the two messages at 7 and 8.
            TxtWidgetFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(0).Attributes.Item(2).InnerText);
            TxtWidgetWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(3).InnerText);
            TxtWidgetHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(4).InnerText);
            TxtWidgetLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(5).InnerText);
            TxtWidgetTop = Convert.ToInt16(xmlNode.ChildNodes.Item(0).Attributes.Item(6).InnerText);

            if (ThanksTextID == 0)
            {
                // Both messages get the same centred h2 wrapper with one line break above.
                TxtWidgetText = "<Html><center><br><h2>" + xmlNode.ChildNodes.Item(0).Attributes.Item(7).InnerText + "</h2></Html></center>";
            }
            else if (ThanksTextID == 1)
            {
                TxtWidgetText = "<Html><center><br><h2>" + xmlNode.ChildNodes.Item(0).Attributes.Item(8).InnerText + "</h2></Html></center>";
            }

            FirstButBGColor = xmlNode.ChildNodes.Item(1).Attributes.Item(0).InnerText;
            FirstButForeColor = xmlNode.ChildNodes.Item(1).Attributes.Item(1).InnerText;
            FirstButText = xmlNode.ChildNodes.Item(1).Attributes.Item(2).InnerText;
            FirstButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(1).Attributes.Item(3).InnerText);
            FirstButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(4).InnerText);
            FirstButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(5).InnerText);
            FirstButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(6).InnerText);
            FirstButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(1).Attributes.Item(7).InnerText);

            SecondButBGColor = xmlNode.ChildNodes.Item(2).Attributes.Item(0).InnerText;
            SecondButForeColor = xmlNode.ChildNodes.Item(2).Attributes.Item(1).InnerText;
            SecondButText = xmlNode.ChildNodes.Item(2).Attributes.Item(2).InnerText;
            SecondButFontSize = Convert.ToByte(xmlNode.ChildNodes.Item(2).Attributes.Item(3).InnerText);
            SecondButWidth = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(4).InnerText);
            SecondButHeight = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(5).InnerText);
            SecondButLeft = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(6).InnerText);
            SecondButTop = Convert.ToInt16(xmlNode.ChildNodes.Item(2).Attributes.Item(7).InnerText);

            ePadLSActiveXLib.IlsColor TextBGColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor TextForeColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor FirstButFontColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButBackColor = new ePadLSActiveXLib.lsColorClass();
            ePadLSActiveXLib.IlsColor SecondButFontColor = new ePadLSActiveXLib.lsColorClass();

            TextBGColor.Red = ColorTranslator.FromHtml(TxtWidgetBGColor).R; TextBGColor.Green = ColorTranslator.FromHtml(TxtWidgetBGColor).G; TextBGColor.Blue = ColorTranslator.FromHtml(TxtWidgetBGColor).B;
            TextForeColor.Red = ColorTranslator.FromHtml(TxtWidgetForeColor).R; TextForeColor.Green = ColorTranslator.FromHtml(TxtWidgetForeColor).G; TextForeColor.Blue = ColorTranslator.FromHtml(TxtWidgetForeColor).B;
            FirstButBackColor.Red = ColorTranslator.FromHtml(this.FirstButBGColor).R; FirstButBackColor.Green = ColorTranslator.FromHtml(this.FirstButBGColor).G; FirstButBackColor.Blue = ColorTranslator.FromHtml(this.FirstButBGColor).B;
            FirstButFontColor.Red = ColorTranslator.FromHtml(this.FirstButForeColor).R; FirstButFontColor.Green = ColorTranslator.FromHtml(this.FirstButForeColor).G; FirstButFontColor.Blue = ColorTranslator.FromHtml(this.FirstButForeColor).B;
            SecondButBackColor.Red = ColorTranslator.FromHtml(this.SecondButBGColor).R; SecondButBackColor.Green = ColorTranslator.FromHtml(this.SecondButBGColor).G; SecondButBackColor.Blue = ColorTranslator.FromHtml(this.SecondButBGColor).B;
            SecondButFontColor.Red = ColorTranslator.FromHtml(this.SecondButForeColor).R; SecondButFontColor.Green = ColorTranslator.FromHtml(this.SecondButForeColor).G; SecondButFontColor.Blue = ColorTranslator.FromHtml(this.SecondButForeColor).B;

            ePadLSActiveXLib.lsWidget TextWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget FirstButWidget = new ePadLSActiveXLib.lsWidgetClass();
            ePadLSActiveXLib.lsWidget SecondButWidget = new ePadLSActiveXLib.lsWidgetClass();

            TextWidget.BGColor.RGB = TextBGColor.RGB;
            TextWidget.Text = TxtWidgetText;
            TextWidget.FontSize = TxtWidgetFontSize;
            TextWidget.FontColor.RGB = TextForeColor.RGB;
            TextWidget.Height = TxtWidgetHeight;
            TextWidget.Width = TxtWidgetWidth;
            TextWidget.Left = TxtWidgetLeft;
            TextWidget.Type = ePadLSActiveXLib.lsWidgetType.lsWidgetTypeHTML;
            TextWidget.Top = TxtWidgetTop;

            FirstButWidget.BGColor.RGB = FirstButBackColor.RGB;
            FirstButWidget.FontSize = FirstButFontSize;
            FirstButWidget.FontColor.RGB = FirstButFontColor.RGB;
            FirstButWidget.Left = FirstButLeft;
            FirstButWidget.Top = FirstButTop;
            FirstButWidget.Height = FirstButHeight;
            FirstButWidget.Width = FirstButWidth;
            FirstButWidget.Text = FirstButText;
            FirstButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            SecondButWidget.BGColor.RGB = SecondButBackColor.RGB;
            SecondButWidget.FontSize = SecondButFontSize;
            SecondButWidget.FontColor.RGB = SecondButFontColor.RGB;
            SecondButWidget.Left = SecondButLeft;
            SecondButWidget.Top = SecondButTop;
            SecondButWidget.Height = SecondButHeight;
            SecondButWidget.Width = SecondButWidth;
            SecondButWidget.Text = SecondButText;
            SecondButWidget.Type = ePadLSActiveXLib.lsWidgetType.lswidgButton;

            bTextWidgetID = ePadLS1.WidgetContainer.Widgets.Add(TextWidget);
            bSurveyThanksFirstButID = ePadLS1.WidgetContainer.Widgets.Add(FirstButWidget);
            bSurveyThanksSecondButID = ePadLS1.WidgetContainer.Widgets.Add(SecondButWidget);

            blnWidgetsLoaded = true;
            // thanksMessage makes WidgetPress skip the cancel check and look only for the two
            // thanks buttons.
            CurScreenSurvey = CurScreenTypeSurvey.thanksMessage;
        }

        /// <summary>
        /// Writes the three questions and recorded answers to a new surveyresults.xml inside a
        /// time-named folder. Any existing Survey Results folder is deleted first with all its
        /// contents, so only the latest survey remains on disk.
        /// </summary>
        public void CreateXMLfile()
        {
            DirectoryInfo myDir;
            if (Directory.Exists(Application.StartupPath + @"\Documents\Survey Results\"))
            {
                // CreateDirectory on an existing folder just returns its DirectoryInfo;
                // Delete(true) then removes it recursively.
                myDir = Directory.CreateDirectory(Application.StartupPath + @"\Documents\Survey Results\");
                myDir.Delete(true);

            }

            // The folder name is built from the current date and time in the culture's format.
            // Each / and : is replaced by _ because Windows does not allow them in folder names;
            // spaces are kept.
            string strDate = "Surveyed On " + DateTime.Now;
            strDate = strDate.Replace("/", "_").Replace(":", "_");
            // CreateDirectory also creates the missing Survey Results parent in the same call.
            // These calls are outside the try, so an exception from them is not caught here.
            DirectoryInfo myNewDirectory = Directory.CreateDirectory(Application.StartupPath + @"\Documents\Survey Results\" + strDate + @"\");
            string FilePath = Application.StartupPath + @"\Documents\Survey Results\" + strDate + @"\surveyresults.xml";
            try
            {
                XmlDocument resultsDoc = new XmlDocument();

                // Create the Xml Declaration, and append it to XML document
                XmlTextWriter writer = new XmlTextWriter(FilePath, Encoding.UTF8);
                writer.Formatting = Formatting.Indented;
                writer.WriteProcessingInstruction("xml", "version='1.0' encoding='UTF-8'");

                // Write the root element
                writer.WriteStartElement("MyXML");
                // Close ends the still-open MyXML element, leaving a file with the declaration and
                // an empty root.
                writer.Close();

                // The skeleton file is read back into an XmlDocument so elements can be appended
                // under its root.
                resultsDoc.Load(FilePath);
                XmlNode root = resultsDoc.DocumentElement;

                XmlElement elSurveyQuestions = resultsDoc.CreateElement("SurveyQuestions");
                XmlElement elFirstQuestion = resultsDoc.CreateElement("FirstQuestion");

                // The result is MyXML containing SurveyQuestions, which holds FirstQuestion,
                // SecondQuestion and ThirdQuestion, each with Question and Answer attributes.
                root.AppendChild(elSurveyQuestions);
                elSurveyQuestions.AppendChild(elFirstQuestion);

                elFirstQuestion.SetAttribute("Question", firstSurveyQuestion);
                // A question left on its preset answer is written as firstAnswer.
                elFirstQuestion.SetAttribute("Answer", userAnsweredFQ);
                XmlElement elSecondQuestion = resultsDoc.CreateElement("SecondQuestion");
                elSurveyQuestions.AppendChild(elSecondQuestion);
                elSecondQuestion.SetAttribute("Question", secondSurveyQuestion);
                elSecondQuestion.SetAttribute("Answer", userAnsweredSQ);
                XmlElement elThirdQuestion = resultsDoc.CreateElement("ThirdQuestion");
                elSurveyQuestions.AppendChild(elThirdQuestion);
                elThirdQuestion.SetAttribute("Question", thirdSurveyQuestion);
                elThirdQuestion.SetAttribute("Answer", userAnsweredTQ);

                // Save overwrites the skeleton at the same path with the completed document.
                resultsDoc.Save(FilePath);
            }
            catch (Exception err)
            {
                // A failure while writing is only reported here; WidgetPress still shows the
                // completed thanks screen afterwards.
                MessageBox.Show(err.ToString());
            }
        }

        #endregion

        #region "Control events and functions"

        /// <summary>
        /// Returns to the menu from any demo. If slides are loaded it runs stopSlicks first; on the
        /// Splash screen that builds the question widgets, which the next block destroys at once,
        /// so the pad ends up empty. The device stays open, the slides stay loaded but hidden, and
        /// DemoDisplay keeps its last value.
        /// </summary>
        private void cmdStopDemo_Click(object sender, System.EventArgs e)
        {
            if (blnImagesLoaded == true)
            {
                stopSlicks();
            }
            if (blnWidgetsLoaded)
            {
                ePadLS1.WidgetContainer.Destroy(); blnWidgetsLoaded = false;
            }
            // Besides the demo panels, the tab control, its page and the status label are hidden
            // as well.
            fraMainMenu.Visible = true;
            fraSlicks.Visible = false;
            fraOne2One.Visible = false;
            fraSurvey.Visible = false;
            radioSlicks.Checked = false;
            radioOne2One.Checked = false;
            radioSurvey.Checked = false;
            SSTab1.Visible = false;
            tabPage1.Visible = false;
            lblStatus.Visible = false;
        }

        /// <summary>
        /// Stops the slide thread if slides are loaded, then closes the pad connection, which
        /// resets the ink region and removes widgets and bitmaps.
        /// </summary>
        private void frmFinancialDemo_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (blnImagesLoaded == true)
            {
                stopSlicks();
            }
            lblStatus.Visible = false;
            Close_ePadLSDevice();
        }

        /// <summary>
        /// Opens the first pad, index 0, if at least one is attached. On success inkRegion is taken
        /// from the control; the slideshow and the first One2One and survey screens use it. On
        /// either failure a message is shown and Application.Exit is requested, IsConOpened stays
        /// false and inkRegion is not assigned.
        /// </summary>
        public void Open_ePadLSDevice()
        {
            if (ePadLS1.GetNumDevices() > 0)
            {
                // The result of OpenDevice becomes IsConOpened, which the Start methods and
                // Close_ePadLSDevice check.
                IsConOpened = ePadLS1.OpenDevice(0, false, true);
                if (IsConOpened == false)
                {
                    MessageBox.Show("Connection with the ePadLS device could not be opened.  Make sure that no other application using the ePadLS device is running.", "ePadLS Financial Demo", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    Application.Exit();
                }
                else
                {
                    inkRegion = ePadLS1.InkRegion;
                }
            }
            else
            {
                MessageBox.Show("Connection with the ePadLS device could not be opened.  Make sure that the ePadLS Device is connected and try again.", "ePadLS Financial Demo", MessageBoxButtons.OK, MessageBoxIcon.Error);
                Application.Exit();
            }
        }

        /// <summary>
        /// Does nothing unless a connection is open, so a second call is a no-op. Otherwise it
        /// resets the ink region to 320 by 234 at 0,0, disabled and without trails, sends those
        /// settings, removes widgets and slide bitmaps, and closes the device. Called when the
        /// survey thanks screen restarts the slideshow and from FormClosing.
        /// </summary>
        public void Close_ePadLSDevice()
        {
            if (IsConOpened == true)
            {
                inkRegion.Height = 234;
                inkRegion.Width = 320;
                inkRegion.Left = 0;
                inkRegion.Top = 0;
                inkRegion.Enabled = false;
                inkRegion.ShowInkTrails = false;
                // The reset ink settings are sent while the device is still open, before widgets
                // and bitmaps are removed.
                ePadLS1.SendSettings(false);

                if (blnWidgetsLoaded)
                {
                    ePadLS1.WidgetContainer.Destroy(); blnWidgetsLoaded = false;
                }
                // Unloading clears blnImagesLoaded, so a later StartSlicksDemo reloads the slides
                // from disk.
                if (blnImagesLoaded == true)
                {
                    UnloadStaticImages();
                }

                ePadLS1.CloseDevice();
                // Cleared after closing so the next Start method reopens the device.
                IsConOpened = false;
            }
        }

        /// <summary>
        /// Close raises FormClosing, which stops the slides and closes the device.
        /// </summary>
        private void cmdExitDemo_Click(object sender, System.EventArgs e)
        {
            Close();
        }

        #endregion
    }
}
